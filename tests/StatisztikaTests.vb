Imports CarMonitor.My

<Collection("Ui")>
Public Class StatisztikaTests
    ''' <summary>
    ''' Fresh data and a fresh main form are set up before the statistics window opens, so it shows
    ''' the standard two cars.
    ''' </summary>
    Private Shared Function Megnyit() As CarMonitor.Tovabbi_Statisztika
        Seged.Adatok()
        Seged.Fo().TovabbiToolStripMenuItem.PerformClick()
        Return MyProject.Forms.Tovabbi_Statisztika
    End Function

    ''' <summary>A lista sorai csoportonként: "csoport | szöveg | oszlop2 | oszlop3".</summary>
    Private Shared Function Listasorok(ByVal ts As CarMonitor.Tovabbi_Statisztika) As List(Of String)
        ' Items without a group show "-". The first subitem is the item's own text.
        Return ts.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) If(i.Group Is Nothing, "-", i.Group.Header) & " | " & String.Join(" | ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToList()
    End Function

    ''' <summary>A tételt tartalmazó csoportok fejlécei (a ListView.Clear a csoportokat nem törli).</summary>
    Private Shared Function Csoportok(ByVal ts As CarMonitor.Tovabbi_Statisztika) As String()
        Return ts.ListView1.Groups.Cast(Of ListViewGroup).Where(Function(g) g.Items.Count > 0).Select(Function(g) g.Header).ToArray()
    End Function

    <Fact>
    Public Sub Egy_gepkocsi_listaja_es_lepkedes()
        Seged.Futtat(Sub()
                         Dim ts = Megnyit()
                         Dim sorok = Listasorok(ts)
                         ' One page per car, with ABC123 first, as it is listed in szgk.xml.
                         Assert.Equal("1 / 2", ts.ToolStripLabel1.Text)
                         Assert.Equal({"ABC123"}, Csoportok(ts))
                         Assert.Equal("ABC123 | Opel Astra | kék | 2015", sorok(0))
                         ' The remaining time is taken from the main form's TextBox7, so it
                         ' matches whatever that form computed for the same date.
                         Assert.Contains("ABC123 | Műszaki vizsga rendben! | Következő vizsga | " & MyProject.Forms.Form1.TextBox7.Text & " múlva", sorok)
                         ' An oil change at 100000 plus the 15000 interval gives 115000, and with
                         ' a last reading of 101500 that leaves 13500.
                         Assert.Contains("ABC123 | Olajcsere nem szükséges! | Következő csere | 13500 km múlva", sorok)
                         Assert.Contains("ABC123 | Tankolások száma | 3 db", sorok)
                         ' 101500 minus 100500, the first and last fillings.
                         Assert.Contains("ABC123 | Megtett út | 1000 km", sorok)
                         ' 8 l/100km equals the 35 + 45 litres of the later two fillings over 1000
                         ' km.
                         Assert.Contains("ABC123 | Átlagfogyasztás | 8 l/100km", sorok)
                         ' On the first page the two backward buttons are off and the two forward
                         ' buttons are on.
                         Assert.Equal({False, False, True, True}, {ts.ToolStripButton2.Enabled, ts.ToolStripButton1.Enabled, ts.ToolStripButton3.Enabled, ts.ToolStripButton4.Enabled})

                         ' ToolStripButton3 steps forward one car.
                         ts.ToolStripButton3.PerformClick()
                         sorok = Listasorok(ts)
                         Assert.Equal("2 / 2", ts.ToolStripLabel1.Text)
                         Assert.Equal({"GAS456"}, Csoportok(ts))
                         Assert.Contains("GAS456 | Vezérműszíj csere nem szükséges! | Hajtás | Vezérműlánc", sorok)
                         Assert.Contains("GAS456 | Tankolások száma | Benzin: 2 db | Autógáz: 2 db", sorok)
                         ' The GAS456 petrol readings run from 50000 to 50600.
                         Assert.Contains("GAS456 | Megtett út | 600 km", sorok)
                         ' On the last page the states are the reverse of those on the first page.
                         Assert.Equal({True, True, False, False}, {ts.ToolStripButton2.Enabled, ts.ToolStripButton1.Enabled, ts.ToolStripButton3.Enabled, ts.ToolStripButton4.Enabled})

                         ' ToolStripButton1 steps back, ToolStripButton4 jumps to the last page
                         ' and ToolStripButton2 jumps to the first.
                         ts.ToolStripButton1.PerformClick()
                         Assert.Equal("1 / 2", ts.ToolStripLabel1.Text)
                         Assert.Equal({"ABC123"}, Csoportok(ts))
                         ts.ToolStripButton4.PerformClick()
                         Assert.Equal("2 / 2", ts.ToolStripLabel1.Text)
                         ts.ToolStripButton2.PerformClick()
                         Assert.Equal("1 / 2", ts.ToolStripLabel1.Text)
                         Assert.Equal({"ABC123"}, Csoportok(ts))

                         ' Bezáráskor az ablak által olvasott alapértelmezett főablak jelenik meg, nem egy második.
                         ts.Close()
                         Assert.Equal({MyProject.Forms.Form1}, System.Windows.Forms.Application.OpenForms.OfType(Of CarMonitor.Form1)().Where(Function(f) f.Visible))
                     End Sub)
    End Sub

    <Fact>
    Public Sub Figyelmezteto_sorok_es_keves_adat()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Seged.Ir("szgk.xml", "<Carmonitor><szgk><frsz>ABC123</frsz></szgk></Carmonitor>")
                         ' The inspection is in 10 days, the oil change at 80000 + 15000 = 95000
                         ' is already passed, and the payment is monthly. With one car and one
                         ' filling, paging is disabled and the distance is 0.
                         Seged.Auto("ABC123", muszaki:=Date.Today.AddDays(10).ToShortDateString(), olajcsere:="80000", szij:="41000", fizetes:="havi")
                         Seged.Ir("ABC123/tankolas.xml", "<Carmonitor>" & Seged.Tankolas("2025. 01. 05.", 100500, 40, 24000) & "</Carmonitor>")
                         Seged.Fo().TovabbiToolStripMenuItem.PerformClick()
                         Dim ts = MyProject.Forms.Tovabbi_Statisztika
                         Dim sorok = Listasorok(ts)
                         ' A single car disables the paging buttons and the all-cars toggle, and
                         ' hides the status strip.
                         Assert.Equal({False, False, False, False}, {ts.ToolStripButton3.Enabled, ts.ToolStripButton4.Enabled, ts.ToolStripButton5.Enabled, ts.StatusStrip1.Visible})
                         Assert.Equal("1 / 1", ts.ToolStripLabel1.Text)
                         ' Skip(2) passes the car header row and the row after it to reach the
                         ' three maintenance rows. The overdue oil row has blank third and fourth
                         ' columns.
                         Assert.Equal({"ABC123 | Műszaki vizsga hamarosan lejár! | Következő vizsga | 10 nap múlva", "ABC123 | Azonnal cserélj olajat! |   |  ", "ABC123 | Vezérműszíj csere hamarosan! | Következő csere | 200 km múlva"}, sorok.Skip(2).Take(3))
                         ' The two warning rows are Gold and the overdue row is MistyRose.
                         Assert.Equal({Color.Gold, Color.MistyRose, Color.Gold}, ts.ListView1.Items.Cast(Of ListViewItem).Skip(2).Take(3).Select(Function(i) i.BackColor))
                         Assert.Contains("ABC123 | Tankolások száma | 1 db", sorok)
                         Assert.Contains("ABC123 | Megtett út | 0 km", sorok)
                         ' A single filling gives no distance, so the per-km cost and the
                         ' consumption show NINCS ADAT instead of a number.
                         Assert.Contains("ABC123 | KM költség | NINCS ADAT", sorok)
                         Assert.Contains("ABC123 | Átlagfogyasztás | NINCS ADAT", sorok)
                         ' For a monthly payment the next due date is the first of next month, and
                         ' DateSerial rolls December over into January.
                         Assert.Contains(sorok, Function(s) s.StartsWith("ABC123 | Befizetés esedékessége | " & DateSerial(Date.Today.Year, Date.Today.Month + 1, 1).ToShortDateString() & " | "))

                         File.Delete(Path.Combine(Seged.Mappa, "ABC123", "tankolas.xml"))
                         ' Seged.Fo disposes every window, so the statistics window is rebuilt and
                         ' reads the files without tankolas.xml.
                         Seged.Fo().TovabbiToolStripMenuItem.PerformClick()
                         sorok = Listasorok(MyProject.Forms.Tovabbi_Statisztika)
                         ' Without any fillings the list ends in a NINCS ADAT! row and has no
                         ' filling rows at all.
                         Assert.Equal("ABC123 | NINCS ADAT!", sorok.Last())
                         Assert.DoesNotContain(sorok, Function(s) s.Contains("Tankolások"))
                     End Sub)
    End Sub

    <Fact>
    Public Sub Osszes_gepkocsi_nezet_es_vissza()
        Seged.Futtat(Sub()
                         Dim ts = Megnyit()
                         ' ToolStripButton5 toggles between all cars grouped together and one car
                         ' per page, and its text changes to offer the way back.
                         ts.ToolStripButton5.PerformClick()
                         Dim sorok = Listasorok(ts)
                         Assert.Equal({"ABC123", "GAS456"}, Csoportok(ts))
                         Assert.Contains("ABC123 | Tankolások száma | 3 db", sorok)
                         Assert.Contains("GAS456 | Tankolások száma | Benzin: 2 db | Autógáz: 2 db", sorok)
                         Assert.Equal("Megtekintés egyenként", ts.ToolStripButton5.Text)
                         Assert.Equal("  Adatok betöltése kész!", ts.ToolStripStatusLabel1.Text)
                         ' Printing is enabled only in the single-car view.
                         Assert.False(ts.PrintToolStripButton.Enabled)

                         ts.ToolStripButton5.PerformClick()
                         Assert.Equal({"ABC123"}, Csoportok(ts))
                         ' Returning from the all-cars view starts again at the first car.
                         Assert.Equal("1 / 2", ts.ToolStripLabel1.Text)
                         Assert.True(ts.PrintToolStripButton.Enabled)
                     End Sub)
    End Sub

    <Fact>
    Public Sub A_nyomtatas_kepfajlt_ir()
        Seged.Futtat(Sub()
                         Dim ts = Megnyit()
                         ' The image is written to the user's Documents folder. It is deleted
                         ' first, so that the existence check shows a new write.
                         Dim kep As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Gyors áttekintés.png")
                         File.Delete(kep)
                         ts.PrintToolStripButton.PerformClick()
                         Assert.True(File.Exists(kep))
                         Using bmp As New Bitmap(kep)
                             ' The saved image has the same size as the window's client area.
                             Assert.Equal(ts.ClientSize, bmp.Size)
                         End Using
                         ' After printing, the list is expected at (0, 28) within the window.
                         Assert.Equal(New Point(0, 28), ts.ListView1.Location)
                         File.Delete(kep)
                     End Sub)
    End Sub
End Class
