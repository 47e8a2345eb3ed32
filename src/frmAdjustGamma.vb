''' <summary>
''' Lets the user pick red, green and blue gamma values on three trackbars, each step worth 0.2, and
''' keeps them in shared fields that outlive the form. When the link box is checked, moving one bar
''' copies its position to the other two. It then reruns their handlers to refresh their fields and
''' labels.
''' </summary>
Public Class frmAdjustGamma
    Inherits System.Windows.Forms.Form
    Public Shared nRed, nBlue, nGreen As Double
    Private Shared bLink As Boolean

    Private Sub tbRed_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRed.Scroll
        ' Trackbar steps map to gamma in 0.2 units: position 5 gives 1.0.
        nRed = tbRed.Value * 0.2
        lblRed.Text = "Red: " & nRed
        If chkLink.Checked Then
            If sender Is Nothing Then Exit Sub 'sender is null when being 'manually' called
            ' Setting Value in code raises no Scroll event, so the other handlers are called
            ' directly. Passing Nothing makes them stop before linking again, which prevents
            ' endless calls between handlers.
            tbGreen.Value = tbRed.Value
            tbBlue.Value = tbRed.Value
            tbGreen_Scroll(Nothing, Nothing)
            tbBlue_Scroll(Nothing, Nothing)
        End If
    End Sub
    Private Sub tbGreen_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbGreen.Scroll
        nGreen = tbGreen.Value * 0.2
        lblGreen.Text = "Green: " & nGreen
        If chkLink.Checked Then
            If sender Is Nothing Then Exit Sub 'sender is null when being 'manually' called
            tbRed.Value = tbGreen.Value
            tbBlue.Value = tbGreen.Value
            tbRed_Scroll(Nothing, Nothing)
            tbBlue_Scroll(Nothing, Nothing)
        End If
    End Sub
    Private Sub tbBlue_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBlue.Scroll
        nBlue = tbBlue.Value * 0.2
        lblBlue.Text = "Blue: " & nBlue
        If chkLink.Checked Then
            If sender Is Nothing Then Exit Sub 'sender is null when being 'manually' called
            tbRed.Value = tbBlue.Value
            tbGreen.Value = tbBlue.Value
            tbGreen_Scroll(Nothing, Nothing)
            tbRed_Scroll(Nothing, Nothing)
        End If

    End Sub
    Private Sub frmAdjustGamma_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Zero means never set, so it falls back to 0.2, which is trackbar position 1.
        If nRed = 0 Then nRed = 0.2  'defaults
        If nGreen = 0 Then nGreen = 0.2
        If nBlue = 0 Then nBlue = 0.2
        lblRed.Text = "Red: " & nRed
        lblGreen.Text = "Green: " & nGreen
        lblBlue.Text = "Blue: " & nBlue
        ' Multiplying by 5 reverses the 0.2 scaling, so 1.4 becomes position 7.
        tbRed.Value = CInt(nRed * 5)
        tbGreen.Value = CInt(nGreen * 5)
        tbBlue.Value = CInt(nBlue * 5)
        chkLink.Checked = bLink
    End Sub


    Private Sub chkLink_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLink.CheckedChanged
        ' Shared so the next opening of the form restores the link state.
        bLink = chkLink.Checked
    End Sub
End Class
