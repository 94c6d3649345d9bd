' Drives the real Form1 as a user would: click Select Image and answer the real open-file dialog.
Public Class Form1Tests

    ''' <summary>
    ''' Test files such as tagged.jpg, plain.bmp and ExifTest1.exe.config are looked up in the
    ''' directory the tests run from.
    ''' </summary>
    Private Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    ' Clicks Select Image; while the dialog is open, types the path and presses Open,
    ' or presses Cancel when path is Nothing. Presses OK on a message box that follows,
    ' and returns its caption, or Nothing when none was shown.
    Private Shared Function SelectImage(form As ExifTest1.Form1, path As String) As String
        ' Mono's dialog first asks about a missing ~/Desktop when its last folder is gone.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        Dim caption As String = Nothing
        Dim answered = False
        ' A WinForms timer ticks on the UI thread, so it keeps firing inside the modal loop that
        ' Button1.PerformClick enters, and it can answer the dialog from there.
        Using timer As New Timer With {.Interval = 300}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog As Form In Application.OpenForms
                        ' Only windows other than the form under test, and only visible ones, are
                        ' answered.
                        If dialog Is form OrElse Not dialog.Visible Then Continue For
                        Dim all = Descendants(dialog)
                        Dim answer As String
                        ' The first window answered is taken as the file dialog, and any later one
                        ' as the message box. The timer stops after that, so nothing more is
                        ' clicked.
                        If answered Then
                            timer.Stop()
                            caption = dialog.Text
                            answer = "OK"
                        Else
                            answered = True
                            ' The dialog's file name box is taken to be whichever combo box holds
                            ' focus.
                            If path IsNot Nothing Then all.OfType(Of ComboBox)().First(Function(c) c.Focused).Text = path
                            answer = If(path Is Nothing, "Cancel", "Open")
                        End If
                        ' Mnemonic markers are stripped before matching, so a button shown as
                        ' "&Open" matches "Open".
                        all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = answer).PerformClick()
                        ' Each tick acts on one window at most, which gives the next window time
                        ' to appear.
                        Return
                    Next
                End Sub
            timer.Start()
            form.Button1.PerformClick()
        End Using
        Return caption
    End Function

    ''' <summary>
    ''' Collects every nested control depth first, each parent before its children, since dialog
    ''' buttons can sit inside panels.
    ''' </summary>
    Private Shared Function Descendants(parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each c As Control In parent.Controls
            all.Add(c)
            all.AddRange(Descendants(c))
        Next
        Return all
    End Function

    ''' <summary>
    ''' Keys each row by its first column and keeps the remaining subitem texts in order. Skip(1)
    ''' drops subitem 0, which repeats the item text. Duplicate keys would make ToDictionary throw.
    ''' </summary>
    Private Shared Function Rows(form As ExifTest1.Form1) As Dictionary(Of String, String())
        Return form.ListView1.Items.Cast(Of ListViewItem)().ToDictionary(
            Function(i) i.Text, Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(1).Select(Function(s) s.Text).ToArray())
    End Function

    <Fact>
    Public Sub StartOpensTheWindowAndClosingItEndsTheProgram()
        Dim shown As Form = Nothing
        Using timer As New Timer With {.Interval = 300}
            AddHandler timer.Tick,
                Sub()
                    timer.Stop()
                    ' The only open form at this point is the startup form shown by Run.
                    shown = Application.OpenForms(0)
                    shown.Close()
                End Sub
            timer.Start()
            ' Run blocks in the message loop until the main form closes, so returning here shows
            ' that closing the window ends the program.
            Call New ExifTest1.My.MyApplication().Run({})
        End Using
        Assert.IsType(Of ExifTest1.Form1)(shown)
        Assert.Equal("EXIF Test1", shown.Text)
        Assert.True(shown.IsDisposed)
    End Sub

    <Fact>
    Public Sub SelectImageListsTheTags()
        Using form As New ExifTest1.Form1
            form.Show()
            SelectImage(form, IO.Path.Combine(Folder, "tagged.jpg"))
            Assert.NotNull(form.PictureBox1.Image)
            Assert.Equal("tagged.jpg", form.TextBox1.Text)
            Dim r = Rows(form)
            Assert.Equal({"Unsigned Byte (1)", "6", "48"}, r("40091"))           ' XPTitle "Hi" in UTF-16
            Assert.Equal({"String (2)", "5", "Test" & Chr(0)}, r("271"))          ' Make
            ' The two bytes are read low byte first: 0x90 + 0x01 × 256 = 144 + 256 = 400.
            Assert.Equal({"Unsigned Word (3)", "2", "400"}, r("34855"))          ' ISO, bytes 90 01
            Assert.Equal({"Unsigned Rational (5)", "8", "not implemented"}, r("282")) ' XResolution
        End Using
    End Sub

    <Fact>
    Public Sub CancelOrAFileThatIsNoImageKeepsThePictureAndAnUntaggedPictureEmptiesTheList()
        Using form As New ExifTest1.Form1
            form.Show()
            SelectImage(form, IO.Path.Combine(Folder, "tagged.jpg"))
            Dim image = form.PictureBox1.Image
            Dim count = Rows(form).Count
            Assert.NotEqual(0, count)

            ' Cancel must leave the picture, the name and the rows unchanged.
            SelectImage(form, Nothing)
            Assert.Same(image, form.PictureBox1.Image)
            Assert.Equal("tagged.jpg", form.TextBox1.Text)
            Assert.Equal(count, Rows(form).Count)

            ' A file that is no image brings up a message box, whose caption is returned and
            ' matches the window title.
            Assert.Equal("EXIF Test1", SelectImage(form, IO.Path.Combine(Folder, "ExifTest1.exe.config")))
            Assert.Same(image, form.PictureBox1.Image)
            Assert.Equal("tagged.jpg", form.TextBox1.Text)
            Assert.Equal(count, Rows(form).Count)

            ' An image without tags still replaces the name but leaves the list empty.
            SelectImage(form, IO.Path.Combine(Folder, "plain.bmp"))
            Assert.Equal("plain.bmp", form.TextBox1.Text)
            Assert.Empty(Rows(form))
        End Using
    End Sub

End Class
