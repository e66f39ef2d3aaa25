Imports System.IO.Compression
Imports CarMonitor.My

<Collection("Ui")>
Public Class BackupTests
    ''' <summary>
    ''' Both tests share one archive path in a subfolder of the temp directory. Megnyit creates that
    ''' folder and deletes any leftover archive before each test.
    ''' </summary>
    Private Shared ReadOnly Zip As String = Path.Combine(Path.GetTempPath(), "CarMonitor_teszt", "CarMonitor_adatmentes_teszt.zip")

    ''' <summary>
    ''' The order matters: data is set up first, a stale archive is removed, the backup window is
    ''' opened through the menu, and the messages are cleared last so that nothing printed while
    ''' opening counts in the assertions.
    ''' </summary>
    Private Shared Function Megnyit() As CarMonitor.Sett_Backup
        Seged.Adatok()
        Directory.CreateDirectory(Path.GetDirectoryName(Zip))
        File.Delete(Zip)
        Seged.Fo().MentesToolStripMenuItem.PerformClick()
        Seged.Uzenetek.Clear()
        Return MyProject.Forms.Sett_Backup
    End Function

    <Fact>
    Public Sub A_mentes_zipbe_ir_es_a_visszaallitas_visszahozza_az_adatokat()
        Seged.Futtat(Sub()
                         Dim ablak = Megnyit()
                         Seged.Ir("utvonalak.xml", "<Carmonitor />")
                         Dim tankolas As String = File.ReadAllText(Path.Combine(Seged.Mappa, "ABC123", "tankolas.xml"))
                         ' Seged.Fajlnev is set again before every button click. The other test
                         ' shows that with Nothing, neither backup nor restore does anything.
                         Seged.Fajlnev = Zip
                         ablak.Button2.PerformClick()
                         Assert.Equal({"Adatok biztonsági mentése kész!"}, Seged.Uzenetek)
                         Using z = ZipFile.OpenRead(Zip)
                             Dim nevek = z.Entries.Select(Function(e) e.FullName).ToList()
                             ' Entries use forward-slash paths, with per-car folders plus the
                             ' top-level XML files and the ini file.
                             For Each nev In {"ABC123/alapadatok.xml", "ABC123/tankolas.xml", "ABC123/szerviz.xml", "GAS456/alapadatok.xml", "GAS456/gaz.xml", "szgk.xml", "utvonalak.xml", "Beallitasok.ini"}
                                 Assert.Contains(nev, nevek)
                             Next
                         End Using
                         ' No 7za.exe may be left in the data folder after a backup, and the same
                         ' is checked after the restore.
                         Assert.False(File.Exists(Path.Combine(Seged.Mappa, "7za.exe")))

                         ' The data is damaged before restoring: one file is emptied and a whole
                         ' car folder is deleted. The restore must bring back both the content and
                         ' the folder.
                         Seged.Ir("ABC123/tankolas.xml", "<Carmonitor />")
                         Directory.Delete(Path.Combine(Seged.Mappa, "GAS456"), True)
                         Seged.Uzenetek.Clear()
                         Seged.Fajlnev = Zip
                         ablak.Button3.PerformClick()
                         Assert.Equal({"Biztonsági mentés visszaállítása kész!"}, Seged.Uzenetek)
                         Assert.Equal(tankolas, File.ReadAllText(Path.Combine(Seged.Mappa, "ABC123", "tankolas.xml")))
                         Assert.True(File.Exists(Path.Combine(Seged.Mappa, "GAS456", "gaz.xml")))
                         Assert.False(File.Exists(Path.Combine(Seged.Mappa, "7za.exe")))
                         File.Delete(Zip)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Megszakitott_valasztonal_nincs_mentes_a_hianyzo_mappa_kimarad()
        Seged.Futtat(Sub()
                         Dim ablak = Megnyit()
                         ' Nothing here stands for a cancelled chooser, so neither click may print
                         ' a message or create the archive.
                         Seged.Fajlnev = Nothing
                         ablak.Button2.PerformClick()
                         ablak.Button3.PerformClick()
                         Assert.Empty(Seged.Uzenetek)
                         Assert.False(File.Exists(Zip))

                         ' szgk lists a car with no folder and omits GAS456. The archive then
                         ' contains folders only for cars that are both listed and present: the
                         ' missing folder is skipped without error, and the unlisted folder is
                         ' left out.
                         Seged.Ir("szgk.xml", "<Carmonitor><szgk><frsz>NINCS1</frsz></szgk><szgk><frsz>ABC123</frsz></szgk></Carmonitor>")
                         Seged.Fajlnev = Zip
                         ablak.Button2.PerformClick()
                         Assert.Equal({"Adatok biztonsági mentése kész!"}, Seged.Uzenetek)
                         Using z = ZipFile.OpenRead(Zip)
                             Assert.Contains("ABC123/tankolas.xml", z.Entries.Select(Function(e) e.FullName))
                             Assert.DoesNotContain(z.Entries, Function(e) e.FullName.StartsWith("NINCS1") OrElse e.FullName.StartsWith("GAS456"))
                         End Using
                         File.Delete(Zip)
                     End Sub)
    End Sub
End Class
