Imports CarMonitor.My

<Collection("Ui")>
Public Class Form1Tests
    <Fact>
    Public Sub Gepkocsi_valasztasa_kitolti_az_adatokat_tablazatokat_es_statisztikat()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim fo = Seged.Fo()
                         ' Cars are listed in file order, and loading selects the first one and
                         ' fills every dependent control.
                         Assert.Equal({"ABC123", "GAS456"}, fo.ComboBox1.Items.Cast(Of String)())
                         Assert.Equal("ABC123", fo.TextBox46.Text)
                         Assert.Equal("Opel", fo.TextBox1.Text)
                         ' The tab text follows the selected car's second fuel type.
                         Assert.Equal("Tankolás > Benzin", fo.TabControl1.TabPages("Tankolás1").Text)
                         Assert.Equal(3, fo.DataGridView1.Rows.Count)
                         Assert.Equal(1, fo.DataGridView2.Rows.Count)
                         ' The main window writes amounts without a thousands separator, unlike
                         ' the summary grid. TextBox35 is the total cost.
                         Assert.Equal({"3 db", "120 liter", "1000 km", "72000 Ft", "8 l/100km", "15000 Ft", "72000 Ft"},
                                      {fo.TextBox12.Text, fo.TextBox19.Text, fo.TextBox20.Text, fo.TextBox21.Text, fo.TextBox22.Text, fo.TextBox23.Text, fo.TextBox35.Text})
                         Assert.Equal({"Kiss Béla", "Nagy Anna"}, fo.ComboBox4.Items.Cast(Of String)())

                         ' For the gas car, TextBox35 adds both fuels: 42000 + 27000 = 69000.
                         fo.ComboBox1.SelectedIndex = 1
                         Assert.Equal("Tankolás > Autógáz", fo.TabControl1.TabPages("Tankolás1").Text)
                         Assert.Equal(2, fo.DataGridView3.Rows.Count)
                         Assert.Equal({"2 db", "90 liter", "400 km", "27000 Ft"}, {fo.TextBox32.Text, fo.TextBox37.Text, fo.TextBox36.Text, fo.TextBox33.Text})
                         Assert.Equal("69000 Ft", fo.TextBox35.Text)
                         Assert.Equal(0, fo.DataGridView2.Rows.Count)

                         ' Switching back must clear the gas grid and reset its count to "0 db",
                         ' so no values from the previous car remain.
                         fo.ComboBox1.SelectedIndex = 0
                         Assert.Equal(0, fo.DataGridView3.Rows.Count)
                         Assert.Equal("0 db", fo.TextBox32.Text)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Evvalasztas_az_ev_adataira_szukit()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim fo = Seged.Fo()
                         ' The year list starts with an empty entry, followed by each year present
                         ' in ascending order.
                         Assert.Equal({"", "2025", "2026"}, fo.ToolStripComboBox2.Items.Cast(Of String)())
                         fo.ToolStripComboBox2.SelectedItem = "2025"
                         Assert.Equal(2, fo.DataGridView1.Rows.Count)
                         Assert.Equal({"2 db", "500 km", "45000 Ft", "15000 Ft"}, {fo.TextBox12.Text, fo.TextBox20.Text, fo.TextBox21.Text, fo.TextBox23.Text})
                         fo.ToolStripComboBox2.SelectedItem = "2026"
                         Assert.Equal(0, fo.DataGridView2.Rows.Count)
                         ' With only one refuel in the year, distance and consumption show "kevés
                         ' adat" instead of a number.
                         Assert.Equal({"1 db", "kevés adat", "kevés adat"}, {fo.TextBox12.Text, fo.TextBox20.Text, fo.TextBox22.Text})
                         ' Selecting the empty entry removes the year filter, so all three records
                         ' count again.
                         fo.ToolStripComboBox2.SelectedItem = ""
                         Assert.Equal("3 db", fo.TextBox12.Text)
                     End Sub)
    End Sub

    ''' <summary>A legnagyobb km-óra állás 101500; a határ 1000 km és 30 nap.</summary>
    <Fact>
    Public Sub Allapotjelzok_szine_a_hatarok_ket_oldalan()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim fo = Seged.Fo()
                         ' eset rewrites the car's data through Seged.Auto. It then switches to
                         ' the other car and back, so that the window reads the changed data.
                         Dim eset = Sub(olaj As Integer, szij As String, napok As Integer)
                                        Seged.Auto("ABC123", olajcsere:=olaj, szij:=szij, muszaki:=Date.Today.AddDays(napok).ToShortDateString())
                                        fo.ComboBox1.SelectedIndex = 1
                                        fo.ComboBox1.SelectedIndex = 0
                                    End Sub
                         ' With the maximum reading at 101500, olajcsere 87501 and szij 42501 each
                         ' leave 1001 km, and 31 days remain. All three are just past the limits,
                         ' so all are green.
                         eset(87501, "42501", 31)
                         Assert.Equal({"1001 km", "1001 km", "31 nap"}, {fo.TextBox6.Text, fo.TextBox9.Text, fo.TextBox7.Text})
                         Assert.Equal({Color.PaleGreen, Color.PaleGreen, Color.PaleGreen}, {fo.TextBox6.BackColor, fo.TextBox9.BackColor, fo.TextBox7.BackColor})
                         Assert.Equal("42501 km", fo.TextBox10.Text)
                         ' Exactly at the limits (1000 km and 30 days) the boxes turn yellow, so
                         ' the limit itself already counts as a warning.
                         eset(87500, "42500", 30)
                         Assert.Equal({"1000 km", "1000 km", "30 nap"}, {fo.TextBox6.Text, fo.TextBox9.Text, fo.TextBox7.Text})
                         Assert.Equal({Color.LightYellow, Color.LightYellow, Color.LightYellow}, {fo.TextBox6.BackColor, fo.TextBox9.BackColor, fo.TextBox7.BackColor})
                         ' An overdue oil change (−500 km) and an expired date (−1 day) turn red.
                         ' A non-numeric szij shows "---" and stays green, while its text is
                         ' copied into TextBox10 without a unit.
                         eset(86000, "Láncos hajtás", -1)
                         Assert.Equal({"-500 km", "---", "-1 nap", "Láncos hajtás"}, {fo.TextBox6.Text, fo.TextBox9.Text, fo.TextBox7.Text, fo.TextBox10.Text})
                         Assert.Equal({Color.MistyRose, Color.PaleGreen, Color.MistyRose}, {fo.TextBox6.BackColor, fo.TextBox9.BackColor, fo.TextBox7.BackColor})
                     End Sub)
    End Sub

    <Fact>
    Public Sub Indulaskor_a_listak_es_az_utvonalgombok_a_fajlokat_kovetik()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim fo = Seged.Fo()
                         ' With only Seged.Adatok, neither the driver, place nor route files
                         ' exist, so both route buttons start disabled.
                         Assert.False(fo.Button19.Enabled Or fo.Button21.Enabled)
                         Seged.Ir("soforlista.xml", "<Carmonitor><sofor><nev>Kiss Béla</nev></sofor><sofor><nev>Nagy Anna</nev></sofor></Carmonitor>")
                         Seged.Ir("kiindulas.xml", "<Carmonitor><kiindulas><start>Baja</start></kiindulas></Carmonitor>")
                         Seged.Ir("uticel.xml", "<Carmonitor><uticel><end>Szeged</end></uticel></Carmonitor>")
                         Seged.Ir("utvonalak.xml", "<Carmonitor></Carmonitor>")
                         ' A new main window is fetched because the lists and buttons are read
                         ' from the files when the window loads.
                         fo = Seged.Fo()
                         For Each lista In {fo.ComboBox7, fo.ComboBox8, fo.ComboBox9}
                             Assert.Equal({"Kiss Béla", "Nagy Anna"}, lista.Items.Cast(Of String)())
                         Next
                         Assert.Equal("Baja", fo.ComboBox10.Items(0))
                         Assert.Equal("Szeged", fo.ComboBox11.Items(0))
                         Assert.True(fo.Button19.Enabled And fo.Button21.Enabled)
                     End Sub)
    End Sub

    <Fact>
    Public Sub A_menu_minden_ablakot_megnyit_es_a_foablak_elrejtozik()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim fo As CarMonitor.Form1
                         ' This array runs parallel to ablakok: menu item i must open a window of
                         ' type i.
                         Dim menupontok As String() = {"AdatlapToolStripMenuItem", "TankolasokToolStripMenuItem", "UtvonalakToolStripMenuItem",
                             "OsszesitoToolStripMenuItem", "TerkepToolStripMenuItem", "GrafikonToolStripMenuItem", "GyorsToolStripMenuItem",
                             "GyorshajtasToolStripMenuItem", "MentesToolStripMenuItem", "SoforokToolStripMenuItem", "UtvonalBeallitasToolStripMenuItem",
                             "TovabbiToolStripMenuItem"}
                         Dim ablakok As Type() = {GetType(CarMonitor.Adatlap), GetType(CarMonitor.Adatmodositasuzemanyag), GetType(CarMonitor.Adatmodositasutv),
                             GetType(CarMonitor.DataGrid), GetType(CarMonitor.GoogleMap), GetType(CarMonitor.Grafikon), GetType(CarMonitor.Gyors),
                             GetType(CarMonitor.Gyorshajtas), GetType(CarMonitor.Sett_Backup), GetType(CarMonitor.Sett_Soforok), GetType(CarMonitor.Sett_Utvonalak),
                             GetType(CarMonitor.Tovabbi_Statisztika)}
                         For i As Integer = 0 To menupontok.Length - 1
                             ' A fresh main window is taken on each pass, because the previous one
                             ' was hidden by its own click.
                             fo = Seged.Fo()
                             ' The items are looked up by name as non-public instance properties.
                             ' A renamed item makes GetProperty return Nothing, and the test fails
                             ' on the null reference.
                             CType(GetType(CarMonitor.Form1).GetProperty(menupontok(i), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(fo), ToolStripMenuItem).PerformClick()
                             Assert.False(fo.Visible, menupontok(i))
                             ' The opened window is found by exact type among the open forms, and
                             ' it must be visible.
                             Assert.Contains(System.Windows.Forms.Application.OpenForms.Cast(Of Form), Function(f) f.GetType() Is ablakok(i) AndAlso f.Visible)
                         Next
                     End Sub)
    End Sub

    <Fact>
    Public Sub Uj_foablak_a_kivalasztast_atadja_az_alapertelmezettnek()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         ' The default main window is loaded before the refuel file changes, so
                         ' the count below shows that Adatlap reads the file when it opens.
                         Seged.Fo()
                         Seged.Ir("ABC123/tankolas.xml", "<Carmonitor>" & Seged.Tankolas("2025. 01. 05.", 100500, 40, 24000) & "</Carmonitor>")
                         ' This instance is created with New instead of the default one, so the
                         ' test checks that menu actions still pass its selection on to the
                         ' default-instance forms. It is disposed at the end.
                         Dim uj As New CarMonitor.Form1
                         uj.Show()
                         uj.AdatlapToolStripMenuItem.PerformClick()
                         Assert.Equal("1 db", MyProject.Forms.Adatlap.TextBox24.Text)
                         ' After the second car is selected on the new window, the chart title
                         ' must start with that car's plate.
                         uj.ComboBox1.SelectedIndex = 1
                         uj.GrafikonToolStripMenuItem.PerformClick()
                         Assert.StartsWith("GAS456", MyProject.Forms.Grafikon.Chart1.Titles(0).Text)
                         uj.Dispose()
                     End Sub)
    End Sub
End Class
