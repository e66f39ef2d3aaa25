' Lets the user attach, show and delete a vehicle photo stored as car.jpg in a folder under the
' startup path named by Form1.TextBox46's text. Choosing a JPG copies it there, shrinks it to
' 320x240 in place and shows it in PictureBox1. Deleting removes that file and shows a placeholder
' image. Both actions build the path from TextBox46, so it must hold the same value for both.
Imports System.IO
Partial Public Class Adatlap

    ''' <summary>
    ''' Closes this form and brings Form1 back into view.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
        Form1.Show()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim filenev As String
        Using OpenFileDialog1 As New OpenFileDialog
            OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
            OpenFileDialog1.Title = "Kép kiválasztása..."
            OpenFileDialog1.Filter = "Kép fájlok (*.JPG) | *.jpg"
            OpenFileDialog1.FilterIndex = 2
            SendKeys.Send("{tab}{tab}{tab}{tab}{tab}{right}{right}{down}{up}{up}{up}{up}{up}{enter}")
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                filenev = OpenFileDialog1.FileName
            Else
                Exit Sub
            End If
        End Using
        Dim az As String = System.IO.Path.GetFileName(filenev)
        ' Overwrites any earlier photo; the target folder must already exist, otherwise File.Copy
        ' throws.
        File.Copy(filenev, Application.StartupPath & "\" & Form1.TextBox46.Text & "\car.jpg", True)
        Dim bitmap1 As New Bitmap(Path.Combine(Application.StartupPath, Form1.TextBox46.Text, "car.jpg"))
        Dim width As Integer = 320
        Dim height As Integer = 240
        ' The whole source is stretched to 320x240 with no aspect ratio kept, e.g. 1000x500 is
        ' scaled by 0.32 across and 0.48 down.
        Dim bitmap2 As New Bitmap(width, height)
        Dim g2 As Graphics = Graphics.FromImage(bitmap2)
        g2.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g2.DrawImage(bitmap1, New Rectangle(0, 0, width, height),
        New Rectangle(0, 0, bitmap1.Width, bitmap1.Height),
        GraphicsUnit.Pixel)
        g2.Dispose()
        ' A Bitmap loaded from a file keeps it locked, so it must be disposed before saving over
        ' the same path.
        bitmap1.Dispose()
        bitmap2.Save(Path.Combine(Application.StartupPath, Form1.TextBox46.Text, "car.jpg"), Imaging.ImageFormat.Jpeg)
        bitmap2.Dispose()
        ' Reading through a stream that is then closed leaves car.jpg unlocked, so Button4 can
        ' delete it later; the image is copied out of the stream, so it stays valid.
        Using fs As New FileStream(Application.StartupPath & "\" & Form1.TextBox46.Text & "\car.jpg", FileMode.Open, FileAccess.Read)
            PictureBox1.Image = New Bitmap(Image.FromStream(fs))
        End Using
        Me.Refresh()
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Checking first keeps Kill from throwing when no photo exists.
        If File.Exists(Application.StartupPath & "\" & Form1.TextBox46.Text & "\car.jpg") = True Then
            Kill(Application.StartupPath & "\" & Form1.TextBox46.Text & "\car.jpg")
            PictureBox1.Image = My.Resources.nincskep
            Me.Refresh()
            MsgBox(Form1.TextBox46.Text & " fotója törölve!", MsgBoxStyle.Information)
        Else
            MsgBox("A gépkocsihoz nem tartozik fotó!", MsgBoxStyle.Exclamation)
        End If
    End Sub
End Class
