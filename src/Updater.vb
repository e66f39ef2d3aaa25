Imports System.IO
Imports System.Net
''' <summary>
''' Update window that checks the server's version against the running one and, when they differ,
''' streams the installer to a chosen file on a BackgroundWorker while showing progress.
''' </summary>
Public Class Updater
    ''' <summary>
    ''' Address DoWork requests the installer from; it is the same whatever version TextBox2 shows.
    ''' </summary>
    Private cmlink As String = "http://update-host.example/request.php?2"
    ''' <summary>
    ''' Set by btnDownload_Click before the worker starts; DoWork writes the download there and
    ''' deletes it when cancelled.
    ''' </summary>
    Private whereToSave As String

    ''' <summary>
    ''' These delegates let the worker thread run ChangeTexts and DownloadComplete through Invoke,
    ''' so the controls are changed on the UI thread.
    ''' </summary>
    Delegate Sub ChangeTextsSafe(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)
    Delegate Sub DownloadCompleteSafe(ByVal cancelled As Boolean)


    ''' <summary>
    ''' Runs on the UI thread at the end of every download attempt, including failed requests, so
    ''' the buttons, fields and progress bar always return to their idle state.
    ''' </summary>
    Sub DownloadComplete(ByVal cancelled As Boolean)
        btnDownload.Enabled = True
        btnCancel.Enabled = False

        If cancelled Then
            Label4.Text = "Letöltés megszakítva!"
            MessageBox.Show("Letöltés megszakítva!", "CarMonitor", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Label4.Text = "Letöltés kész!"
            MessageBox.Show("Letöltés kész!", "CarMonitor", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ProgressBar1.Value = 0
        TextBox5.Text = "Letöltés: "
        TextBox6.Text = "Mentés helye: "
        TextBox7.Text = "Fájl mérete: "
        TextBox8.Text = "Letöltési sebesség: "
        ' Cleared only after the message box is dismissed, so the final status stays visible while
        ' the message is open.
        Label4.Text = ""

        ' 377 is the height Updater_Load uses when an update is available, hiding the progress
        ' area that btnDownload_Click opened at 536.
        Size = New Size(429, 377)
        MaximumSize = New Size(429, 377)
    End Sub

    ''' <summary>
    ''' Sizes are bytes divided by 1024 and rounded to two places; with length 10240 and position
    ''' 4096 the label reads "Letöltve - 4 KB / 10 KB (40%)".
    ''' </summary>
    Sub ChangeTexts(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)
        TextBox7.Text = "Fájl mérete: " & Math.Round(length / 1024, 2) & " KB"
        TextBox5.Text = "Letöltés: CarMonitor ver. " & TextBox2.Text
        Label4.Text = "Letöltve - " & Math.Round(position / 1024, 2) & " KB / " & Math.Round(length / 1024, 2) & " KB (" & percent & "%)"
        ' DoWork passes -1 until it has timed its first five chunks.
        If speed = -1 Then
            TextBox8.Text = "Letöltési sebesség: számolás..."
        Else
            TextBox8.Text = "Letöltési sebesség: " & Math.Round(speed / 1024, 2) & " KB/s"
        End If

        ProgressBar1.Value = percent
    End Sub

    Private Sub btnDownload_Click(sender As System.Object, e As System.EventArgs) Handles btnDownload.Click
        ' The suggested name uses the newest version that Updater_Load wrote into TextBox2.
        SaveFileDialog1.FileName = "CarMonitor_Installer_" & TextBox2.Text & ".zip"
        SaveFileDialog1.Title = "CarMonitor Installer letöltése..."
        SaveFileDialog1.Filter = "ZIP archivum (*.zip)|*.zip"

        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            Me.whereToSave = SaveFileDialog1.FileName
            ' Restores the default name so a later dialog does not start from the previous choice.
            SaveFileDialog1.FileName = "CarMonitor_Installer_" & TextBox2.Text & ".zip"
            TextBox6.Text = "Mentés helye: " & whereToSave
            Me.btnDownload.Enabled = False
            Me.btnCancel.Enabled = True
            ' whereToSave must already be set here, because DoWork reads it.
            BackgroundWorker1.RunWorkerAsync()
            Me.MaximumSize = New Size(429, 536)
            Me.Size = New Size(429, 536)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads the response in chunks of up to 4096 bytes, writing each
    ''' to the file and reporting progress after every read.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse
        Try
            ' If creating the request or getting the response fails, the download ends as
            ' cancelled, which resets the form.
            request = WebRequest.Create(cmlink)
            response = request.GetResponse()
        Catch ex As Exception
            MessageBox.Show("Hiba történt a fájl letöltése során. Lehetséges okok:" & vbNewLine & "1) Fájl nem található" & vbNewLine & "2) Szerver nem válaszol", "CarMonitor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim d As New DownloadCompleteSafe(AddressOf DownloadComplete)
            Invoke(d, True)
            Return
        End Try

        Dim contentSize As Long = response.ContentLength
        Dim c As New ChangeTextsSafe(AddressOf ChangeTexts)
        ' First report, with position 0, shows the file size before any data has arrived.
        Invoke(c, contentSize, 0, 0, 0)

        ' FileMode.Create replaces any existing file at the chosen path.
        Dim sFile As New FileStream(Me.whereToSave, FileMode.Create)
        Dim watch As New Stopwatch()
        Dim speed As Double = -1
        Dim position As Integer = 0
        Dim i As Integer = 0
        Dim speedBytes As Integer = 0
        ' The file and the response are closed, and a cancelled download's file deleted, even when a read or an Invoke throws.
        Try
            While True
                Dim percent As Short
                If BackgroundWorker1.CancellationPending = True Then
                    Exit While
                End If
                ' The stopwatch runs only while a chunk is read and written, adding up time over
                ' five chunks.
                watch.Start()

                Dim buffSize As Short = 4096
                Dim buffer(buffSize - 1) As Byte

                ' Read can return fewer bytes than asked, so position grows by the actual count; 0
                ' marks the end of the stream.
                Dim readed As Integer = response.GetResponseStream().Read(buffer, 0, buffSize)
                position += readed
                ' Without a known length (-1, e.g. a chunked answer) the percentage stays 0.
                If contentSize > 0 Then percent = (position / contentSize) * 100

                ' Reported before the end check, so the last report, for the empty read, shows the
                ' full position.
                Invoke(c, contentSize, position, percent, speed)

                If readed = 0 Then Exit While

                sFile.Write(buffer, 0, readed)
                speedBytes += readed
                watch.Stop()
                i += 1
                ' For example, five reads totalling 20480 bytes in 400 ms give 51200 bytes/s,
                ' displayed as 50 KB/s.
                If i >= 5 Then
                    speed = speedBytes / (watch.ElapsedMilliseconds / 1000)
                    watch.Reset()
                    i = 0
                    speedBytes = 0
                End If

            End While
        Finally
            response.GetResponseStream().Close()
            sFile.Close()
            If BackgroundWorker1.CancellationPending = True Then File.Delete(whereToSave)
        End Try

        ' A download that runs to the end of the stream without cancellation is reported as
        ' complete.
        If BackgroundWorker1.CancellationPending = True Then
            Dim d As New DownloadCompleteSafe(AddressOf DownloadComplete)
            Invoke(d, True)
            Exit Sub
        End If

        Dim d2 As New DownloadCompleteSafe(AddressOf DownloadComplete)
        Invoke(d2, False)

    End Sub
    ''' <summary>
    ''' The form is shown and refreshed before the two blocking requests, so it is visible while
    ''' they run; any exception closes it and brings back the main window.
    ''' </summary>
    Private Sub Updater_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.MaximumSize = New Size(429, 342)
            Me.Size = New Size(429, 342)
            Me.Show()
            Me.Refresh()
            Dim request As HttpWebRequest = WebRequest.Create("http://www.update-host.example/update/ver.upd")
            Dim response As HttpWebResponse = request.GetResponse()
            Dim sr As StreamReader = New StreamReader(response.GetResponseStream())
            Dim newestVer As String = sr.ReadToEnd()
            sr.Close()

            Dim request2 As HttpWebRequest = WebRequest.Create("http://www.update-host.example/update/vertort.upd")
            Dim response2 As HttpWebResponse = request2.GetResponse()
            Dim sr2 As StreamReader = New StreamReader(response2.GetResponseStream())
            Dim verhistory As String = sr2.ReadToEnd()
            sr2.Close()

            Dim Current As String
            Current = System.Windows.Forms.Application.ProductVersion
            Me.Refresh()
            TextBox1.Text = Current
            Me.Refresh()
            TextBox2.Text = newestVer
            If newestVer = Current Then
                Me.TextBox4.BackColor = Color.PaleGreen
                Me.TextBox4.Text = "A legfrissebb verzióval rendelkezel!"
                RichTextBox1.Text = verhistory
            Else
                Me.TextBox4.BackColor = Color.MistyRose
                Me.TextBox4.Text = "Frissítésre van szükség!"
                ' Enlarging only here reveals the download button just when the versions differ.
                Me.MaximumSize = New Size(429, 377)
                Me.Size = New Size(429, 377)
                RichTextBox1.Text = verhistory
                btnDownload.Text = "Új verzió (" & TextBox2.Text & ") letöltése"
            End If
        Catch ex As Exception
            MsgBox("A szerver nem elérhető vagy nincs internet kapcsolat!", vbOKOnly + vbInformation, Nothing)
            Me.Close()
            Form1.Show()
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' CancelAsync only sets CancellationPending; DoWork checks it before each chunk, so the
        ' current read finishes first.
        BackgroundWorker1.CancelAsync()
    End Sub

    Private Sub Updater_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A running download is cancelled; the default main window, not a new one, is shown again.
        BackgroundWorker1.CancelAsync()
        Form1.Show()
        Form1.WindowState = FormWindowState.Normal
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the news page in the default browser.
        Process.Start("http://update-host.example/news.php")
    End Sub
End Class
