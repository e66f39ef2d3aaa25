Imports CarMonitor.My

<Collection("Ui")>
Public Class BeallitasTests
    ''' <summary>
    ''' Elemek copies a combo's items into an array for comparison. Cast throws if any item is not a
    ''' String.
    ''' </summary>
    Private Shared Function Elemek(ByVal doboz As ComboBox) As String()
        Return doboz.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub Sofor_felvetele_es_torlese_a_fo_ablak_listaiban_is()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim fo = Seged.Fo()
                         fo.SoforokToolStripMenuItem.PerformClick()
                         Dim ablak = MyProject.Forms.Sett_Soforok
                         ' The second name contains "&", so reading it back through XDocument
                         ' checks that it was escaped on write and unescaped to the same text.
                         ablak.TextBox3.Text = "Kovács Pál"
                         ablak.Button7.PerformClick()
                         ablak.TextBox3.Text = "Szabó & Társa"
                         ablak.Button7.PerformClick()
                         Dim nevek = {"Kovács Pál", "Szabó & Társa"}
                         Assert.Equal(nevek, XDocument.Load(Path.Combine(Seged.Mappa, "soforlista.xml")).Root.Elements("sofor").Select(Function(s) s.Element("nev").Value))
                         ' After each add, the settings combo and the three main-window driver
                         ' combos must hold the same list, without reopening the main window.
                         For Each doboz In {ablak.ComboBox3, fo.ComboBox7, fo.ComboBox8, fo.ComboBox9}
                             Assert.Equal(nevek, Elemek(doboz))
                         Next

                         ' The first name is removed. The confirmation message is built as the
                         ' name followed by " eltávolítva!".
                         ablak.ComboBox3.SelectedIndex = 0
                         Seged.Uzenetek.Clear()
                         ablak.Button8.PerformClick()
                         Assert.Equal({"Kovács Pál eltávolítva!"}, Seged.Uzenetek)
                         For Each doboz In {ablak.ComboBox3, fo.ComboBox7, fo.ComboBox8, fo.ComboBox9}
                             Assert.Equal({"Szabó & Társa"}, Elemek(doboz))
                         Next
                     End Sub)
    End Sub

    <Fact>
    Public Sub Kiindulas_es_uticel_felvetele_es_torlese_a_fo_ablak_listaiban_is()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim fo = Seged.Fo()
                         fo.UtvonalBeallitasToolStripMenuItem.PerformClick()
                         Dim ablak = MyProject.Forms.Sett_Utvonalak
                         ' TextBox5 with Button12 adds starting points, and TextBox6 with Button14
                         ' adds destinations.
                         For Each hely In {"Baja Fő utca 1", "Pécs"}
                             ablak.TextBox5.Text = hely
                             ablak.Button12.PerformClick()
                         Next
                         ' A semicolon in a destination is shown as " - " in the main list, for
                         ' example "A;B" becomes "A - B". The removal message uses the converted
                         ' form too.
                         For Each hely In {"Szolnok Kossuth utca 1;Debrecen Petőfi utca 2", "Győr"}
                             ablak.TextBox6.Text = hely
                             ablak.Button14.PerformClick()
                         Next
                         Assert.Equal({"Baja Fő utca 1", "Pécs"}, Elemek(fo.ComboBox10))
                         Assert.Equal({"Szolnok Kossuth utca 1 - Debrecen Petőfi utca 2", "Győr"}, Elemek(fo.ComboBox11))

                         ' Button11 removes the selected starting point and Button13 the selected
                         ' destination. Each removal must show up in the settings combo, the main
                         ' combo and the file.
                         ablak.ComboBox5.SelectedIndex = 0
                         ablak.ComboBox6.SelectedIndex = 0
                         Seged.Uzenetek.Clear()
                         ablak.Button11.PerformClick()
                         ablak.Button13.PerformClick()
                         Assert.Equal({"Baja Fő utca 1 eltávolítva!", "Szolnok Kossuth utca 1 - Debrecen Petőfi utca 2 eltávolítva!"}, Seged.Uzenetek)
                         Assert.Equal({"Pécs"}, Elemek(ablak.ComboBox5))
                         Assert.Equal({"Pécs"}, Elemek(fo.ComboBox10))
                         Assert.Equal({"Győr"}, Elemek(ablak.ComboBox6))
                         Assert.Equal({"Győr"}, Elemek(fo.ComboBox11))
                         ' Starting points are stored under start elements and destinations under
                         ' end elements.
                         Assert.Equal({"Pécs"}, XDocument.Load(Path.Combine(Seged.Mappa, "kiindulas.xml")).Root.Elements("kiindulas").Select(Function(k) k.Element("start").Value))
                         Assert.Equal({"Győr"}, XDocument.Load(Path.Combine(Seged.Mappa, "uticel.xml")).Root.Elements("uticel").Select(Function(u) u.Element("end").Value))
                     End Sub)
    End Sub

    <Fact>
    Public Sub Ures_mezot_egyik_ablak_sem_vesz_fel()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Seged.Uzenetek.Clear()
                         Seged.Fo().SoforokToolStripMenuItem.PerformClick()
                         MyProject.Forms.Sett_Soforok.Button7.PerformClick()
                         Assert.Equal(Color.MistyRose, MyProject.Forms.Sett_Soforok.TextBox3.BackColor)
                         Seged.Fo().UtvonalBeallitasToolStripMenuItem.PerformClick()
                         Dim ablak = MyProject.Forms.Sett_Utvonalak
                         ablak.Button12.PerformClick()
                         ablak.Button14.PerformClick()
                         Assert.Equal({Color.MistyRose, Color.MistyRose}, {ablak.TextBox5.BackColor, ablak.TextBox6.BackColor})
                         Assert.Equal(3, Seged.Uzenetek.Count)
                         Assert.False({"soforlista.xml", "kiindulas.xml", "uticel.xml"}.Any(Function(f) File.Exists(Path.Combine(Seged.Mappa, f))))
                     End Sub)
    End Sub
End Class
