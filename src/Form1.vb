''' <summary>
''' Lets the user pick an image file and shows it in the picture box with its file name. It then
''' lists each property item embedded in the image as one row: tag id, type name, byte length and a
''' decoded value. All the work happens in the button's click handler. Each successful load replaces
''' the picture and rebuilds the list, while a failed load leaves the picture, name and rows as they
''' were.
''' </summary>
Public Class Form1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If OpenFileDialog1.FileName <> "" Then
                ' Kept so it is disposed only after the new bitmap has loaded; disposing it first
                ' would leave the picture box holding a dead image if loading fails.
                Dim previous As System.Drawing.Image = PictureBox1.Image
                Try
                    PictureBox1.Image = New System.Drawing.Bitmap(OpenFileDialog1.FileName)
                Catch ex As ArgumentException
                    ' Not an image: keep the picture, name and rows that are shown.
                    MessageBox.Show(ex.Message, Me.Text)
                    Exit Sub
                End Try
                ' Releases the previous bitmap and its file.
                If previous IsNot Nothing Then previous.Dispose()
                TextBox1.Text = System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                ListView1.Items.Clear()
                ' Each id in the image's property list yields one row; an image with no properties
                ' leaves the list empty.
                For Each id As Integer In PictureBox1.Image.PropertyIdList
                    Dim pi As System.Drawing.Imaging.PropertyItem = PictureBox1.Image.GetPropertyItem(id)

                    Dim lvi As New ListViewItem
                    lvi.Text = id.ToString()
                    Dim bytes() As Byte = pi.Value
                    Dim value As String = String.Empty
                    Select Case pi.Type
                        Case 1
                            lvi.SubItems.Add("Unsigned Byte (1)")
                            ' Shows only the first byte, in hexadecimal: a byte of 10 gives "A".
                            value = Hex(bytes(0))
                        Case 2
                            lvi.SubItems.Add("String (2)")
                            For Each b As Byte In bytes
                                ' Each byte becomes the character with that code, so bytes 72 and
                                ' 105 give "Hi".
                                value &= Chr(b)
                            Next
                        Case 3
                            lvi.SubItems.Add("Unsigned Word (3)")
                            ' Low byte first: bytes 0x10 and 0x02 give 2 * 256 + 16 = 528. Only
                            ' the first value in the item is read.
                            value = (bytes(1) * 256 + bytes(0)).ToString()
                        Case 4
                            lvi.SubItems.Add("Unsigned Integer (4)")
                            value = "not implemented"
                        Case 5
                            lvi.SubItems.Add("Unsigned Rational (5)")
                            value = "not implemented"
                        Case 6
                            lvi.SubItems.Add("Unsigned Bytes (6)")
                            value = "not implemented"
                        Case 7
                            lvi.SubItems.Add("Undefined (7)")
                            value = "not implemented"
                        Case 8
                            lvi.SubItems.Add("Signed Word (8)")
                            value = "not implemented"
                        Case 9
                            lvi.SubItems.Add("Signed Integer (9)")
                            value = "not implemented"
                        Case 10
                            lvi.SubItems.Add("Signed Rational (10)")
                            value = "not implemented"
                        Case 11
                            lvi.SubItems.Add("Real (11)")
                            value = "not implemented"
                        Case 12
                            value = "not implemented"
                            lvi.SubItems.Add("Double (12)")

                    End Select
                    ' Len is the byte count of the whole value, not the number of values in it.
                    lvi.SubItems.Add(pi.Len.ToString())
                    lvi.SubItems.Add(value)


                    ListView1.Items.Add(lvi)
                Next
            End If
        End If
    End Sub

End Class
