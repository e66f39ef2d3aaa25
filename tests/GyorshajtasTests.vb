Imports CarMonitor.My

<Collection("Ui")>
Public Class GyorshajtasTests
    ''' <summary>
    ''' Resets the data and opens the window from a fresh main form, so no earlier test's input
    ''' carries over.
    ''' </summary>
    Private Shared Function Ablak() As CarMonitor.Gyorshajtas
        Seged.Adatok()
        Seged.Fo().GyorshajtasToolStripMenuItem.PerformClick()
        Return MyProject.Forms.Gyorshajtas
    End Function

    ''' <summary>
    ''' Sets the tolerance box, the limit and the measured speed, then clicks Button1. A Nothing
    ''' limit leaves no item selected.
    ''' </summary>
    Private Shared Sub Szamol(ByVal gy As CarMonitor.Gyorshajtas, ByVal hatar As String, ByVal sebesseg As String, ByVal hibaturessel As Boolean)
        gy.CheckBox1.Checked = hibaturessel
        gy.ComboBox1.SelectedItem = hatar
        gy.TextBox1.Text = sebesseg
        gy.Button1.PerformClick()
    End Sub

    <Fact>
    Public Sub A_birsag_a_sebessegsavtol_es_a_hibaturestol_fugg()
        Seged.Futtat(Sub()
                         Dim gy = Ablak()
                         ' határ, mért sebesség, hibatűrés, túllépés, bírság
                         Dim esetek = {
                             ({"50", "66", False, "16", "30000"}), ({"50", "75", False, "25", "30000"}), ({"50", "76", False, "26", "45000"}),
                             ({"50", "125", False, "75", "200000"}), ({"50", "126", False, "76", "300000"}),
                             ({"50", "68", True, "18", "30000"}), ({"50", "78", True, "28", "45000"}), ({"50", "128", True, "78", "300000"}),
                             ({"90", "106", False, "16", "30000"}), ({"90", "121", False, "31", "45000"}), ({"90", "195", False, "105", "200000"}), ({"90", "196", False, "106", "300000"}),
                             ({"90", "108", True, "18", "30000"}), ({"90", "123", True, "33", "45000"}), ({"90", "198", True, "108", "300000"}),
                             ({"130", "151", False, "21", "30000"}), ({"130", "166", False, "36", "45000"}), ({"130", "241", False, "111", "300000"}),
                             ({"130", "153", True, "23", "30000"}), ({"130", "242", True, "112", "200000"}), ({"130", "243", True, "113", "300000"})}
                         ' Each case holds the limit, the measured speed, the tolerance flag, the
                         ' expected excess and the expected fine. In every case the excess is the
                         ' measured speed minus the limit, while tolerance shifts each band
                         ' boundary up by 2 km/h. For example, at a limit of 130 the top fine
                         ' starts at 241 without tolerance but only at 243 with it, while 242
                         ' still gives 200000.
                         For Each eset In esetek
                             Seged.Uzenetek.Clear()
                             Szamol(gy, eset(0), eset(1), eset(2))
                             ' Both text boxes are compared in one array, so a failure shows the
                             ' excess and the fine together.
                             Assert.Equal({eset(3), eset(4)}, {gy.TextBox2.Text, gy.TextBox3.Text})
                             ' A computed fine must not be accompanied by any message box.
                             Assert.Empty(Seged.Uzenetek)
                         Next
                     End Sub)
    End Sub

    <Fact>
    Public Sub Birsag_nelkul_uzenet_jon_es_a_mezok_torlodnek()
        Seged.Futtat(Sub()
                         Dim gy = Ablak()
                         ' határ, mért sebesség, hibatűrés, üzenet eleje
                         Dim esetek = {
                             ({"50", "50", False, "Nincs szabályszegés!"}), ({"50", "65", False, "Lehetséges szankciók:"}),
                             ({"50", "52", True, "Nincs szabályszegés!"}), ({"50", "67", True, "Lehetséges szankciók:"}),
                             ({"90", "105", False, "Lehetséges szankciók:"}), ({"90", "107", True, "Lehetséges szankciók:"}),
                             ({"130", "130", False, "Nincs szabályszegés!"}), ({"130", "150", False, "Lehetséges szankciók:"}), ({"130", "152", True, "Lehetséges szankciók:"}),
                             ({"50", "gyors", False, "Hiányos vagy helytelen adatok!"}), ({Nothing, "70", False, "Hiányos vagy helytelen adatok!"})}
                         ' Cases at the limit, below the first fine band, and with invalid input.
                         ' For example, 65 at a limit of 50 is over the limit but under the 66
                         ' where fines start, so "Lehetséges szankciók:" is expected; with
                         ' tolerance, 52 is still no violation and 67 is the sanctions case.
                         For Each eset In esetek
                             Seged.Uzenetek.Clear()
                             Szamol(gy, eset(0), eset(1), eset(2))
                             Assert.Equal(1, Seged.Uzenetek.Count)
                             Assert.StartsWith(eset(3), Seged.Uzenetek(0))
                             ' After any of these messages, the limit selection and all three text
                             ' boxes are reset.
                             Assert.Equal({Nothing, "", "", ""}, {gy.ComboBox1.SelectedItem, gy.TextBox1.Text, gy.TextBox2.Text, gy.TextBox3.Text})
                         Next
                     End Sub)
    End Sub

    <Fact>
    Public Sub A_hivatkozas_a_birsagtablat_mutatja()
        Seged.Futtat(Sub()
                         Dim gy = Ablak()
                         ' LinkLabel has no public way to raise LinkClicked, so the protected
                         ' OnLinkClicked is called through reflection with the first link.
                         GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(gy.LinkLabel1, {New LinkLabelLinkClickedEventArgs(gy.LinkLabel1.Links(0))})
                         ' Single fails if the table window did not open or opened more than once.
                         Dim tabla = System.Windows.Forms.Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = "Gyorshajtás - alkalmazott jogszabály")
                         Dim szoveg = CType(tabla.Controls(0), RichTextBox).Text
                         ' Carriage returns are stripped from both sides, so that only differences
                         ' in the text itself, not in line-ending style, fail the test.
                         Assert.Equal(Global.CarMonitor.My.Resources.Resources.speed_tv.Replace(vbCr, ""), szoveg.Replace(vbCr, ""))
                     End Sub)
    End Sub
End Class
