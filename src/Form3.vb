''' <summary>
''' Shows the screenshot that Form1 puts in PictureBox1 and lets the user copy it to the clipboard
''' or save it as a bitmap, with messages taken from Form1's lang.
''' </summary>
Public Class Form3

    Private Sub Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy.Click
        Clipboard.SetImage(PictureBox1.Image)
        MsgBox(Form1.lang.ClipBoard)
    End Sub

    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click
        SaveFileDialog1.Filter = "Bitmap|*.bmp"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Always writes BMP, whatever extension the chosen file name has.
            PictureBox1.Image.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Bmp)
            MsgBox(Form1.lang.PicSaved)
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Close()
    End Sub

End Class
