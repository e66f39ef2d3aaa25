Imports CarMonitor.My

<Collection("Ui")>
Public Class AdatmodositasTests
    ''' <summary>
    ''' Utvonal builds the XML for one route record. The whole timestamp goes into both the rogzites
    ''' attribute and the rogzitve element, but datum gets only the first 13 characters, so ido must
    ''' be at least 13 characters long or Substring throws. The koltseg value is fixed at 5000.
    ''' </summary>
    Private Shared Function Utvonal(ByVal ido As String, ByVal auto As String, ByVal start As String, ByVal cel As String, ByVal sofor As String, ByVal km As Integer) As String
        Return "<utvonal rogzites=""" & ido & """><datum>" & ido.Substring(0, 13) & "</datum><gepkocsi>" & auto & "</gepkocsi><start>" & start & "</start><finish>" & cel & "</finish><sofor>" & sofor & "</sofor><megtettkm>" & km & "</megtettkm><koltseg>5000</koltseg><rogzitve>" & ido & "</rogzitve></utvonal>"
    End Function

    Private Shared Function Tankolasok() As List(Of XElement)
        ' Tankolasok reads the first car's refuel file from disk again on every call, so the
        ' assertions see what the form actually saved. XDocument.Load throws if the file is gone,
        ' so the tests call it only while at least one record remains.
        Return XDocument.Load(Path.Combine(Seged.Mappa, "ABC123", "tankolas.xml")).Root.Elements("tankolas").ToList()
    End Function

    <Fact>
    Public Sub Utvonal_torlese_az_utolsoval_a_fajlt_es_a_fo_ablak_gombjait_is_elveszi()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         ' The two routes are written oldest first, but the form lists them newest
                         ' first (the next assertions check this), so index 0 is the second route
                         ' written.
                         Seged.Ir("utvonalak.xml", "<Carmonitor>" & Utvonal("2025. 03. 01. 10:00:00", "ABC123", "Baja", "Szeged", "Kiss Béla", 110) & Utvonal("2025. 04. 01. 10:00:00", "GAS456", "Pécs", "Győr", "Nagy Anna", 250) & "</Carmonitor>")
                         Dim fo = Seged.Fo()
                         ' Precondition: the route file exists, so Button19 starts enabled. The
                         ' end of the test checks that it is disabled again.
                         Assert.True(fo.Button19.Enabled)
                         fo.UtvonalakToolStripMenuItem.PerformClick()
                         Dim utv = MyProject.Forms.Adatmodositasutv
                         ' ComboBox2 is filled with the rogzites keys in descending order, not in
                         ' file order.
                         Assert.Equal({"2025. 04. 01. 10:00:00", "2025. 03. 01. 10:00:00"}, utv.ComboBox2.Items.Cast(Of String)())
                         utv.ComboBox2.SelectedIndex = 0
                         Assert.True(Seged.Rajzol(utv.DataGridView4, utv.DataGridView4.GetCellDisplayRectangle(0, 0, False)))
                         Assert.True(Seged.Rajzol(utv.Button1, utv.Button1.ClientRectangle))
                         ' Selecting a key copies the matching record into six text boxes.
                         ' TextBox6 gets only the 13-character date part, and TextBox4 gets the km
                         ' as text.
                         Assert.Equal({"2025. 04. 01.", "GAS456", "Pécs", "Győr", "Nagy Anna", "250"}, {utv.TextBox6.Text, utv.TextBox5.Text, utv.TextBox1.Text, utv.TextBox2.Text, utv.TextBox3.Text, utv.TextBox4.Text})
                         ' The first delete removes only the selected record. The file keeps the
                         ' other route, and the grid drops to one row.
                         utv.Button1.PerformClick()
                         Assert.Equal({"Baja"}, XDocument.Load(Path.Combine(Seged.Mappa, "utvonalak.xml")).Root.Elements("utvonal").Select(Function(u) u.Element("start").Value))
                         Assert.Equal(1, utv.DataGridView4.Rows.Count)

                         ' After the first delete only the older key is left, so index 0 now
                         ' points to it. Deleting it empties the data.
                         utv.ComboBox2.SelectedIndex = 0
                         utv.Button1.PerformClick()
                         ' With no route left, the file is removed instead of being saved with an
                         ' empty root. Button1 and both main-window route buttons are then
                         ' disabled.
                         Assert.False(File.Exists(Path.Combine(Seged.Mappa, "utvonalak.xml")))
                         Assert.False(utv.Button1.Enabled)
                         Assert.False(fo.Button19.Enabled)
                         Assert.False(fo.Button21.Enabled)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Tankolas_modositasa_es_torlese()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         ' The second record is given an explicit driver and the first is not. The
                         ' expected keys below show that both records carry a 10:00:00 rogzites
                         ' time.
                         Seged.Ir("ABC123/tankolas.xml", "<Carmonitor>" & Seged.Tankolas("2025. 01. 05.", 100500, 40, 24000) & Seged.Tankolas("2025. 02. 05.", 101000, 35, 21000, "Nagy Anna") & "</Carmonitor>")
                         Dim fo = Seged.Fo()
                         fo.TankolasokToolStripMenuItem.PerformClick()
                         Dim ablak = MyProject.Forms.Adatmodositasuzemanyag
                         ' The refuel window opens with the first car already selected, so
                         ' ComboBox2 holds only that car's records, newest first.
                         Assert.Equal("ABC123", ablak.ComboBox1.Text)
                         Assert.Equal({"2025. 02. 05. 10:00:00", "2025. 01. 05. 10:00:00"}, ablak.ComboBox2.Items.Cast(Of String)())
                         Assert.True(Seged.Rajzol(ablak.DataGridView1, ablak.DataGridView1.GetCellDisplayRectangle(0, 0, False)))

                         ' Index 1 is the older record. The driver shown in TextBox4 comes from
                         ' the default that Seged.Tankolas uses when no driver argument is given.
                         ablak.ComboBox2.SelectedIndex = 1
                         Assert.Equal({"2025. 01. 05.", "MOL", "100500", "40", "24000", "Kiss Béla"}, {ablak.DateTimePicker1.Text, ablak.ComboBox3.Text, ablak.TextBox1.Text, ablak.TextBox2.Text, ablak.TextBox3.Text, ablak.TextBox4.Text})
                         ' The quantity is typed with a decimal comma. Worked example: 15000 /
                         ' 37.5 = 400, so the save must write 400 into literenkent and keep "37,5"
                         ' as typed.
                         ablak.TextBox2.Text = "37,5"
                         ablak.TextBox3.Text = "15000"
                         ablak.Button2.PerformClick()
                         ' Single fails if the save added a record instead of replacing the
                         ' selected one.
                         Dim modositott = Tankolasok().Single(Function(t) t.Element("datum").Value = "2025. 01. 05.")
                         Assert.Equal({"37,5", "15000", "400", "Kiss Béla"}, {"mennyiseg", "összeg", "literenkent", "sofor"}.Select(Function(n) modositott.Element(n).Value))
                         ' A save restamps the record: the rogzites attribute and the rogzitve
                         ' element get the same new time, which differs from the old one. The
                         ' record's key therefore changes on every modification.
                         Assert.Equal(modositott.Attribute("rogzites").Value, modositott.Element("rogzitve").Value)
                         Assert.NotEqual("2025. 01. 05. 10:00:00", modositott.Element("rogzitve").Value)

                         ' Selecting by key instead of by index, because the restamp above may
                         ' have reordered the list.
                         ablak.ComboBox2.SelectedItem = "2025. 02. 05. 10:00:00"
                         ablak.Button1.PerformClick()
                         ' Delete removes only the selected record, and the other one stays in the
                         ' file.
                         Assert.Equal({"2025. 01. 05."}, Tankolasok().Select(Function(t) t.Element("datum").Value))
                         ' The second driver appeared only in the deleted record, so the main
                         ' window's driver list now holds just one name. The list is rebuilt from
                         ' the remaining refuel data.
                         Assert.Equal({"Kiss Béla"}, fo.ComboBox4.Items.Cast(Of String)())
                     End Sub)
    End Sub

    <Fact>
    Public Sub Tankolas_sofor_nelkuli_formaban_hibas_adattal_majd_utolsokent_torolve()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         ' The record has no sofor element. This puts the form into its driverless
                         ' mode, where TextBox4 is disabled and a save must not add a sofor
                         ' element.
                         Seged.Ir("ABC123/tankolas.xml", "<Carmonitor><tankolas rogzites=""2024. 05. 01. 9:00:00""><datum>2024. 05. 01.</datum><toltoallomas>OMV</toltoallomas><kmora>99000</kmora><mennyiseg>30</mennyiseg><összeg>15000</összeg><literenkent>500</literenkent><rogzitve>2024. 05. 01. 9:00:00</rogzitve></tankolas></Carmonitor>")
                         ' A snapshot of the file text, used to prove that a rejected save leaves
                         ' the file byte-for-byte unchanged.
                         Dim eredeti As String = File.ReadAllText(Path.Combine(Seged.Mappa, "ABC123", "tankolas.xml"))
                         Seged.Fo().TankolasokToolStripMenuItem.PerformClick()
                         Dim ablak = MyProject.Forms.Adatmodositasuzemanyag
                         ablak.ComboBox2.SelectedIndex = 0
                         Assert.False(ablak.TextBox4.Enabled)
                         Assert.Equal("30", ablak.TextBox2.Text)

                         ' The km value is not a number and the quantity is empty. Both boxes must
                         ' turn MistyRose, the still-valid TextBox3 must not, exactly one message
                         ' appears, and nothing is written.
                         ablak.TextBox1.Text = "sok"
                         ablak.TextBox2.Text = ""
                         ' The messages are cleared so that only this save's message is compared.
                         Seged.Uzenetek.Clear()
                         ablak.Button2.PerformClick()
                         Assert.Equal({"Hiányos vagy helytelen adatok!"}, Seged.Uzenetek)
                         Assert.Equal({True, True, False}, {ablak.TextBox1, ablak.TextBox2, ablak.TextBox3}.Select(Function(t) t.BackColor = Color.MistyRose))
                         Assert.Equal(eredeti, File.ReadAllText(Path.Combine(Seged.Mappa, "ABC123", "tankolas.xml")))

                         ' Worked example: 10000 / 30 = 333.33…, which is stored with one decimal
                         ' and a decimal comma as "333,3".
                         ablak.TextBox1.Text = "99000"
                         ablak.TextBox2.Text = "30"
                         ablak.TextBox3.Text = "10000"
                         ablak.Button2.PerformClick()
                         Dim tankolas = Tankolasok().Single()
                         ' The element names must match exactly and in order. This confirms that
                         ' the driverless layout survives a save.
                         Assert.Equal({"datum", "toltoallomas", "kmora", "mennyiseg", "összeg", "literenkent", "rogzitve"}, tankolas.Elements().Select(Function(e) e.Name.LocalName))
                         Assert.Equal("333,3", tankolas.Element("literenkent").Value)
                         Assert.Equal(tankolas.Attribute("rogzites").Value, tankolas.Element("rogzitve").Value)
                         Assert.NotEqual("2024. 05. 01. 9:00:00", tankolas.Element("rogzitve").Value)

                         ' The save changed the key, but as the only item it is still at index 0.
                         ablak.ComboBox2.SelectedIndex = 0
                         ablak.Button1.PerformClick()
                         Assert.False(File.Exists(Path.Combine(Seged.Mappa, "ABC123", "tankolas.xml")))
                         ' When the last refuel is deleted, the file is removed and both Button1
                         ' and Button2 are disabled. Or combines them, so the assertion needs both
                         ' to be False.
                         Assert.False(ablak.Button1.Enabled Or ablak.Button2.Enabled)
                     End Sub)
    End Sub

    ''' <summary>
    ''' A listában szereplő rögzítési időhöz (rogzites) nem talált bejegyzés (más rogzitve) sem
    ''' kiválasztáskor, sem módosításkor nem okoz hibát, és a fájl nem változik.
    ''' </summary>
    <Fact>
    Public Sub Nem_egyezo_rogzitesi_ido_kivalasztasa_nem_okoz_hibat()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         ' Replace changes only the rogzitve element to one second later. The
                         ' rogzites attribute keeps the time that the combo list is built from.
                         Seged.Ir("utvonalak.xml", "<Carmonitor>" & Utvonal("2025. 03. 01. 10:00:00", "ABC123", "Baja", "Szeged", "Kiss Béla", 110).Replace("<rogzitve>2025. 03. 01. 10:00:00", "<rogzitve>2025. 03. 01. 10:00:01") & "</Carmonitor>")
                         Dim tankolas As String = Path.Combine(Seged.Mappa, "ABC123", "tankolas.xml")
                         Seged.Ir("ABC123/tankolas.xml", "<Carmonitor>" & Seged.Tankolas("2025. 01. 05.", 100500, 40, 24000).Replace("<rogzitve>2025. 01. 05. 10:00:00", "<rogzitve>2025. 01. 05. 10:00:01") & "</Carmonitor>")
                         Dim eredeti As String = File.ReadAllText(tankolas)
                         Seged.Fo().UtvonalakToolStripMenuItem.PerformClick()
                         Dim utv = MyProject.Forms.Adatmodositasutv
                         utv.ComboBox2.SelectedIndex = 0
                         ' When the lookup misses, the route form must leave its fields empty
                         ' instead of throwing.
                         Assert.Equal("", utv.TextBox1.Text)

                         Seged.Fo().TankolasokToolStripMenuItem.PerformClick()
                         Dim ablak = MyProject.Forms.Adatmodositasuzemanyag
                         ablak.ComboBox2.SelectedIndex = 0
                         ablak.TextBox1.Text = "100600"
                         ablak.TextBox2.Text = "40"
                         ablak.TextBox3.Text = "24000"
                         ablak.Button2.PerformClick()
                         ' The save uses otherwise valid values, so the file stays unchanged only
                         ' because no record matches the selected key.
                         Assert.Equal(eredeti, File.ReadAllText(tankolas))
                     End Sub)
    End Sub

    <Fact>
    Public Sub Adatok_nelkul_mindket_ablak_szol()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         File.Delete(Path.Combine(Seged.Mappa, "ABC123", "tankolas.xml"))
                         Seged.Uzenetek.Clear()
                         Seged.Fo().UtvonalakToolStripMenuItem.PerformClick()
                         Seged.Fo().TankolasokToolStripMenuItem.PerformClick()
                         Assert.Equal({"Nincsenek adatok!", "Nincsenek módosítandó adatok!"}, Seged.Uzenetek)
                     End Sub)
    End Sub
End Class
