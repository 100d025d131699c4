' Handlers show an image in PictureBox1 at load, swap in the first file dropped on the form, and
' fill metroTextBox2 from metroTextBox1 through Encryption.GetMd5Hash.
Namespace POS5
Public Class Form1

    Sub Form1Load(sender As Object, e As EventArgs)

        ' The relative path is resolved against the current working directory.
        Dim Logo As System.Drawing.Image = System.Drawing.Image.FromFile("calendar.png")
        PictureBox1.Image = InvertClipArt(Logo)
    End Sub
    Sub Form1DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs)

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then


            Dim MyFiles() As String

            ' Assign the files to an array.  
            MyFiles = e.Data.GetData(DataFormats.FileDrop)
            ' Only the first dropped file is used; a file that is not an image makes FromFile
            ' throw.
            Dim Logo As System.Drawing.Image = System.Drawing.Image.FromFile(MyFiles(0))
            ' The old image is disposed so its file handle is released.
            If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
            PictureBox1.Image = Logo
        End If
    End Sub

    Sub Form1DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs)
        ' If Effect is not set here, the drop is refused and Form1DragDrop never runs.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Sub TabPage1Click(sender As Object, e As EventArgs)

    End Sub
    Sub MetroButton1Click(sender As Object, e As EventArgs)
        metroTextBox2.Text = Encryption.GetMd5Hash(metroTextBox1.Text)

    End Sub

End Class
End Namespace
