''' <summary>
''' Backs up and restores the program's data files by writing an archiver executable from resources
''' into the startup folder and running it as a hidden child process. Backup puts the paths listed
''' under Carmonitor/szgk/frsz in szgk.xml, then a fixed set of settings and XML files, into one ZIP
''' file that the user chooses. Restore extracts a chosen archive into the startup folder and
''' overwrites existing files. Each archiver run is waited on before the next starts, and the
''' executable is deleted when the handler ends. Closing the form opens a new Form1.
''' </summary>
Public Class Sett_Backup

    ''' <summary>
    ''' Each 7za run adds to the same ZIP named by savedialog.FileName, so the files build up in one
    ''' archive. If one run fails to start, the error is swallowed and the next file is still tried.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The archiver is written out from resources on every click and deleted again at
        ' archivalo_torlese, or at once when the dialog is not confirmed.
        IO.File.WriteAllBytes(Application.StartupPath & "\7za.exe", My.Resources._7za)
        Using savedialog As New SaveFileDialog()
            savedialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            savedialog.Title = "Adatok biztonsági mentése..."
            savedialog.Filter = "ZIP Archívum (*.zip)|*.zip"
            savedialog.FilterIndex = 2
            ' The yyyy_MM_dd_HH_mm pattern joins year, month, day, hour and minute with
            ' underscores, so two backups made in the same minute get the same default name.
            ' Button3's open filter matches files that start with this prefix.
            savedialog.FileName = "CarMonitor_adatmentes_" & Format(Now, "yyyy_MM_dd_HH_mm")
            If savedialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Repaints the form after the dialog closes, because the archiving loop below
                ' blocks the UI thread.
                Me.Refresh()
                Dim xml As New Xml.XmlDocument
                ' Load throws if szgk.xml is missing or malformed. That call is outside every Try
                ' block, so the handler stops before anything is archived.
                xml.Load(Application.StartupPath & "\szgk.xml")
                ' Each frsz node's text is passed to 7za as a path. A relative path resolves
                ' against the startup folder because WorkingDirectory is set to it.
                Dim list As Xml.XmlNodeList = xml.SelectNodes("Carmonitor/szgk/frsz")
                For Each node As Xml.XmlNode In list
                    Try
                        ' Double quotes are removed from the node text before it is wrapped in
                        ' quotes, so the value reaches 7za as one argument. "a" adds files to the
                        ' archive and "-tzip" sets the ZIP format.
                        Dim sinfo As New ProcessStartInfo(Application.StartupPath & "\7za.exe", " a -tzip " & Chr(34) & savedialog.FileName & Chr(34) & " " & Chr(34) & node.InnerText.Replace(Chr(34), "") & Chr(34))
                        sinfo.CreateNoWindow = True
                        sinfo.WindowStyle = ProcessWindowStyle.Hidden
                        sinfo.WorkingDirectory = Application.StartupPath
                        Using p As System.Diagnostics.Process = System.Diagnostics.Process.Start(sinfo)
                            ' Waiting keeps two 7za processes from writing the same archive at
                            ' once, and it lets the executable be deleted after the last run.
                            p.WaitForExit()
                        End Using
                    Catch
                        ' Only a failure to start 7za lands here. A non-zero exit code is never
                        ' read, so a path that 7za could not add is skipped silently.
                        Continue For
                    End Try
                Next
                Try
                    ' The fixed files are named relative to WorkingDirectory. If one is missing,
                    ' 7za reports it only through its exit code, which is not checked, so the
                    ' remaining files are still added.
                    Dim sinfo As New ProcessStartInfo(Application.StartupPath & "\7za.exe", " a -tzip " & Chr(34) & savedialog.FileName & Chr(34) & " Beallitasok.ini")
                    sinfo.CreateNoWindow = True
                    sinfo.WindowStyle = ProcessWindowStyle.Hidden
                    sinfo.WorkingDirectory = Application.StartupPath
                    Using p As System.Diagnostics.Process = System.Diagnostics.Process.Start(sinfo)
                        p.WaitForExit()
                    End Using
                Catch
                End Try
                Try
                    Dim sinfo As New ProcessStartInfo(Application.StartupPath & "\7za.exe", " a -tzip " & Chr(34) & savedialog.FileName & Chr(34) & " szgk.xml")
                    sinfo.CreateNoWindow = True
                    sinfo.WindowStyle = ProcessWindowStyle.Hidden
                    sinfo.WorkingDirectory = Application.StartupPath
                    Using p As System.Diagnostics.Process = System.Diagnostics.Process.Start(sinfo)
                        p.WaitForExit()
                    End Using
                Catch
                End Try
                Try
                    Dim sinfo As New ProcessStartInfo(Application.StartupPath & "\7za.exe", " a -tzip " & Chr(34) & savedialog.FileName & Chr(34) & " utvonalak.xml")
                    sinfo.CreateNoWindow = True
                    sinfo.WindowStyle = ProcessWindowStyle.Hidden
                    sinfo.WorkingDirectory = Application.StartupPath
                    Using p As System.Diagnostics.Process = System.Diagnostics.Process.Start(sinfo)
                        p.WaitForExit()
                    End Using
                Catch
                End Try
                Try
                    Dim sinfo As New ProcessStartInfo(Application.StartupPath & "\7za.exe", " a -tzip " & Chr(34) & savedialog.FileName & Chr(34) & " soforlista.xml")
                    sinfo.CreateNoWindow = True
                    sinfo.WindowStyle = ProcessWindowStyle.Hidden
                    sinfo.WorkingDirectory = Application.StartupPath
                    Using p As System.Diagnostics.Process = System.Diagnostics.Process.Start(sinfo)
                        p.WaitForExit()
                    End Using
                Catch
                End Try
                Try
                    Dim sinfo As New ProcessStartInfo(Application.StartupPath & "\7za.exe", " a -tzip " & Chr(34) & savedialog.FileName & Chr(34) & " benzinkutak.xml")
                    sinfo.CreateNoWindow = True
                    sinfo.WindowStyle = ProcessWindowStyle.Hidden
                    sinfo.WorkingDirectory = Application.StartupPath
                    Using p As System.Diagnostics.Process = System.Diagnostics.Process.Start(sinfo)
                        p.WaitForExit()
                    End Using
                Catch
                End Try
                Try
                    Dim sinfo As New ProcessStartInfo(Application.StartupPath & "\7za.exe", " a -tzip " & Chr(34) & savedialog.FileName & Chr(34) & " kiindulas.xml")
                    sinfo.CreateNoWindow = True
                    sinfo.WindowStyle = ProcessWindowStyle.Hidden
                    sinfo.WorkingDirectory = Application.StartupPath
                    Using p As System.Diagnostics.Process = System.Diagnostics.Process.Start(sinfo)
                        p.WaitForExit()
                    End Using
                Catch
                End Try
                Try
                    Dim sinfo As New ProcessStartInfo(Application.StartupPath & "\7za.exe", " a -tzip " & Chr(34) & savedialog.FileName & Chr(34) & " uticel.xml")
                    sinfo.CreateNoWindow = True
                    sinfo.WindowStyle = ProcessWindowStyle.Hidden
                    sinfo.WorkingDirectory = Application.StartupPath
                    Using p As System.Diagnostics.Process = System.Diagnostics.Process.Start(sinfo)
                        p.WaitForExit()
                    End Using
                    ' The uticel step is the only one that jumps to archivalo_torlese, on both
                    ' success and failure. So once the dialog is confirmed, the completion message
                    ' appears whatever the individual runs returned.
                    GoTo archivalo_torlese
                Catch
                    GoTo archivalo_torlese
                End Try
            End If
        End Using
        ' Reached only when the dialog is not confirmed, so the archiver is removed here; the
        ' archivalo_torlese block runs only through GoTo.
        IO.File.Delete(Application.StartupPath & "\7za.exe")
        Exit Sub
' Reached only by the GoTo statements above, never by falling through, because Exit Sub comes
' right before it.
archivalo_torlese:
        Try
            ' Kill is wrapped in Try so that a locked or already missing executable does not stop
            ' the completion message.
            Kill(Application.StartupPath & "\7za.exe")
        Catch
        End Try
        MsgBox("Adatok biztonsági mentése kész!", MsgBoxStyle.Information)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Restores a backup with the same write, run and delete cycle as the backup handler, but with
    ''' one extraction run instead of many add runs.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        IO.File.WriteAllBytes(Application.StartupPath & "\7za.exe", My.Resources._7za)
        Using opendialog As New OpenFileDialog()
            opendialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            opendialog.Title = "Biztonsági mentés visszaállítása..."
            opendialog.Filter = "CarMonitor biztonsági mentés|CarMonitor_adatmentes_*"
            opendialog.FilterIndex = 2
            If opendialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    ' "x" extracts with stored paths, "-o" sends the output to the startup folder,
                    ' and "-aoa" overwrites every existing file without asking. The current data
                    ' files are therefore replaced by the copies in the archive.
                    Dim sinfo As New ProcessStartInfo(Application.StartupPath & "\7za.exe", " x " & Chr(34) & opendialog.FileName & Chr(34) & " -o" & Chr(34) & Application.StartupPath & Chr(34) & " -aoa")
                    sinfo.CreateNoWindow = True
                    sinfo.WindowStyle = ProcessWindowStyle.Hidden
                    sinfo.WorkingDirectory = Application.StartupPath
                    Using p As System.Diagnostics.Process = System.Diagnostics.Process.Start(sinfo)
                        p.WaitForExit()
                        ' 7za exits with a non-zero code when the archive cannot be read or
                        ' extracted whole.
                        If p.ExitCode <> 0 Then
                            MsgBox("A biztonsági mentés visszaállítása nem sikerült!", MsgBoxStyle.Critical)
                            GoTo archivalo_torlese
                        End If
                    End Using
                    ' Reached only when 7za exits with code 0.
                    MsgBox("Biztonsági mentés visszaállítása kész!", MsgBoxStyle.Information)
                    GoTo archivalo_torlese
                Catch
                    ' If 7za cannot be started, no message is shown; only the executable is
                    ' removed.
                    GoTo archivalo_torlese
                End Try
            End If
        End Using
        ' Runs only when the user cancels the open dialog.
        IO.File.Delete(Application.StartupPath & "\7za.exe")
        Exit Sub
archivalo_torlese:
        Try
            Kill(Application.StartupPath & "\7za.exe")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Each close creates and shows a fresh Form1 instance and sets it to the Normal window state.
    ''' </summary>
    Private Sub Sett_Backup_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim frm1 As New Form1
        frm1.Show()
        frm1.WindowState = FormWindowState.Normal
    End Sub
End Class
