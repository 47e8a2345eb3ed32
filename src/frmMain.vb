''' <summary>
''' Views and edits one image held in the PictureBox picMain, which is loaded from a dropped or
''' chosen file or from the clipboard. Filter menu items first copy the picture into a one-step undo
''' bitmap, then change the displayed bitmap in place. Saving picks a format from the file name's
''' ending. The field sSaveFileName links load, save and exit: an empty value marks a clipboard
''' picture that has never been written, which sends Save to the Save As dialog and makes closing
''' ask first. The window title also acts as the signal that a save succeeded.
''' </summary>
Public Class frmMain
    Private Const AppTitle As String = "Image Converter Plus"
    ''' <summary>
    ''' Path used by Save. Set on file load, cleared for clipboard images, and set by the Save As
    ''' dialog only while its save succeeds.
    ''' </summary>
    Private sSaveFileName As String

    ''' <summary>
    ''' One-level undo snapshot, filled by UpdateUndo before each filter and swapped with the
    ''' current picture by Undo.
    ''' </summary>
    Private bmpUndo As Bitmap

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Entry point; the single-threaded apartment is needed for the clipboard and OLE drag-and-drop
    ''' that this form uses.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New frmMain)
    End Sub

    Private Sub LoadImage(ByVal sFileName As String)
        Dim bmp As Bitmap
        Dim imgOld As Image = picMain.Image
        Try
            ' Image.FromFile keeps the file locked while that image lives, so it is copied into a
            ' new Bitmap and disposed at once, leaving the file free to be overwritten by Save.
            picMain.Image = Image.FromFile(sFileName)
            bmp = New Bitmap(picMain.Image)
            picMain.Image.Dispose()
            picMain.Image = bmp
        Catch
            MsgBox("Invalid Image File", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
            Return
        End Try
        If Not imgOld Is Nothing Then imgOld.Dispose()
        ' Sets the scroll area to the image size in pixels, so a 1600x1200 picture scrolls inside
        ' a smaller window.
        AutoScrollMinSize = New Size(picMain.Image.Width, picMain.Image.Height)
        sSaveFileName = sFileName
        Me.Text = AppTitle + ": " + sSaveFileName
        mnuEditCopy.Enabled = True

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load
        picMain.AllowDrop = True
        ' Stretches the picture box over the whole form, so drops anywhere on the form reach it.
        picMain.SetBounds(0, 0, Size.Width, Size.Height)
    End Sub

    ''' <summary>
    ''' Shared guard for commands that need a picture; it shows the warning itself, so callers only
    ''' return.
    ''' </summary>
    Private Function HasImage() As Boolean
        If picMain.Image Is Nothing Then
            MsgBox("Drop/Load an image file first !", MsgBoxStyle.Exclamation, "No Image")
            Return False
        Else
            Return True
        End If

    End Function

    Private Sub picMain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter, picMain.DragEnter
        ' Also offers Copy for bitmap data, but DragDrop below reads only file lists.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Or e.Data.GetDataPresent(DataFormats.Bitmap) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub picMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop, picMain.DragDrop
        Dim sFiles() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ' Only the first of several dropped files is loaded.
        If sFiles Is Nothing OrElse sFiles.Length = 0 Then Return
        LoadImage(sFiles(0))
    End Sub

    Private Sub mnuImageSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImageSave.Click
        If Not HasImage() Then Return
        ' An empty name means the picture came from the clipboard, so Save behaves as Save As.
        If sSaveFileName = "" Then
            mnuImageSaveAs_Click(Nothing, Nothing)
            Return
        End If

        Dim formatImage As System.Drawing.Imaging.ImageFormat
        ' Endings are checked in order and the last match wins; any other ending, such as "jpeg",
        ' keeps this JPEG default.
        formatImage = Imaging.ImageFormat.Jpeg 'Defaults to a jpeg
        ' Matching ignores case and checks only the tail, so "photo.PNG" is saved as PNG.
        If sSaveFileName.ToLower.EndsWith("png") Then formatImage = Imaging.ImageFormat.Png
        If sSaveFileName.ToLower.EndsWith("jpg") Then formatImage = Imaging.ImageFormat.Jpeg
        If sSaveFileName.ToLower.EndsWith("bmp") Then formatImage = Imaging.ImageFormat.Bmp
        If sSaveFileName.ToLower.EndsWith("gif") Then formatImage = Imaging.ImageFormat.Gif
        If sSaveFileName.ToLower.EndsWith("tga") Then formatImage = Imaging.ImageFormat.Tiff
        ' tga is not supported for now.

        Try
            picMain.Image.Save(sSaveFileName, formatImage)
            ' Rewriting the title only after Save succeeds is what dlgSave_FileOk checks to know
            ' the file was written.
            Me.Text = AppTitle + ": " + sSaveFileName

        Catch excSave As Exception
            MsgBox(excSave.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    Private Sub mnuImageSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImageSaveAs.Click
        If Not HasImage() Then Return

        ' Only shows the dialog; the save itself runs in dlgSave_FileOk.
        dlgSave.ShowDialog(Me)
    End Sub

    Private Sub mnuImageLoadFromClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImageLoadFromClipboard.Click
        Dim objectClip As IDataObject
        objectClip = Clipboard.GetDataObject
        ' GetData returns Nothing when the clipboard holds no bitmap, which the check below
        ' handles.
        Dim bmp As Bitmap = objectClip.GetData(DataFormats.Bitmap)
        Dim imgOld As Image = picMain.Image


        If bmp Is Nothing Then
            MsgBox("Nothing found on the clipboard...", _
                MsgBoxStyle.Exclamation, "Nothing Found")
            Return
        End If

        Try
            Me.Text = AppTitle + ": Unsaved"
            ' Clearing the name marks the picture as unsaved, which Save and the closing prompt
            ' depend on.
            sSaveFileName = ""
            picMain.Image = bmp
        Catch excLC As Exception
            MsgBox("Error loading image from the clipboard: " + excLC.Message, _
                MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
            Return
        End Try
        ' The old image is disposed only after the new one is shown, because the picture box still
        ' draws it until then.
        If Not imgOld Is Nothing Then imgOld.Dispose()

        AutoScrollMinSize = New Size(picMain.Image.Width, picMain.Image.Height)

        mnuEditCopy.Enabled = True

    End Sub

    ''' <summary>
    ''' Stores a copy rather than a reference, because the filters change the displayed bitmap
    ''' itself.
    ''' </summary>
    Private Sub UpdateUndo()
        If Not bmpUndo Is Nothing Then bmpUndo.Dispose()
        bmpUndo = New Bitmap(picMain.Image)
        mnuEditUndo.Enabled = True
    End Sub

    Private Sub mnuImageExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImageExit.Click
        Me.Close()
    End Sub

    Private Sub mnuImageLoadFromFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuImageLoadFromFile.Click

        ' Loading happens in dlgOpen_FileOk; cancelling the dialog leaves everything as it was.
        dlgOpen.ShowDialog(Me)

    End Sub


    Private Sub dlgSave_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dlgSave.FileOk
        ' Kept so that a failed save does not leave Save pointing at a file that was never
        ' written.
        Dim sOldName As String = sSaveFileName
        sSaveFileName = dlgSave.FileName
        mnuImageSave_Click(Nothing, Nothing)
        ' Save names the file in the title only once it is written; else the old name stays.
        If Me.Text <> AppTitle + ": " + sSaveFileName Then sSaveFileName = sOldName

    End Sub

    Private Sub dlgOpen_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dlgOpen.FileOk
        LoadImage(dlgOpen.FileName)

    End Sub

    ''' <summary>
    ''' Swaps the current picture with the snapshot, so a second Undo brings back the filtered
    ''' version.
    ''' </summary>
    Private Sub mnuEditUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditUndo.Click
        ' The current picture is copied before it is disposed, because it becomes the new undo
        ' snapshot.
        Dim bmpTemp As New Bitmap(picMain.Image)

        Cursor.Current = Cursors.WaitCursor

        picMain.Image.Dispose()
        picMain.Image = New Bitmap(bmpUndo)
        bmpUndo.Dispose()
        bmpUndo = New Bitmap(bmpTemp)
        bmpTemp.Dispose()

        Cursor.Current = Cursors.Arrow
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click
        ' Passing True keeps the image on the clipboard after the program exits.
        Clipboard.SetDataObject(picMain.Image, True)
    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, _
    ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Only an unsaved clipboard picture triggers the prompt; pictures loaded from a file close
        ' without asking.
        If sSaveFileName = "" And Not picMain.Image Is Nothing Then
            Dim result As MsgBoxResult = _
              MsgBox("Would you like to save before exiting ?", _
              MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Save")
            If result = MsgBoxResult.Yes Then
                ' With no name, this opens the Save As dialog. Closing continues only if the
                ' picture then has a file.
                mnuImageSave_Click(Nothing, Nothing)
                If sSaveFileName = "" Then e.Cancel = True
            End If
            If result = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
            If result = MsgBoxResult.No Then
                End
            End If
        End If
    End Sub

    Private Sub mnuFiltersInvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFiltersInvert.Click
        If Not HasImage() Then Return
        Cursor.Current = Cursors.WaitCursor
        UpdateUndo()
        ' The filter writes into the displayed bitmap in place, so Refresh is needed to redraw it.
        Dim bmp As Bitmap = picMain.Image
        Filters.Invert(bmp)
        picMain.Refresh()
        Cursor.Current = Cursors.Arrow
    End Sub

    Private Sub mnuFilterGrayscale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilterGrayscale.Click
        If Not HasImage() Then Return
        Cursor.Current = Cursors.WaitCursor
        UpdateUndo()
        Dim bmp As Bitmap = picMain.Image
        Filters.Grayscale(bmp)
        picMain.Refresh()
        Cursor.Current = Cursors.Arrow
    End Sub

    Private Sub mnuFilterBrightness_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilterBrightness.Click
        On Error Resume Next
        Dim result As DialogResult
        If Not HasImage() Then Return
        Dim frm As New frmBrightnessContrast
        frm.Text = "Brightness"
        frm.lblText.Text = "Use the slider to adjust the desired " + frm.Text + " level."
        ' The slider range for brightness is -255 to 255; the value applied is read from the
        ' dialog class's shared nBrightness, not from this instance.
        frm.tb.Minimum = -255
        frm.tb.Maximum = 255
        result = frm.ShowDialog(Me)
        If result = DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            UpdateUndo()
            Dim bmp As Bitmap = picMain.Image
            Filters.BrightnessFilter(frmBrightnessContrast.nBrightness, bmp)
            picMain.Refresh()
            Cursor.Current = Cursors.Arrow
        End If
        ' The dialog is disposed on both OK and Cancel.
        frm.Dispose()
    End Sub

    Private Sub mnuFiltersContrast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFiltersContrast.Click
        On Error Resume Next
        Dim result As DialogResult
        If Not HasImage() Then Return
        Dim frm As New frmBrightnessContrast
        frm.Text = "Contrast"
        frm.lblText.Text = "Use the slider to adjust the desired " + frm.Text + " level."
        ' Contrast uses a narrower slider range, -100 to 100, read back through the shared
        ' nContrast.
        frm.tb.Minimum = -100
        frm.tb.Maximum = 100
        result = frm.ShowDialog(Me)
        If result = DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            UpdateUndo()
            Dim bmp As Bitmap = picMain.Image
            Filters.ContrastFilter(frmBrightnessContrast.nContrast, bmp)
            picMain.Refresh()
            Cursor.Current = Cursors.Arrow
        End If
        frm.Dispose()
    End Sub

    Private Sub mnuFiltersAdjustColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFiltersAdjustColors.Click
        On Error Resume Next
        Dim result As DialogResult
        If Not HasImage() Then Return
        Dim dlg As New frmAdjustColors
        result = dlg.ShowDialog(Me)
        If result = DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            UpdateUndo()
            Dim bmp As Bitmap = picMain.Image
            ' Passes the dialog's shared values in the order nRed, nBlue, nGreen.
            Filters.AdjustColors(bmp, frmAdjustColors.nRed, _
                frmAdjustColors.nBlue, frmAdjustColors.nGreen)
            picMain.Refresh()
            Cursor.Current = Cursors.Arrow
        End If
        dlg.Dispose()
    End Sub

    Private Sub mnuFiltersAdjustGamma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFiltersAdjustGamma.Click
        On Error Resume Next
        Dim result As DialogResult
        If Not HasImage() Then Return
        Dim dlg As New frmAdjustGamma
        result = dlg.ShowDialog(Me)
        If result = DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            UpdateUndo()
            Dim bmp As Bitmap = picMain.Image
            ' Gamma values are passed in the order nRed, nGreen, nBlue, and are read only when the
            ' dialog returned OK.
            Filters.AdjustGamma(bmp, frmAdjustGamma.nRed, _
                frmAdjustGamma.nGreen, frmAdjustGamma.nBlue)
            picMain.Refresh()
            Cursor.Current = Cursors.Arrow
        End If
        dlg.Dispose()

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub tmrTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTest.Tick

    End Sub

    Private Sub mnuIncreaseTraffic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIncreaseTraffic.Click
        ' Opens the given web address through the shell, which normally uses the default browser.
        System.Diagnostics.Process.Start("http://www.vendor.example/?image_convert")
    End Sub

End Class
