Imports System.IO
Imports System.Xml

''' <summary>
''' A főablak. A többi ablak ennek az alapértelmezett példányát olvassa: a kiválasztott gépkocsi
''' adatait, táblázatait, állapotjelzőit és statisztikáit.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each entry read here is also used as a folder name under the startup folder, where that
        ' vehicle's own XML files are read from.
        ListaBetoltese(ComboBox1, "szgk.xml", "Carmonitor/szgk/frsz")
        ListaBetoltese(ComboBox7, "soforlista.xml", "Carmonitor/sofor/nev")
        ListaBetoltese(ComboBox8, "soforlista.xml", "Carmonitor/sofor/nev")
        ListaBetoltese(ComboBox9, "soforlista.xml", "Carmonitor/sofor/nev")
        ListaBetoltese(ComboBox10, "kiindulas.xml", "Carmonitor/kiindulas/start")
        ListaBetoltese(ComboBox11, "uticel.xml", "Carmonitor/uticel/end")
        ' Button19 and Button21 are wired to the same route window as the menu item, so both are
        ' enabled only when utvonalak.xml exists.
        Button19.Enabled = File.Exists(Application.StartupPath & "\utvonalak.xml")
        Button21.Enabled = Button19.Enabled
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The list is cleared before loading, and every exception is swallowed, so a missing or
    ''' malformed file leaves the list empty instead of stopping the form. Entries keep document
    ''' order, and duplicates are kept.
    ''' </summary>
    Private Sub ListaBetoltese(ByVal doboz As ComboBox, ByVal fajl As String, ByVal utvonal As String)
        doboz.Items.Clear()
        Try
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(Application.StartupPath & "\" & fajl)
            For Each n As XmlNode In xmlDoc.SelectNodes(utvonal)
                doboz.Items.Add(n.InnerText)
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Gépkocsi választásakor az évlista a gépkocsi tankolásainak éveit kínálja, üres elemmel az
    ''' összes adathoz, és minden mező az új gépkocsi adatait mutatja.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The blank first entry means all years: Tablazat filters rows only when this list's text
        ' is not empty.
        ToolStripComboBox2.Items.Clear()
        ToolStripComboBox2.Items.Add("")
        ComboBox4.Items.Clear()
        ComboBox4.Text = ""
        ComboBox4.Enabled = True
        Try
            Dim xmldocsofor As New XmlDocument
            xmldocsofor.Load(Application.StartupPath & "\" & ComboBox1.Text & "\tankolas.xml")
            For Each node As XmlNode In xmldocsofor.SelectNodes("Carmonitor/tankolas/sofor")
                If ComboBox4.Items.IndexOf(node.InnerText) = -1 Then ComboBox4.Items.Add(node.InnerText)
            Next
            For Each node As XmlNode In xmldocsofor.SelectNodes("Carmonitor/tankolas/datum")
                ' CDate parses under the current culture. A date such as 2021-03-05 yields the
                ' year text "2021", which is added only once.
                Dim ev As String = CDate(node.InnerText).Year
                If ToolStripComboBox2.Items.IndexOf(ev) = -1 Then ToolStripComboBox2.Items.Add(ev)
            Next
        Catch
            ' Any failure here, such as a missing tankolas.xml or an unparseable date, disables
            ' the driver list, and entries added before the failure stay in both lists.
            ComboBox4.Enabled = False
        End Try
        Kijelzes()
        Atadas()
    End Sub

    Private Sub ToolStripComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox2.SelectedIndexChanged
        Kijelzes()
        Atadas()
    End Sub

    ''' <summary>
    ''' A többi ablak az alapértelmezett főablakot olvassa, ezért egy új főablak minden
    ''' kiválasztását átadja neki; a -1 miatt az a fájlokat azonos gépkocsinál is újra beolvassa.
    ''' </summary>
    Private Sub Atadas()
        ' Without this guard, setting the default form's selection would run its handlers, which
        ' call Atadas again on that same form.
        If Me Is My.Forms.Form1 Then Exit Sub
        ' Setting -1 runs the default form's handler once with no vehicle: its file load fails,
        ' ComboBox4 is disabled, and Kijelzes returns early. The next line then makes the real
        ' selection.
        My.Forms.Form1.ComboBox1.SelectedIndex = -1
        My.Forms.Form1.ComboBox1.SelectedIndex = ComboBox1.SelectedIndex
        ' The default form's year list was just rebuilt from the same vehicle's file, so the same
        ' index is expected to name the same year.
        My.Forms.Form1.ToolStripComboBox2.SelectedIndex = ToolStripComboBox2.SelectedIndex
    End Sub

    ''' <summary>
    ''' A táblázat első táblája; évválasztáskor csak az adott év sorai. Hiányzó fájlnál Nothing,
    ''' így a táblázat kiürül.
    ''' </summary>
    Private Function Tablazat(ByVal fajl As String) As DataView
        If Not File.Exists(Application.StartupPath & "\" & ComboBox1.Text & "\" & fajl) Then Return Nothing
        Dim ds As New DataSet
        ds.ReadXml(Application.StartupPath & "\" & ComboBox1.Text & "\" & fajl)
        If ToolStripComboBox2.Text <> "" Then
            ' Select() returns a copy of the rows, so deleting inside the loop is allowed, and the
            ' DataView then hides the deleted rows. The Integer year and the String text are
            ' compared as numbers. With "2022" chosen, a row dated 2021-05-10 is dropped.
            For Each sor As DataRow In ds.Tables(0).Select()
                If CDate(sor("datum")).Year <> ToolStripComboBox2.Text Then sor.Delete()
            Next
        End If
        Return New DataView(ds.Tables(0))
    End Function

    ''' <summary>
    ''' Sums one column over the rows the view shows, converting each cell with CDbl under the
    ''' current culture. For example, "12000" and "8500" give 20500, and a cell that is not a number
    ''' throws.
    ''' </summary>
    Private Function Osszeg(ByVal dv As DataView, ByVal oszlop As String) As Double
        Osszeg = 0
        If dv Is Nothing Then Return 0
        For Each sor As DataRowView In dv
            Osszeg += CDbl(sor(oszlop))
        Next
    End Function

    Private Function KmOra(ByVal dv As DataView) As List(Of Integer)
        KmOra = New List(Of Integer)
        If dv Is Nothing Then Return KmOra
        For Each sor As DataRowView In dv
            KmOra.Add(CInt(sor("kmora")))
        Next
    End Function

    ''' <summary>
    ''' Egy üzemanyag öt adata: tankolások száma, mennyiség, megtett táv, költség és
    ''' átlagfogyasztás (az első tankolás nélküli mennyiség száz kilométerre).
    ''' </summary>
    Private Sub Statisztika(ByVal dv As DataView, ByVal db As TextBox, ByVal liter As TextBox, ByVal tav As TextBox, ByVal koltseg As TextBox, ByVal atlag As TextBox)
        Dim km As List(Of Integer) = KmOra(dv)
        Dim mennyiseg As Double = Osszeg(dv, "mennyiseg")
        db.Text = km.Count & " db"
        liter.Text = mennyiseg & " liter"
        koltseg.Text = Math.Round(Osszeg(dv, "összeg"), 0) & " Ft"
        ' Fewer than two readings, or readings that are all equal, give no distance, so the
        ' divisor on the average line could be zero.
        If km.Count < 2 OrElse km.Max = km.Min Then
            tav.Text = "kevés adat"
            atlag.Text = "kevés adat"
        Else
            ' Distance is the highest reading minus the lowest, and the quantity of the first row
            ' the view shows is subtracted as fuel used before the first reading. For example,
            ' readings 10000, 10450 and 10900 with 40, 35 and 38 litres give 900 km and (113 - 40)
            ' / 900 * 100 = 8.11 l/100km.
            tav.Text = km.Max - km.Min & " km"
            atlag.Text = Math.Round((mennyiseg - CDbl(dv(0)("mennyiseg"))) / (km.Max - km.Min) * 100, 2) & " l/100km"
        End If
    End Sub

    ''' <summary>
    ''' Shows the remaining amount with its unit and colours the box: zero or less is MistyRose, up
    ''' to hatar is LightYellow, and above it is PaleGreen. With hatar 1000, 800 km left is yellow
    ''' and -50 km is rose.
    ''' </summary>
    Private Sub Allapot(ByVal doboz As TextBox, ByVal hatra As Integer, ByVal hatar As Integer, ByVal egyseg As String)
        doboz.Text = hatra & egyseg
        If hatra <= 0 Then
            doboz.BackColor = Color.MistyRose
        ElseIf hatra <= hatar Then
            doboz.BackColor = Color.LightYellow
        Else
            doboz.BackColor = Color.PaleGreen
        End If
    End Sub

    Private Sub Kijelzes()
        If ComboBox1.SelectedIndex = -1 Then Exit Sub
        Dim tankolas As DataView = Tablazat("tankolas.xml")
        Dim gaz As DataView = Tablazat("gaz.xml")
        Dim szerviz As DataView = Tablazat("szerviz.xml")
        DataGridView1.DataSource = tankolas
        DataGridView3.DataSource = gaz
        DataGridView2.DataSource = szerviz

        Statisztika(tankolas, TextBox12, TextBox19, TextBox20, TextBox21, TextBox22)
        ' The data sheet export reads these secondary-fuel boxes and TextBox35 from the default
        ' form and writes them beside the main data.
        Statisztika(gaz, TextBox32, TextBox37, TextBox36, TextBox33, TextBox34)
        TextBox23.Text = Math.Round(Osszeg(szerviz, "összeg"), 0) & " Ft"
        TextBox35.Text = Math.Round(Osszeg(tankolas, "összeg") + Osszeg(gaz, "összeg"), 0) & " Ft"

        ' The current odometer is the highest reading across all three tables, or 0 when they hold
        ' none. With a year chosen, only that year's rows count, so the countdowns below depend on
        ' the year filter.
        Dim km As New List(Of Integer)
        km.AddRange(KmOra(tankolas))
        km.AddRange(KmOra(gaz))
        km.AddRange(KmOra(szerviz))
        Dim aktualis As Integer = 0
        If km.Count > 0 Then aktualis = km.Max

        ' Nothing catches an error here, so a missing alapadatok.xml or a missing element throws
        ' out of the handler.
        Dim alapadat As XElement = XDocument.Load(Application.StartupPath & "\" & ComboBox1.Text & "\alapadatok.xml").Root
        TextBox46.Text = alapadat.Element("Rendszám").Value
        TextBox1.Text = alapadat.Element("Gyártó").Value
        TextBox2.Text = alapadat.Element("Típus").Value
        TextBox4.Text = alapadat.Element("Gyártva").Value
        ' The data sheet export compares this caption with "Tankolás > Autógáz" to decide whether
        ' to write the secondary fuel block.
        TabControl1.TabPages("Tankolás1").Text = "Tankolás > " & alapadat.Element("Hajtóanyag").Value

        ' The km left is Olajcsere plus OlajKM minus the current reading. For example, 95000 +
        ' 15000 - 109200 = 800, which is shown yellow because 800 is within 1000.
        Allapot(TextBox6, CInt(alapadat.Element("Olajcsere").Value) + CInt(alapadat.Element("OlajKM").Value) - aktualis, 1000, " km")
        ' Only this exact text skips the countdown. Any other value must be numeric, or CInt
        ' throws.
        If alapadat.Element("Vezérműszíj").Value = "Láncos hajtás" Then
            TextBox10.Text = "Láncos hajtás"
            TextBox9.Text = "---"
            TextBox9.BackColor = Color.PaleGreen
        Else
            TextBox10.Text = alapadat.Element("Vezérműszíj").Value & " km"
            Allapot(TextBox9, CInt(alapadat.Element("Vezérműszíj").Value) + CInt(alapadat.Element("VezérműszíjKM").Value) - aktualis, 1000, " km")
        End If
        ' Days until the Műszaki date: 20 days shows yellow under the 30-day limit, and a past
        ' date gives a negative count, shown rose.
        Allapot(TextBox7, (CDate(alapadat.Element("Műszaki").Value) - Date.Today).Days, 30, " nap")
    End Sub

    ''' <summary>
    ''' A főablak elrejtőzik, amíg a megnyitott ablak látszik; az ablak bezárásakor új főablak
    ''' nyílik.
    ''' </summary>
    Private Sub Megnyitas(ByVal ablak As Form)
        ' Az összesítő a kiválasztás utáni gépkocsikat listázza, ezért az elsőtől indul.
        If TypeOf ablak Is DataGrid Then My.Forms.Form1.ComboBox1.SelectedIndex = -1
        ' Hiding rather than closing matters, because closing Form1 raises FormClosed, which exits
        ' the whole application.
        Me.Hide()
        ablak.Show()
    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub

    Private Sub AdatlapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdatlapToolStripMenuItem.Click
        Megnyitas(Adatlap)
    End Sub

    Private Sub TankolasokToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TankolasokToolStripMenuItem.Click
        Megnyitas(Adatmodositasuzemanyag)
    End Sub

    Private Sub UtvonalakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtvonalakToolStripMenuItem.Click, Button19.Click, Button21.Click
        Megnyitas(Adatmodositasutv)
    End Sub

    Private Sub OsszesitoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OsszesitoToolStripMenuItem.Click
        Megnyitas(DataGrid)
    End Sub

    Private Sub TerkepToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerkepToolStripMenuItem.Click
        Megnyitas(GoogleMap)
    End Sub

    Private Sub GrafikonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrafikonToolStripMenuItem.Click
        Megnyitas(Grafikon)
    End Sub

    Private Sub GyorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GyorsToolStripMenuItem.Click
        Megnyitas(Gyors)
    End Sub

    Private Sub GyorshajtasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GyorshajtasToolStripMenuItem.Click
        Megnyitas(Gyorshajtas)
    End Sub

    Private Sub MentesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MentesToolStripMenuItem.Click
        Megnyitas(Sett_Backup)
    End Sub

    Private Sub SoforokToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoforokToolStripMenuItem.Click
        Megnyitas(Sett_Soforok)
    End Sub

    Private Sub UtvonalBeallitasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtvonalBeallitasToolStripMenuItem.Click
        Megnyitas(Sett_Utvonalak)
    End Sub

    Private Sub TovabbiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TovabbiToolStripMenuItem.Click
        Megnyitas(Tovabbi_Statisztika)
    End Sub

    Private Sub FrissitesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrissitesToolStripMenuItem.Click
        Megnyitas(Updater)
    End Sub
End Class
