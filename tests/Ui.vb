''' <summary>
''' Drives the program's forms as a user would: windows that a click opens are answered by a
''' timer, and protected event raisers stand for the mouse.
''' </summary>
Friend Module Ui
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "GalreZo.Tests")).FullName

    ''' <summary>
    ''' Runs click while a timer answers each window it opens with the next act, and closes any
    ''' further one. Returns the text of each such window (a message box's message).
    ''' </summary>
    Function Answering(ByVal click As Action, ByVal ParamArray acts() As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 20}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If f.Visible AndAlso Not seen.Contains(f) Then
                                       seen.Add(f)
                                       Dim field As FieldInfo = f.GetType().GetField("msgbox_text", Hidden)
                                       texts.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                                       ' Posted, so that this tick ends before the act opens a window of its own.
                                       Dim act As Action(Of Form) = If(texts.Count > acts.Length, Sub(w) w.Close(), acts(texts.Count - 1))
                                       f.BeginInvoke(act, f)
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            click()
        Finally
            t.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>Clicks the button with this text.</summary>
    Function Press(ByVal text As String) As Action(Of Form)
        Return Sub(f) FindButton(f, text).PerformClick()
    End Function

    Private Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then Return c
            Dim inner As Button = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Types a path into a file dialog and clicks Open or Save. The dialog is first pointed at an
    ''' empty folder: Mono's file view deadlocks when the button is clicked while it is still
    ''' drawing thumbnails of the pictures in its folder.
    ''' </summary>
    Function Pick(ByVal dlg As FileDialog, ByVal sPath As String) As Action(Of Form)
        dlg.InitialDirectory = Directory.CreateDirectory(Path.Combine(Folder, "empty")).FullName
        Return Sub(f)
                   CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(dlg), ComboBox).Text = sPath
                   CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(dlg), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Raises a control's event through its protected On... method.</summary>
    Sub Raise(ByVal target As Control, ByVal sMethod As String, ByVal args As EventArgs)
        target.GetType().GetMethod(sMethod, Hidden).Invoke(target, New Object() {args})
    End Sub

    ''' <summary>Moves a slider as the mouse would, raising Scroll.</summary>
    Sub Slide(ByVal tb As TrackBar, ByVal value As Integer)
        tb.Value = value
        Raise(tb, "OnScroll", EventArgs.Empty)
    End Sub

    ''' <summary>Writes a one-row PNG of these colours and returns its path.</summary>
    Function PictureFile(ByVal sName As String, ByVal ParamArray colors() As Color) As String
        Dim sPath As String = Path.Combine(Folder, sName)
        Using bmp As New Bitmap(colors.Length, 1)
            For x As Integer = 0 To colors.Length - 1
                bmp.SetPixel(x, 0, colors(x))
            Next
            bmp.Save(sPath, Imaging.ImageFormat.Png)
        End Using
        Return sPath
    End Function

    Function TempPath(ByVal sName As String) As String
        Dim sPath As String = Path.Combine(Folder, sName)
        File.Delete(sPath)
        Return sPath
    End Function

    ''' <summary>Shows a main window and drops this file onto it.</summary>
    Function Dropped(ByVal sPath As String) As frmMain
        Dim frm As New frmMain
        frm.Show()
        Raise(frm, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {sPath}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Return frm
    End Function

    ''' <summary>Checks the shown picture's first row against these colours.</summary>
    Sub AssertPixels(ByVal frm As frmMain, ByVal ParamArray expected() As Color)
        For x As Integer = 0 To expected.Length - 1
            Assert.Equal(expected(x).ToArgb(), CType(frm.picMain.Image, Bitmap).GetPixel(x, 0).ToArgb())
        Next
    End Sub
End Module
