<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdjustGamma
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAdjustGamma))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblGreen = New System.Windows.Forms.Label
        Me.lblBlue = New System.Windows.Forms.Label
        Me.lblRed = New System.Windows.Forms.Label
        Me.tbBlue = New System.Windows.Forms.TrackBar
        Me.tbGreen = New System.Windows.Forms.TrackBar
        Me.tbRed = New System.Windows.Forms.TrackBar
        Me.chkLink = New System.Windows.Forms.CheckBox
        CType(Me.tbBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancel.ForeColor = System.Drawing.Color.Blue
        Me.cmdCancel.Location = New System.Drawing.Point(184, 180)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(104, 24)
        Me.cmdCancel.TabIndex = 15
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdOK.ForeColor = System.Drawing.Color.Blue
        Me.cmdOK.Location = New System.Drawing.Point(72, 180)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(104, 24)
        Me.cmdOK.TabIndex = 14
        Me.cmdOK.Text = "OK"
        '
        'lblGreen
        '
        Me.lblGreen.ForeColor = System.Drawing.Color.Green
        Me.lblGreen.Location = New System.Drawing.Point(8, 72)
        Me.lblGreen.Name = "lblGreen"
        Me.lblGreen.Size = New System.Drawing.Size(40, 24)
        Me.lblGreen.TabIndex = 13
        Me.lblGreen.Text = "Green"
        Me.lblGreen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBlue
        '
        Me.lblBlue.ForeColor = System.Drawing.Color.Blue
        Me.lblBlue.Location = New System.Drawing.Point(8, 128)
        Me.lblBlue.Name = "lblBlue"
        Me.lblBlue.Size = New System.Drawing.Size(32, 24)
        Me.lblBlue.TabIndex = 12
        Me.lblBlue.Text = "Blue"
        Me.lblBlue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRed
        '
        Me.lblRed.ForeColor = System.Drawing.Color.Red
        Me.lblRed.Location = New System.Drawing.Point(8, 24)
        Me.lblRed.Name = "lblRed"
        Me.lblRed.Size = New System.Drawing.Size(32, 24)
        Me.lblRed.TabIndex = 11
        Me.lblRed.Text = "Red"
        Me.lblRed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbBlue
        '
        Me.tbBlue.Location = New System.Drawing.Point(80, 112)
        Me.tbBlue.Maximum = 25
        Me.tbBlue.Minimum = 1
        Me.tbBlue.Name = "tbBlue"
        Me.tbBlue.Size = New System.Drawing.Size(264, 45)
        Me.tbBlue.TabIndex = 10
        Me.tbBlue.Value = 1
        '
        'tbGreen
        '
        Me.tbGreen.Location = New System.Drawing.Point(80, 64)
        Me.tbGreen.Maximum = 25
        Me.tbGreen.Minimum = 1
        Me.tbGreen.Name = "tbGreen"
        Me.tbGreen.Size = New System.Drawing.Size(264, 45)
        Me.tbGreen.TabIndex = 9
        Me.tbGreen.Value = 1
        '
        'tbRed
        '
        Me.tbRed.Location = New System.Drawing.Point(80, 16)
        Me.tbRed.Maximum = 25
        Me.tbRed.Minimum = 1
        Me.tbRed.Name = "tbRed"
        Me.tbRed.Size = New System.Drawing.Size(264, 45)
        Me.tbRed.TabIndex = 8
        Me.tbRed.Value = 1
        '
        'chkLink
        '
        Me.chkLink.Location = New System.Drawing.Point(124, 161)
        Me.chkLink.Name = "chkLink"
        Me.chkLink.Size = New System.Drawing.Size(112, 16)
        Me.chkLink.TabIndex = 16
        Me.chkLink.Text = "Link &Sliders"
        '
        'frmAdjustGamma
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(360, 213)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkLink, Me.cmdCancel, Me.cmdOK, Me.lblGreen, Me.lblBlue, Me.lblRed, Me.tbBlue, Me.tbGreen, Me.tbRed})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdjustGamma"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Adjust Gamma"
        CType(Me.tbBlue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkLink As System.Windows.Forms.CheckBox
    Friend WithEvents lblGreen As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblBlue As System.Windows.Forms.Label
    Friend WithEvents lblRed As System.Windows.Forms.Label
    Friend WithEvents tbRed As System.Windows.Forms.TrackBar
    Friend WithEvents tbBlue As System.Windows.Forms.TrackBar
    Friend WithEvents tbGreen As System.Windows.Forms.TrackBar
End Class
