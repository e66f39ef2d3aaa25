Imports CarMonitor.My

<Collection("Ui")>
Public Class DataGridTests
    ''' <summary>Az összesítő sorai "felirat|érték" alakban (a számok ezres elválasztója sima szóköz).</summary>
    Private Shared Function Sorok() As String()
        ' Sorok concatenates the cells with "|". VB's & turns an empty cell into "", so a blank
        ' separator row between cars reads as just "|". Character 160 is the non-breaking space
        ' that the grid puts in thousands separators.
        Return MyProject.Forms.DataGrid.DataGridView2.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value & "|" & r.Cells(1).Value).Replace(ChrW(160), " ")).ToArray()
    End Function

    <Fact>
    Public Sub Az_osszesito_minden_autot_listazza_egy_es_ketuzemanyagos_sorokkal()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim fo = Seged.Fo()
                         fo.OsszesitoToolStripMenuItem.PerformClick()
                         ' Worked example for the first car: 72000 Ft over 1000 km gives "72,00"
                         ' Ft per km, and 120 liters over 1000 km gives 12 l/100 km. For the
                         ' dual-fuel car, the count, quantity, total and price rows are split by
                         ' fuel, but km cost and consumption are combined: (42000 + 27000) / 600 =
                         ' 115,00, and (70 + 90) / 600 × 100 ≈ 26,67.
                         Assert.Equal({"ABC123|Opel Astra", "Megtett út|1000 km", "Tankolások száma|3 db", "Tankolások mennyisége|120 liter",
                                       "Tankolások összege|72 000 Ft", "KM költség|72,00 Ft", "Üzemanyagár Min.|600 Ft", "Üzemanyagár Max.|600 Ft",
                                       "Átlagfogyasztás|12 l/100 km", "|",
                                       "GAS456|Opel Astra", "Megtett út|600 km", "Tankolások száma (Benzin)|2 db", "Tankolások száma (Autógáz)|2 db",
                                       "Tankolások mennyisége (Benzin)|70 liter", "Tankolások mennyisége (Autógáz)|90 liter",
                                       "Tankolások összege (Benzin)|42 000 Ft", "Tankolások összege (Autógáz)|27 000 Ft", "KM költség|115,00 Ft",
                                       "Üzemanyagár Min. (Benzin)|600 Ft", "Üzemanyagár Min. (Autógáz)|300 Ft",
                                       "Üzemanyagár Max. (Benzin)|600 Ft", "Üzemanyagár Max. (Autógáz)|300 Ft", "Átlagfogyasztás|26,67 l/100 km", "|"}, Sorok())
                         Dim racs = MyProject.Forms.DataGrid.DataGridView2
                         Assert.True(Seged.Rajzol(racs, racs.GetCellDisplayRectangle(0, 0, False)))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Két üzemanyagnál a táv a legkisebb km-től a legnagyobbig tart; a kettős üzemű autó után
    ''' jövő autó csak a saját tankolásait mutatja, tankolás nélkül csak a nevét.
    ''' </summary>
    <Fact>
    Public Sub Minden_auto_csak_a_sajat_tankolasait_osszesiti()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         ' Only the cars listed in szgk are summarized, so this list limits the
                         ' grid to the three cars set up below, in this order.
                         Seged.Ir("szgk.xml", "<Carmonitor><szgk><frsz>DUO111</frsz></szgk><szgk><frsz>XYZ789</frsz></szgk><szgk><frsz>NUL000</frsz></szgk></Carmonitor>")
                         Seged.Auto("DUO111", "Autógáz")
                         Seged.Ir("DUO111/tankolas.xml", "<Carmonitor>" & Seged.Tankolas("2025.01.05.", 1000, 40, 24000) & Seged.Tankolas("2025.02.05.", 1400, 40, 24000) & "</Carmonitor>")
                         ' Worked example: petrol readings run from 1000 to 1400 and gas readings
                         ' from 900 to 1600, so the distance is 1600 − 900 = 700 km.
                         Seged.Ir("DUO111/gaz.xml", "<Carmonitor>" & Seged.Tankolas("2025.01.02.", 900, 50, 15000) & Seged.Tankolas("2025.02.20.", 1600, 50, 15000) & "</Carmonitor>")
                         Seged.Auto("XYZ789")
                         ' Worked example for this car: 400 km, 70 liters and 45000 Ft give 112,50
                         ' Ft per km and 17,5 l/100 km. The unit prices are 24000/40 = 600 and
                         ' 21000/30 = 700, and none of the previous car's gas data may be added
                         ' in.
                         Seged.Ir("XYZ789/tankolas.xml", "<Carmonitor>" & Seged.Tankolas("2025.01.05.", 1000, 40, 24000) & Seged.Tankolas("2025.02.05.", 1400, 30, 21000) & "</Carmonitor>")
                         ' A car with no refuel file gets only its name row and the "|" separator.
                         Seged.Auto("NUL000")
                         Seged.Fo().OsszesitoToolStripMenuItem.PerformClick()
                         Dim osszes = Sorok()
                         ' Row 1 is the distance row of the first listed car, the dual-fuel one.
                         Assert.Equal("Megtett út|700 km", osszes(1))
                         Assert.Equal({"XYZ789|Opel Astra", "Megtett út|400 km", "Tankolások száma|2 db", "Tankolások mennyisége|70 liter",
                                       "Tankolások összege|45 000 Ft", "KM költség|112,50 Ft", "Üzemanyagár Min.|600 Ft", "Üzemanyagár Max.|700 Ft",
                                       "Átlagfogyasztás|17,5 l/100 km", "|", "NUL000|Opel Astra", "|"}, osszes.Skip(Array.IndexOf(osszes, "XYZ789|Opel Astra")))
                     End Sub)
    End Sub
End Class
