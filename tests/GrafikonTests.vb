Imports CarMonitor.My

<Collection("Ui")>
Public Class GrafikonTests
    ''' <summary>
    ''' Maps each chart list entry to the DataGridView column that holds its values, and two entries
    ''' share "összeg". A list text that is missing here makes the lookup throw
    ''' KeyNotFoundException.
    ''' </summary>
    Private Shared ReadOnly Oszlop As New Dictionary(Of String, String) From {
        {"Üzemanyag ára", "literenkent"}, {"Tankolás mennyisége", "mennyiseg"}, {"Tankolás összege", "összeg"},
        {"KM óra szerint", "kmora"}, {"Összeg szerint", "összeg"}}

    Private Shared Function Pontok(ByVal g As CarMonitor.Grafikon) As String
        ' Serialises the first series as "label=value" pairs joined by ";". The Double is
        ' converted to text with the current culture, so its decimal separator matches the way the
        ' expected strings are built.
        Return String.Join(";", g.Chart1.Series(0).Points.Select(Function(p) p.AxisLabel & "=" & p.YValues(0)))
    End Function

    ''' <summary>Minden választás (választógomb és lista) a grafikont a főablak megfelelő táblázatának soraihoz köti.</summary>
    <Fact>
    Public Sub Minden_grafikon_a_kivalasztott_auto_sorait_rajzolja()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         For Each auto As Integer In {0, 1}
                             Dim fo = Seged.Fo()
                             fo.ComboBox1.SelectedIndex = auto
                             fo.GrafikonToolStripMenuItem.PerformClick()
                             Dim g = MyProject.Forms.Grafikon
                             Dim rajzolt As Integer = 0
                             ' Pairs each radio button with the main-form grid whose rows that
                             ' choice should chart.
                             For Each valasztas In {Tuple.Create(g.RadioButton1, fo.DataGridView1), Tuple.Create(g.RadioButton2, fo.DataGridView2), Tuple.Create(g.RadioButton3, fo.DataGridView3)}
                                 ' Adatok gives ABC123 a szerviz.xml but no gaz.xml, and GAS456
                                 ' the reverse, so each car has one disabled choice that is
                                 ' skipped here.
                                 If Not valasztas.Item1.Enabled Then Continue For
                                 valasztas.Item1.PerformClick()
                                 For i As Integer = 0 To g.ComboBox1.Items.Count - 1
                                     g.ComboBox1.SelectedIndex = i
                                     Dim oszlopnev As String = Oszlop(g.ComboBox1.Text)
                                     ' The expected points come straight from the grid, in row
                                     ' order: the datum cell is the label and the mapped column,
                                     ' converted with CDbl, is the value.
                                     Assert.Equal(String.Join(";", valasztas.Item2.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("datum").Value & "=" & CDbl(r.Cells(oszlopnev).Value))), Pontok(g))
                                     Assert.StartsWith(fo.ComboBox1.Text, g.Chart1.Titles(0).Text)
                                     rajzolt += 1
                                 Next
                             Next
                             ' Counts every (choice, list entry) pair that was checked: 5 for
                             ' ABC123 and 6 for GAS456. A choice that is wrongly disabled or a
                             ' list entry that is missing changes the total.
                             Assert.Equal({5, 6}(auto), rajzolt)
                         Next
                     End Sub)
    End Sub

    ''' <summary>
    ''' Szerviz és gaz.xml nélkül a két választás tiltott; a tizedesvesszős ár számként rajzolódik.
    ''' </summary>
    <Fact>
    Public Sub Hianyzo_adat_valasztasa_tiltott_a_tizedes_ar_is_rajzolodik()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Seged.Ir("szgk.xml", "<Carmonitor><szgk><frsz>XYZ789</frsz></szgk></Carmonitor>")
                         Seged.Auto("XYZ789")
                         ' One car with two fillings and no szerviz.xml or gaz.xml. Tankolas
                         ' stores the unit prices as 16500 / 40 = 412.5 and 18000 / 30 = 600.
                         Seged.Ir("XYZ789/tankolas.xml", "<Carmonitor>" & Seged.Tankolas("2025.01.05.", 1000, 40, 16500) & Seged.Tankolas("2025.02.05.", 1400, 30, 18000) & "</Carmonitor>")
                         Seged.Fo().GrafikonToolStripMenuItem.PerformClick()
                         Dim g = MyProject.Forms.Grafikon
                         Assert.True(g.RadioButton1.Checked)
                         Assert.False(g.RadioButton2.Enabled)
                         Assert.False(g.RadioButton3.Enabled)
                         Assert.Equal("Nem kettős üzemű!", g.RadioButton3.Text)
                         Assert.Equal("Üzemanyag ára", g.ComboBox1.Text)
                         ' "412,5" is 412.5 written with a comma decimal separator, so the price
                         ' has to be read as a number with its fraction kept.
                         Assert.Equal("2025.01.05.=412,5;2025.02.05.=600", Pontok(g))
                     End Sub)
    End Sub
End Class
