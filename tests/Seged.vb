Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports CarMonitor.My

''' <summary>
''' A tesztek közös eszközei. A program alapértelmezett ablakpéldányai szálanként élnek, ezért
''' minden teszt ugyanazon a felületszálon fut; ennek időzítője válaszol a modális üzenetekre és
''' fájlválasztókra, hogy egyik se maradjon várakozva.
''' </summary>
Public NotInheritable Class Seged
    ''' <summary>
    ''' A hidden control created on the UI thread by Indit, through whose Invoke Futtat marshals
    ''' every test body. It is Nothing until the first Futtat call.
    ''' </summary>
    Private Shared vezerlo As Control
    ''' <summary>A bezárt üzenetablakok szövegei, sorrendben.</summary>
    Public Shared ReadOnly Uzenetek As New List(Of String)
    ''' <summary>A következő fájlválasztónak megadott név; Nothing esetén a választó megszakad.</summary>
    Public Shared Fajlnev As String
    ''' <summary>
    ''' The folder of the entry assembly. All data files are written here, and Adatok wipes its
    ''' subfolders.
    ''' </summary>
    Public Shared ReadOnly Mappa As String = Path.GetDirectoryName(Assembly.GetEntryAssembly().Location)
    ''' <summary>
    ''' The folder three levels above Mappa, from which Kiszolgalo builds the stub server's path.
    ''' </summary>
    Public Shared ReadOnly Tarolo As String = Path.GetFullPath(Path.Combine(Mappa, "..", "..", ".."))

    Private Shared Sub Indit()
        ' Lets Indit wait until vezerlo exists before Futtat calls Invoke on it.
        Dim kesz As New ManualResetEvent(False)
        Dim szal As New Thread(Sub()
                                   vezerlo = New Control()
                                   ' Creates the handle, so that Invoke has a window to post to
                                   ' from another thread.
                                   vezerlo.CreateControl()
                                   ' A Forms timer ticks through this thread's message loop,
                                   ' including the loops that modal message boxes and file dialogs
                                   ' run. This lets Valaszol close those windows while a test body
                                   ' is blocked inside them.
                                   Dim ido As New System.Windows.Forms.Timer With {.Interval = 200}
                                   AddHandler ido.Tick, AddressOf Valaszol
                                   ido.Start()
                                   kesz.Set()
                                   ' Runs a message loop with no main form. It does not return on
                                   ' its own, which is why the thread is a background thread.
                                   System.Windows.Forms.Application.Run()
                               End Sub)
        ' Windows Forms dialogs need a single-threaded apartment.
        szal.SetApartmentState(ApartmentState.STA)
        szal.IsBackground = True
        szal.Start()
        kesz.WaitOne()
        ' A folyamat végén megszakadó felületszál bezárná a nyitva maradt ablakokat, és azok új főablakot nyitnának.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Futtat(AddressOf Eldob)
    End Sub

    ''' <summary>Minden ablakot eldob, bezárási események nélkül.</summary>
    Private Shared Sub Eldob()
        ' ToList takes a snapshot, because disposing a form removes it from OpenForms during
        ' enumeration.
        For Each ablak As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
            If ablak IsNot vezerlo Then ablak.Dispose()
        Next
    End Sub

    Private Shared Sub Valaszol(ByVal sender As Object, ByVal e As EventArgs)
        For Each ablak As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
            ' Modal windows are recognised by the names of the platform's private form types, and
            ' the message text is read from a private field, so this code depends on those
            ' internal names.
            If ablak.GetType().Name = "MessageBoxForm" Then
                Uzenetek.Add(ablak.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(ablak))
                ablak.Close()
            ElseIf ablak.GetType().Name = "DialogForm" Then
                ' Fajlnev is one-shot. A dialog with no name pending is cancelled, and a given
                ' name is cleared before accepting, so the next dialog is cancelled unless a test
                ' sets Fajlnev again.
                If Fajlnev Is Nothing Then
                    ablak.CancelButton.PerformClick()
                Else
                    ' The first editable drop-down combo box found in a depth-first walk is taken
                    ' as the file-name box. First throws if the dialog has no such box.
                    Dim nev As ComboBox = Vezerlok(ablak).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)
                    nev.Text = Fajlnev
                    Fajlnev = Nothing
                    ablak.AcceptButton.PerformClick()
                End If
            End If
        Next
    End Sub

    Private Shared Function Vezerlok(ByVal szulo As Control) As IEnumerable(Of Control)
        ' Walks depth-first, listing each control before all of its descendants.
        Return szulo.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Vezerlok(c)))
    End Function

    ''' <summary>A munkát a felületszálon futtatja, és az ott keletkezett hibát továbbadja.</summary>
    Public Shared Sub Futtat(ByVal munka As Action)
        ' An exception is captured on the UI thread and rethrown here with its original stack
        ' trace, so an assertion failure inside munka fails the calling test.
        Dim hiba As ExceptionDispatchInfo = Nothing
        ' The UI thread starts lazily on the first call, and later calls reuse the same thread and
        ' control.
        If vezerlo Is Nothing Then Indit()
        vezerlo.Invoke(Sub()
                           Try
                               munka()
                           Catch ex As Exception
                               hiba = ExceptionDispatchInfo.Capture(ex)
                           End Try
                       End Sub)
        If hiba IsNot Nothing Then hiba.Throw()
    End Sub

    ''' <summary>Adatfájlt ír a program mappájába (relatív név, "/" elválasztóval).</summary>
    Public Shared Sub Ir(ByVal nev As String, ByVal xml As String)
        Dim hely As String = Path.Combine(Mappa, nev)
        ' Creates the per-car folder when the name contains one, as in "ABC123/tankolas.xml".
        Directory.CreateDirectory(Path.GetDirectoryName(hely))
        ' An XML declaration and an LF are prepended. WriteAllText writes UTF-8, which is the
        ' encoding the declaration states.
        File.WriteAllText(hely, "<?xml version=""1.0"" encoding=""utf-8""?>" & vbLf & xml)
    End Sub

    Public Shared Function Tankolas(ByVal datum As String, ByVal km As Integer, ByVal liter As Double, ByVal osszeg As Double, Optional ByVal sofor As String = "Kiss Béla") As String
        Dim ido As String = datum & " 10:00:00"
        ' Numbers are concatenated using the current culture, and the unit price is rounded to two
        ' places: for example, 24000 / 40 = 600 and 16500 / 40 = 412.5.
        Return "<tankolas rogzites=""" & ido & """><datum>" & datum & "</datum><toltoallomas>MOL</toltoallomas><kmora>" & km & "</kmora><mennyiseg>" & liter & "</mennyiseg><összeg>" & osszeg & "</összeg><literenkent>" & Math.Round(osszeg / liter, 2) & "</literenkent><sofor>" & sofor & "</sofor><rogzitve>" & ido & "</rogzitve></tankolas>"
    End Function

    ''' <summary>
    ''' Egy gépkocsi alapadatai; a meg nem adott értékek egy rendben lévő, benzines autóé.
    ''' </summary>
    Public Shared Sub Auto(ByVal rendszam As String, Optional ByVal hajtoanyag As String = "Benzin", Optional ByVal muszaki As String = Nothing,
                           Optional ByVal olajcsere As String = "100000", Optional ByVal szij As String = "90000", Optional ByVal fizetes As String = "éves")
        ' A date one year ahead keeps the inspection well within its validity.
        If muszaki Is Nothing Then muszaki = Date.Today.AddYears(1).ToShortDateString()
        Ir(rendszam & "/alapadatok.xml", "<Carmonitor Rendszám=""" & rendszam & """><Rendszám>" & rendszam & "</Rendszám><Gyártó>Opel</Gyártó><Típus>Astra</Típus><Szín>kék</Szín><Gyártva>2015</Gyártva><Tulaj>Kiss Béla</Tulaj><Alvázsz>W0L1</Alvázsz><Motorsz>Z16</Motorsz><Hajtóanyag>" & hajtoanyag & "</Hajtóanyag><Műszaki>" & muszaki & "</Műszaki><Vizsgahelye>Baja</Vizsgahelye><Olajcsere>" & olajcsere & "</Olajcsere><OlajKM>15000</OlajKM><Olajtipusa>5W30</Olajtipusa><Vezérműszíj>" & szij & "</Vezérműszíj><VezérműszíjKM>60000</VezérműszíjKM><Gumitípus>Michelin</Gumitípus><Gumiméret1>205</Gumiméret1><Gumiméret2>55</Gumiméret2><Gumiméret3>R16</Gumiméret3><Kötbizt>Allianz</Kötbizt><KötbiztBónusz>B10</KötbiztBónusz><KötbiztFizetés>" & fizetes & "</KötbiztFizetés><KötbiztÖsszeg>30000</KötbiztÖsszeg></Carmonitor>")
    End Sub

    ''' <summary>
    ''' A szokásos adatkészlet: ABC123 benzines autó három tankolással (2025, 2025, 2026) és egy
    ''' szervizzel, GAS456 autógázos, láncos hajtású autó gaz.xml-lel. Minden korábbi adat törlődik.
    ''' </summary>
    Public Shared Sub Adatok()
        ' Recursively deletes every subfolder of Mappa, including all per-car data.
        For Each mappa As String In Directory.GetDirectories(Seged.Mappa)
            Directory.Delete(mappa, True)
        Next
        ' File.Delete does not throw for a missing file, so this list can name files that may not
        ' exist.
        For Each fajl As String In {"szgk.xml", "utvonalak.xml", "soforlista.xml", "kiindulas.xml", "uticel.xml", "benzinkutak.xml", "Riasztas.log"}
            File.Delete(Path.Combine(Mappa, fajl))
        Next
        Ir("szgk.xml", "<Carmonitor><szgk><frsz>ABC123</frsz></szgk><szgk><frsz>GAS456</frsz></szgk></Carmonitor>")
        Auto("ABC123")
        ' The readings run from 100500 to 101500, giving the 1000 km the statistics test expects,
        ' and every filling costs 600 per litre.
        Ir("ABC123/tankolas.xml", "<Carmonitor>" & Tankolas("2025. 01. 05.", 100500, 40, 24000) & Tankolas("2025. 02. 05.", 101000, 35, 21000, "Nagy Anna") & Tankolas("2026. 01. 05.", 101500, 45, 27000) & "</Carmonitor>")
        Ir("ABC123/szerviz.xml", "<Carmonitor><szerviz><datum>2025. 03. 01.</datum><kmora>100800</kmora><összeg>15000</összeg><leiras>olajcsere</leiras></szerviz></Carmonitor>")
        ' "Láncos hajtás" in the belt field is what the report and statistics tests expect to
        ' appear as a chain drive.
        Auto("GAS456", "Autógáz", szij:="Láncos hajtás")
        Ir("GAS456/tankolas.xml", "<Carmonitor>" & Tankolas("2025. 01. 05.", 50000, 40, 24000) & Tankolas("2025. 02. 05.", 50600, 30, 18000) & "</Carmonitor>")
        ' Gas fillings use the same element format as tankolas.xml, but in a separate file.
        Ir("GAS456/gaz.xml", "<Carmonitor>" & Tankolas("2025. 01. 10.", 50100, 50, 15000) & Tankolas("2025. 01. 20.", 50500, 40, 12000) & "</Carmonitor>")
    End Sub

    ''' <summary>
    ''' Igaz, ha a vezérlő a terület belsejébe (kerete nélkül) szöveget rajzol, vagyis ott egynél
    ''' több szín látszik.
    ''' </summary>
    Public Shared Function Rajzol(ByVal elem As Control, ByVal terulet As Rectangle) As Boolean
        Using kep As New Bitmap(elem.Width, elem.Height)
            elem.DrawToBitmap(kep, New Rectangle(Point.Empty, elem.Size))
            ' Shrinking by 3 pixels on each side leaves out the control's border: for example, a
            ' 100 by 20 rectangle at (0,0) becomes 94 by 14 at (3,3). More than one distinct
            ' colour inside means something was drawn.
            terulet.Inflate(-3, -3)
            Dim szinek As New HashSet(Of Color)
            For x As Integer = terulet.Left To terulet.Right - 1
                For y As Integer = terulet.Top To terulet.Bottom - 1
                    szinek.Add(kep.GetPixel(x, y))
                Next
            Next
            Return szinek.Count > 1
        End Using
    End Function

    ''' <summary>Új, megjelenített alapértelmezett főablak, amely a fájlokat frissen olvassa be.</summary>
    Public Shared Function Fo() As CarMonitor.Form1
        ' Disposing every window first and clearing the default instance makes the next access to
        ' MyProject.Forms.Form1 build a new form, which loads the data files as they are now.
        Eldob()
        MyProject.Forms.Form1 = Nothing
        MyProject.Forms.Form1.Show()
        Return MyProject.Forms.Form1
    End Function
End Class
