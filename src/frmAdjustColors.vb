''' <summary>
''' A dialog with three sliders that set red, green and blue offsets, kept in public shared fields
''' so the values outlast the form and are restored when it opens again. When the link box is
''' checked, moving any slider copies its value to the other two. It then calls their handlers
''' directly so their fields and labels match.
''' </summary>
Public Class frmAdjustColors

    Public Shared nRed, nBlue, nGreen As Integer
    Private Shared bLink As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    '///////////////////////////////////////////////////////////////////////
    'Adjust Colors Events
    '///////////////////////////////////////////////////////////////////////
    Private Sub tbRed_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRed.Scroll
        nRed = tbRed.Value
        lblRed.Text = "Red: " & nRed
        If chkLink.Checked Then
            ' A Nothing sender marks a call made by another handler while linking. Returning here
            ' stops the handlers from calling each other without end.
            If sender Is Nothing Then
                Return
            End If
            tbGreen.Value = tbRed.Value
            tbBlue.Value = tbRed.Value
            ' Setting Value in code does not raise Scroll, so the other two handlers are called by
            ' hand to update their fields and labels.
            tbGreen_Scroll(Nothing, Nothing)
            tbBlue_Scroll(Nothing, Nothing)
        End If
    End Sub

    Private Sub tbGreen_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbGreen.Scroll
        nGreen = tbGreen.Value
        lblGreen.Text = "Green: " & nGreen
        If chkLink.Checked Then
            If sender Is Nothing Then
                Return
            End If
            tbRed.Value = tbGreen.Value
            tbBlue.Value = tbGreen.Value
            tbRed_Scroll(Nothing, Nothing)
            tbBlue_Scroll(Nothing, Nothing)
        End If
    End Sub

    Private Sub tbBlue_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBlue.Scroll
        nBlue = tbBlue.Value
        lblBlue.Text = "Blue: " & nBlue
        If chkLink.Checked Then
            If sender Is Nothing Then
                Return
            End If
            tbRed.Value = tbBlue.Value
            tbGreen.Value = tbBlue.Value
            tbGreen_Scroll(Nothing, Nothing)
            tbRed_Scroll(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmAdjustColors_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblRed.Text = "Red: " & nRed
        lblGreen.Text = "Green: " & nGreen
        lblBlue.Text = "Blue: " & nBlue
        ' The sliders and link box are restored from the shared fields, so a new instance shows
        ' the last chosen values.
        tbRed.Value = nRed
        tbGreen.Value = nGreen
        tbBlue.Value = nBlue
        chkLink.Checked = bLink
    End Sub

    Private Sub chkLink_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLink.CheckedChanged
        bLink = chkLink.Checked
    End Sub
End Class
