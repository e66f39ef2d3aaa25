Imports CarMonitor.My

<Collection("Ui")>
Public Class GyorsTests
    ''' <summary>
    ''' The report path in the program folder. Seged.Adatok deletes this file, so each test starts
    ''' without one.
    ''' </summary>
    Private Shared ReadOnly Naplo As String = Path.Combine(Seged.Mappa, "Riasztas.log")

    ''' <summary>A Riasztas.log autónkénti táblázatai.</summary>
    Private Shared Function Tablak() As String()
        ' Splitting on "<table" and skipping the first piece drops the HTML before the first
        ' table, which leaves one element per car in szgk.xml order.
        Return File.ReadAllText(Naplo).Split({"<table"}, StringSplitOptions.None).Skip(1).ToArray()
    End Function

    <Fact>
    Public Sub A_gyorsattekintes_minden_autorol_tablat_ir()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Seged.Fo().GyorsToolStripMenuItem.PerformClick()
                         Assert.True(MyProject.Forms.Gyors.Visible)
                         ' After the scan, the quick-view window stays shown and the Adatgyujtes
                         ' window is not visible.
                         Assert.False(MyProject.Forms.Adatgyujtes.Visible)
                         Assert.EndsWith("</body></html>", File.ReadAllText(Naplo).Trim())
                         Dim t = Tablak()
                         Assert.Equal(2, t.Length)
                         ' Every default car pays yearly, so the next due date expected is 1
                         ' January of next year.
                         Dim ev As String = "Következő esedékessége: " & DateSerial(Date.Today.Year + 1, 1, 1).ToShortDateString()
                         For Each resz In {Tuple.Create(t(0), "ABC123"), Tuple.Create(t(1), "GAS456")}
                             Assert.Contains("<b>" & resz.Item2 & "</b>", resz.Item1)
                             ' With the Seged.Auto defaults the inspection is a year away and oil
                             ' is due at 100000 + 15000 = 115000 km, far beyond either car's
                             ' readings, so none of these lines is a warning.
                             For Each sor In {"Műszaki vizsga rendben!", "Olajcsere nem szükséges!", "Vezérműszíj cseréje nem szükséges!", "díjfizetés üteme - éves", ev, "Összege: 30000 Ft"}
                                 Assert.Contains(sor, resz.Item1)
                             Next
                         Next
                         Assert.DoesNotContain("Vezérműlánc", t(0))
                         ' Only GAS456, whose belt field is "Láncos hajtás", gets the chain line.
                         Assert.Contains("Hajtás - Vezérműlánc", t(1))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Az állapotsorok a főablak színeit követik (30 nap, 1000 km), a biztosítás esedékessége a
    ''' fizetés ütemét; a korábbi napló nem marad meg.
    ''' </summary>
    <Fact>
    Public Sub Allapotsorok_a_szinek_es_az_utem_szerint()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Seged.Ir("szgk.xml", "<Carmonitor><szgk><frsz>HAV111</frsz></szgk><szgk><frsz>NEG222</frsz></szgk><szgk><frsz>FEL333</frsz></szgk></Carmonitor>")
                         ' Every car is refuelled once at 100000 km. HAV111 has its inspection in
                         ' 20 days (under 30), its oil at 84000 + 15000 = 99000 already passed,
                         ' and its belt at 40500 + 60000 = 100500, which is 500 km away (under
                         ' 1000).
                         Seged.Auto("HAV111", muszaki:=Date.Today.AddDays(20).ToShortDateString(), olajcsere:="84000", szij:="40500", fizetes:="havi")
                         ' NEG222 mirrors HAV111: its inspection expired yesterday, its oil at
                         ' 85500 + 15000 = 100500 is 500 km away, and its belt at 39000 + 60000 =
                         ' 99000 is already passed.
                         Seged.Auto("NEG222", muszaki:=Date.Today.AddDays(-1).ToShortDateString(), olajcsere:="85500", szij:="39000", fizetes:="negyedéves")
                         ' FEL333 keeps the healthy defaults and changes only the payment rhythm.
                         Seged.Auto("FEL333", fizetes:="féléves")
                         For Each auto In {"HAV111", "NEG222", "FEL333"}
                             Seged.Ir(auto & "/tankolas.xml", "<Carmonitor>" & Seged.Tankolas("2025.01.05.", 100000, 40, 24000) & "</Carmonitor>")
                         Next
                         ' A stale report is written first, so the assertion below shows that the
                         ' file is replaced rather than appended to.
                         File.WriteAllText(Naplo, "régi napló")
                         Seged.Fo().GyorsToolStripMenuItem.PerformClick()
                         Assert.DoesNotContain("régi napló", File.ReadAllText(Naplo))
                         Dim t = Tablak()
                         Dim ma As Date = Date.Today
                         Assert.Contains("medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;Műszaki vizsga hamarosan lejár! (20 nap múlva)", t(0))
                         Assert.Contains("low.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;Azonnal cserélj olajat!", t(0))
                         Assert.Contains("Hamarosan vezérműszíj cserére van szükség! (500 km múlva)", t(0))
                         Assert.Contains("díjfizetés üteme - havi<br>", t(0))
                         ' DateSerial rolls month 13 into January of the next year, so in December
                         ' this expects 1 January.
                         Assert.Contains("Következő esedékessége: " & DateSerial(ma.Year, ma.Month + 1, 1).ToShortDateString(), t(0))
                         Assert.Contains("Műszaki vizsga lejárt!", t(1))
                         Assert.Contains("Hamarosan olajcserére van szükség! (500 km múlva)", t(1))
                         Assert.Contains("Azonnal cserélj verézműszíjat!", t(1))
                         Assert.Contains("díjfizetés üteme - negyedéves<br>", t(1))
                         ' The start of the next calendar quarter. In May, (4 \ 3) * 3 + 4 = 7
                         ' gives 1 July. In November, (10 \ 3) * 3 + 4 = 13 rolls over to 1
                         ' January.
                         Assert.Contains("Következő esedékessége: " & DateSerial(ma.Year, ((ma.Month - 1) \ 3) * 3 + 4, 1).ToShortDateString(), t(1))
                         Assert.Contains("Műszaki vizsga rendben!", t(2))
                         Assert.Contains("díjfizetés üteme - féléves<br>", t(2))
                         ' The start of the next half-year. March gives (2 \ 6) * 6 + 7 = 7, which
                         ' is 1 July. August gives (7 \ 6) * 6 + 7 = 13, which is 1 January of
                         ' next year.
                         Assert.Contains("Következő esedékessége: " & DateSerial(ma.Year, ((ma.Month - 1) \ 6) * 6 + 7, 1).ToShortDateString(), t(2))
                     End Sub)
    End Sub

    ''' <summary>Autó nélkül csak figyelmeztet; hiányzó alapadatoknál hibát jelez, és nem marad rejtve.</summary>
    <Fact>
    Public Sub Auto_nelkul_csak_figyelmeztet_hibas_adatnal_hibat_jelez()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         ' An empty car list, with no szgk elements.
                         Seged.Ir("szgk.xml", "<Carmonitor></Carmonitor>")
                         Dim fo = Seged.Fo()
                         Seged.Uzenetek.Clear()
                         fo.GyorsToolStripMenuItem.PerformClick()
                         ' Exactly one message is expected, and the assertions below require the
                         ' window to stay visible with no report file created.
                         Assert.Equal({"Előbb rögzíts legalább egy gépkocsit!"}, Seged.Uzenetek)
                         Assert.True(MyProject.Forms.Gyors.Visible)
                         Assert.False(File.Exists(Naplo))

                         Seged.Adatok()
                         ' Removing the GAS456 alapadatok.xml file makes the scan of that car
                         ' fail.
                         File.Delete(Path.Combine(Seged.Mappa, "GAS456", "alapadatok.xml"))
                         ' A fresh main form, so that the files are read again after the deletion.
                         fo = Seged.Fo()
                         Seged.Uzenetek.Clear()
                         fo.GyorsToolStripMenuItem.PerformClick()
                         Assert.Single(Seged.Uzenetek)
                         ' Only the start of the text is checked, because more text may follow the
                         ' fixed sentence.
                         Assert.StartsWith("Hiba történt a gépkocsik átvizsgálása során!", Seged.Uzenetek(0))
                         Assert.True(MyProject.Forms.Gyors.Visible)
                         Assert.False(MyProject.Forms.Adatgyujtes.Visible)
                     End Sub)
    End Sub
End Class
