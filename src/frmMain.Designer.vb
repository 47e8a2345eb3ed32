Partial Class frmMain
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
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFilters As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFiltersInvert As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFilterGrayscale As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFilterBrightness As System.Windows.Forms.MenuItem
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuFiltersContrast As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImageLoadFromFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImageLoadFromClipboard As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImageSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImageSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImageExit As System.Windows.Forms.MenuItem
    Friend WithEvents tmrTest As System.Windows.Forms.Timer
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditUndo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImage As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFiltersAdjustColors As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImageSeperator As System.Windows.Forms.MenuItem
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents mnuFiltersAdjustGamma As System.Windows.Forms.MenuItem
    Friend WithEvents mnuIncreaseTraffic As System.Windows.Forms.MenuItem


    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuImage = New System.Windows.Forms.MenuItem
        Me.mnuImageLoadFromFile = New System.Windows.Forms.MenuItem
        Me.mnuImageLoadFromClipboard = New System.Windows.Forms.MenuItem
        Me.mnuImageSave = New System.Windows.Forms.MenuItem
        Me.mnuImageSaveAs = New System.Windows.Forms.MenuItem
        Me.mnuImageSeperator = New System.Windows.Forms.MenuItem
        Me.mnuImageExit = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuEditUndo = New System.Windows.Forms.MenuItem
        Me.mnuEditCopy = New System.Windows.Forms.MenuItem
        Me.mnuFilters = New System.Windows.Forms.MenuItem
        Me.mnuFiltersInvert = New System.Windows.Forms.MenuItem
        Me.mnuFilterGrayscale = New System.Windows.Forms.MenuItem
        Me.mnuFilterBrightness = New System.Windows.Forms.MenuItem
        Me.mnuFiltersContrast = New System.Windows.Forms.MenuItem
        Me.mnuFiltersAdjustColors = New System.Windows.Forms.MenuItem
        Me.mnuFiltersAdjustGamma = New System.Windows.Forms.MenuItem
        Me.mnuIncreaseTraffic = New System.Windows.Forms.MenuItem
        Me.tmrTest = New System.Windows.Forms.Timer(Me.components)
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.picMain = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'dlgSave
        '
        Me.dlgSave.Filter = "JPEG - JFIF Compliant (*.jpg)|*.jpg|CompuServe GIF (*.gif)|*.gif|Portable Networ" & _
            "k Graphics (*.png)|*.png|Truevision Targa (*.tga)|*.tga|Windows Bitmap|*.bmp"
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuImage, Me.mnuEdit, Me.mnuFilters, Me.mnuIncreaseTraffic})
        '
        'mnuImage
        '
        Me.mnuImage.Index = 0
        Me.mnuImage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuImageLoadFromFile, Me.mnuImageLoadFromClipboard, Me.mnuImageSave, Me.mnuImageSaveAs, Me.mnuImageSeperator, Me.mnuImageExit})
        Me.mnuImage.Text = "&Image"
        '
        'mnuImageLoadFromFile
        '
        Me.mnuImageLoadFromFile.Index = 0
        Me.mnuImageLoadFromFile.Shortcut = System.Windows.Forms.Shortcut.CtrlL
        Me.mnuImageLoadFromFile.Text = "&Load from file"
        '
        'mnuImageLoadFromClipboard
        '
        Me.mnuImageLoadFromClipboard.Index = 1
        Me.mnuImageLoadFromClipboard.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.mnuImageLoadFromClipboard.Text = "Load from the &Clipboard"
        '
        'mnuImageSave
        '
        Me.mnuImageSave.Index = 2
        Me.mnuImageSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuImageSave.Text = "Save"
        '
        'mnuImageSaveAs
        '
        Me.mnuImageSaveAs.Index = 3
        Me.mnuImageSaveAs.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.mnuImageSaveAs.Text = "Save &As"
        '
        'mnuImageSeperator
        '
        Me.mnuImageSeperator.Index = 4
        Me.mnuImageSeperator.Text = "-"
        '
        'mnuImageExit
        '
        Me.mnuImageExit.Index = 5
        Me.mnuImageExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditUndo, Me.mnuEditCopy})
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuEditUndo
        '
        Me.mnuEditUndo.Enabled = False
        Me.mnuEditUndo.Index = 0
        Me.mnuEditUndo.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.mnuEditUndo.Text = "&Undo / Redo"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Enabled = False
        Me.mnuEditCopy.Index = 1
        Me.mnuEditCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.mnuEditCopy.Text = "&Copy"
        '
        'mnuFilters
        '
        Me.mnuFilters.Index = 2
        Me.mnuFilters.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFiltersInvert, Me.mnuFilterGrayscale, Me.mnuFilterBrightness, Me.mnuFiltersContrast, Me.mnuFiltersAdjustColors, Me.mnuFiltersAdjustGamma})
        Me.mnuFilters.Text = "&Filters"
        '
        'mnuFiltersInvert
        '
        Me.mnuFiltersInvert.Index = 0
        Me.mnuFiltersInvert.Shortcut = System.Windows.Forms.Shortcut.CtrlI
        Me.mnuFiltersInvert.Text = "&Invert"
        '
        'mnuFilterGrayscale
        '
        Me.mnuFilterGrayscale.Index = 1
        Me.mnuFilterGrayscale.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.mnuFilterGrayscale.Text = "&Grayscale"
        '
        'mnuFilterBrightness
        '
        Me.mnuFilterBrightness.Index = 2
        Me.mnuFilterBrightness.Shortcut = System.Windows.Forms.Shortcut.CtrlB
        Me.mnuFilterBrightness.Text = "&Brightness"
        '
        'mnuFiltersContrast
        '
        Me.mnuFiltersContrast.Index = 3
        Me.mnuFiltersContrast.Shortcut = System.Windows.Forms.Shortcut.CtrlT
        Me.mnuFiltersContrast.Text = "&Contrast"
        '
        'mnuFiltersAdjustColors
        '
        Me.mnuFiltersAdjustColors.Index = 4
        Me.mnuFiltersAdjustColors.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.mnuFiltersAdjustColors.Text = "&Adjust Colors..."
        '
        'mnuFiltersAdjustGamma
        '
        Me.mnuFiltersAdjustGamma.Index = 5
        Me.mnuFiltersAdjustGamma.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.mnuFiltersAdjustGamma.Text = "A&djust Gamma..."
        '
        'mnuIncreaseTraffic
        '
        Me.mnuIncreaseTraffic.Index = 3
        Me.mnuIncreaseTraffic.Text = "Increase Traffic"
        '
        'tmrTest
        '
        Me.tmrTest.Interval = 1
        '
        'dlgOpen
        '
        Me.dlgOpen.Filter = "JPEG - JFIF Compliant (*.jpg)|*.jpg|CompuServe GIF (*.gif)|*.gif|Portable Networ" & _
            "k Graphics (*.png)|*.png|Truevision Targa (*.tga)|*.tga|Windows Bitmap|*.bmp"
        '
        'picMain
        '
        Me.picMain.BackColor = System.Drawing.Color.White
        Me.picMain.Name = "picMain"
        Me.picMain.Size = New System.Drawing.Size(360, 296)
        Me.picMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMain.TabIndex = 1
        Me.picMain.TabStop = False
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(936, 521)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.picMain})
        Me.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuMain
        Me.Name = "frmMain"
        Me.Text = "Maximum Traffic Image Converter"
        Me.ResumeLayout(False)

    End Sub

End Class
