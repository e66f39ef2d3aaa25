Imports CarMonitor.My

<Collection("Ui")>
Public Class AdatlapTests
    ''' <summary>A főablak menüjéből nyitott adatlap a megadott gépkocsihoz és évhez ("" = összes adat).</summary>
    Private Shared Function Adatlap(ByVal rendszam As String, Optional ByVal ev As String = "") As CarMonitor.Adatlap
        Dim fo = Seged.Fo()
        fo.ComboBox1.SelectedItem = rendszam
        fo.ToolStripComboBox2.SelectedItem = ev
        fo.AdatlapToolStripMenuItem.PerformClick()
        Return MyProject.Forms.Adatlap
    End Function

    <Fact>
    Public Sub Az_adatlap_a_gepkocsi_adatait_es_a_fo_ablak_szamait_mutatja()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim lap = Adatlap("ABC123")
                         Dim fo = MyProject.Forms.Form1
                         Assert.Equal({"ABC123", "Opel", "Astra"}, {lap.TextBox46.Text, lap.TextBox1.Text, lap.TextBox2.Text})
                         Assert.Equal({fo.TextBox12.Text, fo.TextBox19.Text, fo.TextBox20.Text, fo.TextBox21.Text, fo.TextBox22.Text, fo.TextBox23.Text},
                                      {lap.TextBox24.Text, lap.TextBox25.Text, lap.TextBox26.Text, lap.TextBox27.Text, lap.TextBox28.Text, lap.TextBox29.Text})
                         Assert.Equal("3 db", lap.TextBox24.Text)
                         Assert.Equal("Összes adat alapján - Benzin", lap.GroupBox1.Text)
                         Assert.Equal(621, lap.Height)

                         lap = Adatlap("ABC123", "2025")
                         Assert.Equal("2025 alapján - Benzin", lap.GroupBox1.Text)
                         Assert.Equal("2 db", lap.TextBox24.Text)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Autogazas_gepkocsinal_a_benzin_adatai_is_latszanak()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim lap = Adatlap("GAS456")
                         Dim fo = MyProject.Forms.Form1
                         ' A gas car shows a taller form (731 against 621) and a third group with
                         ' the petrol figures. Main-form boxes 32, 37, 36, 33 and 34 map, in that
                         ' order, to sheet boxes 35 down to 31.
                         Assert.Equal(731, lap.Height)
                         Assert.Equal("Összes adat alapján - Benzin", lap.GroupBox3.Text)
                         Assert.Equal({fo.TextBox32.Text, fo.TextBox37.Text, fo.TextBox36.Text, fo.TextBox33.Text, fo.TextBox34.Text},
                                      {lap.TextBox35.Text, lap.TextBox34.Text, lap.TextBox33.Text, lap.TextBox32.Text, lap.TextBox31.Text})
                         Assert.Equal("2 db", lap.TextBox35.Text)
                     End Sub)
    End Sub

    <Fact>
    Public Sub A_foto_kicsinyitve_tarolodik_es_torolheto()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim kep As String = Path.Combine(Seged.Mappa, "foto.jpg")
                         ' A 640×480 image goes in, and the stored copy must be 320×240, half on
                         ' each side. The stored file is opened inside Using, so it is released
                         ' before Button4 deletes it.
                         Using bmp As New Bitmap(640, 480)
                             bmp.Save(kep, Imaging.ImageFormat.Jpeg)
                         End Using
                         Dim lap = Adatlap("ABC123")
                         Dim car As String = Path.Combine(Seged.Mappa, "ABC123", "car.jpg")
                         Seged.Fajlnev = kep
                         lap.Button1.PerformClick()
                         Using tarolt As New Bitmap(car)
                             Assert.Equal(New Size(320, 240), tarolt.Size)
                         End Using

                         ' Clearing first leaves exactly two messages to compare: the first click
                         ' deletes the photo, and the second click finds none.
                         Seged.Uzenetek.Clear()
                         lap.Button4.PerformClick()
                         lap.Button4.PerformClick()
                         Assert.False(File.Exists(car))
                         Assert.Equal({"ABC123 fotója törölve!", "A gépkocsihoz nem tartozik fotó!"}, Seged.Uzenetek)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Az_export_a_szamokat_es_a_vegosszeget_menti()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim lap = Adatlap("ABC123")
                         Dim fajl As String = Path.Combine(Seged.Mappa, "adatlap.xls")
                         ' Deleting first keeps a file from an earlier run from passing the test.
                         File.Delete(fajl)
                         Seged.Fajlnev = fajl
                         lap.Button2.PerformClick()
                         ' Data elements are matched by local name, so the SpreadsheetML namespace
                         ' does not matter. "72000 Ft" does not parse as a number, so it is
                         ' written as a string and compared verbatim. The value after "ÖSSZESEN"
                         ' is the next non-empty cell in row-then-column order.
                         Dim cellak = XDocument.Load(fajl).Descendants().Where(Function(x) x.Name.LocalName = "Data").Select(Function(x) x.Value).ToList()
                         Assert.Contains("3 db", cellak)
                         Assert.Contains("72000 Ft", cellak)
                         Assert.Equal("87000 Ft", cellak(cellak.IndexOf("ÖSSZESEN") + 1))
                     End Sub)
    End Sub
End Class
