<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The Image and Edit menus, the window's start and its closing.</summary>
Public Class MainFormTests

    <Fact>
    Public Sub StartsWithItsMenus()
        Dim sTitle As String = Nothing, menus As New List(Of String)
        ' Main returns only when its window closes, so the timer finds the main window as a new
        ' form, reads it, and closes it to let Main return.
        Answering(AddressOf frmMain.Main, Sub(f)
                                              sTitle = f.Text
                                              For Each m As MenuItem In f.Menu.MenuItems
                                                  menus.Add(m.Text)
                                              Next
                                              f.Close()
                                          End Sub)
        Assert.Equal("Maximum Traffic Image Converter", sTitle)
        Assert.Equal(New String() {"&Image", "&Edit", "&Filters", "Increase Traffic"}, menus)
    End Sub

    <Fact>
    Public Sub DroppedFileIsLoaded()
        Dim sPath As String = PictureFile("drop.png", Color.Red, Color.Blue)
        Using frm As frmMain = Dropped(sPath)
            ' The title gains the full path and Copy is enabled once a picture is shown.
            AssertPixels(frm, Color.Red)
            Assert.Equal("Image Converter Plus: " + sPath, frm.Text)
            Assert.True(frm.mnuEditCopy.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub LoadFromFileKeepsPictureAndNameWhenTheFileIsNoImage()
        Dim sGood As String = PictureFile("good.png", Color.Green)
        Dim sBad As String = TempPath("bad.jpg")
        File.WriteAllText(sBad, "not a picture")
        Using frm As New frmMain
            frm.Show()
            Answering(AddressOf frm.mnuImageLoadFromFile.PerformClick, Pick(frm.dlgOpen, sGood))
            Assert.Equal("Image Converter Plus: " + sGood, frm.Text)
            Dim picture As Image = frm.picMain.Image

            ' The open dialog is the first window recorded, so the error message box is texts(1).
            Dim texts As List(Of String) = Answering(AddressOf frm.mnuImageLoadFromFile.PerformClick, Pick(frm.dlgOpen, sBad), Press("OK"))
            Assert.Equal("Invalid Image File", texts(1))
            ' The same instance, not just equal pixels: the failed load leaves the earlier bitmap
            ' in place.
            Assert.Same(picture, frm.picMain.Image)
            Assert.Equal("Image Converter Plus: " + sGood, frm.Text)
            ' Save still writes to the name in the title.
            File.Delete(sGood)
            ' Save writes to the path in the title, so saving recreates the deleted good file
            ' while the bad file keeps its text.
            frm.mnuImageSave.PerformClick()
            Assert.True(File.Exists(sGood))
            Assert.Equal("not a picture", File.ReadAllText(sBad))
        End Using
    End Sub

    <Fact>
    Public Sub LoadFromClipboardWithNoPictureOnItSaysSo()
        Clipboard.SetText("no picture")
        Using frm As New frmMain
            frm.Show()
            Dim texts As List(Of String) = Answering(AddressOf frm.mnuImageLoadFromClipboard.PerformClick, Press("OK"))
            Assert.Equal("Nothing found on the clipboard...", texts.Single())
            Assert.Null(frm.picMain.Image)
        End Using
    End Sub

    <Theory>
    <InlineData("LOGO.PNG", "89-50-4E-47")>
    <InlineData("anim.gif", "47-49-46-38")>
    <InlineData("picture.img", "FF-D8-FF")>
    Public Sub SaveWritesTheFormatThatTheExtensionNames(ByVal sName As String, ByVal sMagic As String)
        ' The extension, in any case, picks the format: .PNG gives PNG, .gif gives GIF, and the
        ' unknown .img gives JPEG's FF-D8-FF.
        Dim sPath As String = PictureFile(sName, Color.Red, Color.Blue)
        Using frm As frmMain = Dropped(sPath)
            frm.mnuImageSave.PerformClick()
        End Using
        Assert.StartsWith(sMagic, BitConverter.ToString(File.ReadAllBytes(sPath)))
    End Sub

    <Fact>
    Public Sub SaveWithNoPictureAsksForOne()
        Using frm As New frmMain
            frm.Show()
            Dim texts As List(Of String) = Answering(AddressOf frm.mnuImageSave.PerformClick, Press("OK"))
            Assert.Equal("Drop/Load an image file first !", texts.Single())
        End Using
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheNameChosenInTheDialog()
        Dim sPath As String = TempPath("copy.bmp")
        Using frm As frmMain = Dropped(PictureFile("original.png", Color.Red))
            ' Save As writes the file and puts the chosen path in the window title.
            Answering(AddressOf frm.mnuImageSaveAs.PerformClick, Pick(frm.dlgSave, sPath))
            Assert.Equal("Image Converter Plus: " + sPath, frm.Text)
        End Using
        ' 42-4D is the BMP signature, chosen by the .bmp extension.
        Assert.StartsWith("42-4D", BitConverter.ToString(File.ReadAllBytes(sPath)))
    End Sub

    <Fact>
    Public Sub UndoSwapsThePictureWithTheOneBeforeTheFilter()
        Using frm As frmMain = Dropped(PictureFile("undo.png", Color.FromArgb(10, 20, 30)))
            frm.mnuFiltersInvert.PerformClick()
            ' Undo swaps rather than steps back, so a second Undo restores the inverted picture.
            frm.mnuEditUndo.PerformClick()
            AssertPixels(frm, Color.FromArgb(10, 20, 30))
            frm.mnuEditUndo.PerformClick()
            AssertPixels(frm, Color.FromArgb(245, 235, 225))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingAnUnsavedPictureAsksFirst()
        Dim sPath As String = TempPath("unsaved.png")
        ' No Using block: the last close disposes the form, which the test checks.
        Dim frm As New frmMain
        frm.Show()
        ' Only a clipboard picture has no name, and Mono serves none; the picture is set as that load does.
        frm.picMain.Image = New Bitmap(2, 1)
        ' Cancel on the save question stops the close.
        Dim texts As List(Of String) = Answering(AddressOf frm.Close, Press("Cancel"))
        Assert.Equal("Would you like to save before exiting ?", texts.Single())
        Assert.False(frm.IsDisposed)

        ' A Save As that is cancelled or fails keeps the window, and the next close asks again.
        Answering(AddressOf frm.Close, Press("Yes"), Press("Cancel"))
        Assert.False(frm.IsDisposed)
        ' The question, the save dialog and the error box make three windows; a path under /proc
        ' cannot be written, so the form stays open.
        texts = Answering(AddressOf frm.Close, Press("Yes"), Pick(frm.dlgSave, "/proc/unsaved.png"), Press("OK"))
        Assert.Equal(3, texts.Count)
        Assert.False(frm.IsDisposed)

        ' A Save As that succeeds writes the file and lets the close finish.
        Answering(AddressOf frm.Close, Press("Yes"), Pick(frm.dlgSave, sPath))
        Assert.True(File.Exists(sPath))
        Assert.True(frm.IsDisposed)
    End Sub
End Class
