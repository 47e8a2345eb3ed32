''' <summary>
''' One trackbar form serves both brightness and contrast. The window title picks which shared value
''' the bar reads at load and writes on scroll, so Text must be set before the form loads.
''' </summary>
Public Class frmBrightnessContrast
    Inherits System.Windows.Forms.Form
    Public Shared nBrightness, nContrast As Integer
    Private sText As String

    Private Sub tb_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb.Scroll
        ' Any title other than Brightness is treated as contrast.
        If sText = "Brightness" Then
            nBrightness = tb.Value
        Else
            nContrast = tb.Value
        End If
        lblValue.Text = sText & ": " & vbCrLf & tb.Value
    End Sub

    Private Sub frmBrightnessContrast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sText = Me.Text
        If sText = "Brightness" Then
            tb.Value = nBrightness
        Else
            tb.Value = nContrast
        End If
        lblValue.Text = sText & ": " & vbCrLf & tb.Value
    End Sub
End Class
