' Builds Google Maps web addresses from the form's address and route fields, shows them in the
' embedded browser and puts geocoded text in the status bar. Button1_Click handles a single place
' and Button2_Click a start plus one or more destinations. Both add the same checkbox flags to the
' address and then call getGoogleMapsGeocode, which makes a blocking HTTP GET and reads the XML
' reply. On load the browser panel and status bar are hidden, and either button shows them. The
' load handler also reads an INI value to decide whether the multi-destination tooltips are set,
' and closing the window opens a new Form1.
Imports System.Text
Imports System.Runtime.InteropServices
Public Class GoogleMap

    ' INI fájlból olvasás
    Private Declare Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileString" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' The 500-character buffer caps the result, so longer values come back cut short. A missing
    ''' file, section or key returns the empty default.
    ''' </summary>
    Public Shared Function ReadINI(ByVal File As String, ByVal Section As String, ByVal Key As String) As String
        Dim sINI As New System.Text.StringBuilder(500)
        GetPrivateProfileString(Section, Key, "", sINI, sINI.Capacity, File)
        Return sINI.ToString()
    End Function

    ' INI fájlba írás
    Private Declare Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileString" (ByVal _
  lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Boolean

    ''' <summary>
    ''' The arguments pass straight to the API in its own order: section, key, value, file.
    ''' </summary>
    Public Shared Sub WriteINI(ByVal File As String, ByVal Section As String, ByVal Key As String, ByVal Value As String)
        WritePrivateProfileString(Section, Key, Value, File)
    End Sub

    ''' <summary>
    ''' Returns "formatted - lat, lng" for the first result, so "X" with 1.5 and 2.5 gives "X - 1.5,
    ''' 2.5". It returns "" when the reply status is anything other than OK.
    ''' </summary>
    Public Function getGoogleMapsGeocode(ByVal sAddr As String) As String

        Dim objXMLD As MSXML2.DOMDocument60
        Dim objNodeL_FormattedAddress As MSXML2.IXMLDOMNode
        Dim objNodeL_Latitude As MSXML2.IXMLDOMNode
        Dim objNodeL_Longitude As MSXML2.IXMLDOMNode
        Dim objNodeL_Status As MSXML2.IXMLDOMNode

        Dim objGMXHR As MSXML2.XMLHTTP60 = New MSXML2.XMLHTTP60Class
        Dim sMapUrl As String

        ' Presetting the return value to "" means the early Exit Function below returns an empty
        ' string rather than Nothing.
        getGoogleMapsGeocode = ""
        sMapUrl = "http://maps.googleapis.com/maps/api/geocode/xml?sensor=false&address="

        ' The address is URL-encoded: spaces become '+', and '&', '#' and '+' are escaped.
        sMapUrl = sMapUrl & System.Net.WebUtility.UrlEncode(sAddr)

        'HTTP GET a Google-tol
        objGMXHR.open("GET", sMapUrl, False)
        ' Because open was called with False, send blocks the calling UI thread until the whole
        ' reply has arrived, so responseText is complete when read next.
        objGMXHR.send()

        'DOM objektum előállítása
        objXMLD = New MSXML2.DOMDocument60Class
        objXMLD.loadXML(objGMXHR.responseText)

        ' When the reply has no status element, the node is Nothing and reading .text raises an
        ' exception, which the callers' Try blocks turn into a message box.
        objNodeL_Status = objXMLD.selectSingleNode("//status")
        If Not objNodeL_Status.text = "OK" Then
            Exit Function
        End If

        'Formázott cím kiolvasása
        objNodeL_FormattedAddress = objXMLD.selectSingleNode("/GeocodeResponse/result/formatted_address")

        'Zsír, a koordináták is!
        objNodeL_Latitude = objXMLD.selectSingleNode("/GeocodeResponse/result/geometry/location/lat")
        ' With several result elements, each absolute path picks the first match, so the address
        ' and coordinates come from the same result.
        objNodeL_Longitude = objXMLD.selectSingleNode("/GeocodeResponse/result/geometry/location/lng")

        getGoogleMapsGeocode = objNodeL_FormattedAddress.text & " - " & objNodeL_Latitude.text & ", " & objNodeL_Longitude.text
    End Function

#Region "start"
    ''' <summary>
    ''' Shows the single-place map, then writes geocoded text into the status bar.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' In VB string comparison Nothing equals "", so the warning appears only when all four
        ' fields are empty; one filled field is enough to continue.
        If txtMegye.Text = Nothing And txtVaros.Text = Nothing And txtUtca.Text = Nothing And txtIrSzam.Text = Nothing Then
            MsgBox("Hiányos adatok!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        ' The panel was hidden and disabled on load, so it must be enabled and shown here before
        ' the browser is visible.
        SplitContainer1.Panel2.Enabled = True
        SplitContainer1.Panel2.Show()
        StatusStrip1.Show()
        Me.WindowState = FormWindowState.Maximized

        Try
            Dim utca As String = String.Empty
            Dim varos As String = String.Empty
            Dim megye As String = String.Empty
            Dim irszam As String = String.Empty
            Dim sb As New StringBuilder
            sb.Append("http://maps.google.hu/maps?q=")
            ' Each filled part is URL-encoded and gets ",+" after it, in street, city, county,
            ' postcode order, so "Fő utca" and "Baja" give q=F%C5%91+utca,+Baja,+ before the option
            ' flags.
            If txtUtca.Text <> String.Empty Then
                utca = System.Net.WebUtility.UrlEncode(txtUtca.Text)
                sb.Append(utca & ",+")
            End If
            If txtVaros.Text <> String.Empty Then
                varos = System.Net.WebUtility.UrlEncode(txtVaros.Text)
                sb.Append(varos & ",+")
            End If
            If txtMegye.Text <> String.Empty Then
                megye = System.Net.WebUtility.UrlEncode(txtMegye.Text)
                sb.Append(megye & ",+")
            End If
            If txtIrSzam.Text <> String.Empty Then
                irszam = System.Net.WebUtility.UrlEncode(txtIrSzam.Text)
                sb.Append(irszam & ",+")
            End If

            ' CheckBox2 and CheckBox3 together set one dirflg: h, t or ht. Exactly one of the
            ' three conditions matches when either box is checked, and none when both are clear.
            If CheckBox1.Checked Then
                sb.Append("&layer=t") '' közlekedési élõkép
            End If
            If CheckBox2.Checked And CheckBox3.Checked = False Then
                sb.Append("&dirflg=h") '' Autópályák elkerülése
            End If
            If CheckBox2.Checked = False And CheckBox3.Checked Then
                sb.Append("&dirflg=t") '' a pénz nem számít, csak az idõ (Úthasználati díj elkerülése)
            End If
            If CheckBox2.Checked And CheckBox3.Checked Then
                sb.Append("&dirflg=ht") ''Mindkettõ elkerülése
            End If
            If CheckBox4.Checked Then
                sb.Append("&lci=com.panoramio.all") '' Fotók
            End If
            If CheckBox5.Checked Then
                sb.Append("&t=p") '' Domborzat
            End If

            ' The map is requested before the geocoding calls, so the browser starts loading while
            ' those calls block.
            WebBrowser1.Navigate(sb.ToString)

            ' The four fields are joined with no separator, so "Fő utca" and "Baja" become "Fő
            ' utcaBaja". The label text set here is replaced further down by the second lookup.
            Dim adressz1 As String = getGoogleMapsGeocode(txtUtca.Text & txtVaros.Text & txtMegye.Text & txtIrSzam.Text)
            ToolStripStatusLabel1.Text = adressz1.Replace("+", " ")

            ' This second query orders the fields county, city, street, postcode. It swaps
            ' lowercase Hungarian accented letters for plain ones, so "Győr" becomes "Gyor", while
            ' uppercase accented letters stay. Its '+' joins become %2B once getGoogleMapsGeocode
            ' encodes the string.
            Dim sb3 As New StringBuilder
            Dim A, B, C, D As String
            If txtMegye.Text <> String.Empty Then
                A = txtMegye.Text.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ó", "o").Replace("ö", "o").Replace("ő", "o").Replace("ú", "u").Replace("ü", "u").Replace("ű", "u")
                sb3.Append(A & "+")
            End If
            If txtVaros.Text <> String.Empty Then
                B = txtVaros.Text.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ó", "o").Replace("ö", "o").Replace("ő", "o").Replace("ú", "u").Replace("ü", "u").Replace("ű", "u")
                sb3.Append(B & "+")
            End If
            If txtUtca.Text <> String.Empty Then
                C = txtUtca.Text.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ó", "o").Replace("ö", "o").Replace("ő", "o").Replace("ú", "u").Replace("ü", "u").Replace("ű", "u")
                sb3.Append(C & "+")
            End If
            If txtIrSzam.Text <> String.Empty Then
                D = txtIrSzam.Text.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ó", "o").Replace("ö", "o").Replace("ő", "o").Replace("ú", "u").Replace("ü", "u").Replace("ű", "u")
                sb3.Append(D)
            End If

            ' An empty result clears the label.
            ToolStripStatusLabel1.Text = getGoogleMapsGeocode(sb3.ToString)

        Catch ex As Exception
            ' The message box shows any exception from navigation, the HTTP request or XML
            ' reading, not just a failed lookup.
            MessageBox.Show(ex.Message, "nem található!")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the route map from txtHonnan to the destinations in txtHova, then geocodes the start
    ''' and the destination text.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Unlike Button1, both fields must be filled here.
        If txtHonnan.Text = Nothing Or txtHova.Text = Nothing Then
            MsgBox("Hiányos adatok!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Me.SplitContainer1.Panel2.Enabled = True
        Me.SplitContainer1.Panel2.Show()
        Me.StatusStrip1.Show()
        ' The size is set before maximizing, so 800x600 is the size the window returns to when
        ' restored.
        Me.Size = New System.Drawing.Size(800, 600)
        Me.WindowState = FormWindowState.Maximized

        Try
            Dim honnan As String = String.Empty
            Dim hova As String = String.Empty
            Dim sb2 As New StringBuilder
            ' The earlier check guarantees both fields are non-empty, so the saddr value and the
            ' branch below are always appended.
            sb2.Append("http://maps.google.com/maps?saddr=")
            If txtHonnan.Text <> String.Empty Then
                honnan = System.Net.WebUtility.UrlEncode(txtHonnan.Text)
                sb2.Append(honnan)
            End If
            If txtHova.Text <> String.Empty Then
                ' Each ';' (URL-encoded %3B) starts another waypoint, so "Szolnok;Baja" becomes
                ' saddr=A+to:Szolnok+to:Baja, the format the tooltip describes.
                hova = System.Net.WebUtility.UrlEncode(txtHova.Text).Replace("%3B", "+to:")
                ' The language and mra parameters are added only inside this branch, right after
                ' the last destination.
                sb2.Append("+to:" & hova & "&hl=hu&mra=ls")
            End If

            If CheckBox1.Checked Then
                sb2.Append("&layer=t") '' közlekedési élõkép
            End If
            If CheckBox2.Checked And CheckBox3.Checked = False Then
                sb2.Append("&dirflg=h") '' Autópályák elkerülése
            End If
            If CheckBox2.Checked = False And CheckBox3.Checked Then
                sb2.Append("&dirflg=t") '' a pénz nem számít, csak az idõ (Úthasználati díj elkerülése)
            End If
            If CheckBox2.Checked And CheckBox3.Checked Then
                sb2.Append("&dirflg=ht") ''Mindkettõ elkerülése
            End If
            If CheckBox4.Checked Then
                sb2.Append("&lci=com.panoramio.all") '' Fotók
            End If
            If CheckBox5.Checked Then
                sb2.Append("&t=p") '' Domborzat
            End If

            WebBrowser1.Navigate(sb2.ToString)

            ' The start gets a trailing '+', but the destination text keeps its ';' separators, so
            ' several destinations are geocoded as one combined string.
            Dim sb33 As New StringBuilder
            Dim sb43 As New StringBuilder
            Dim A, B As String
            If txtHonnan.Text <> String.Empty Then
                A = txtHonnan.Text.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ó", "o").Replace("ö", "o").Replace("ő", "o").Replace("ú", "u").Replace("ü", "u").Replace("ű", "u")
                sb33.Append(A & "+")
            End If
            If txtHova.Text <> String.Empty Then
                B = txtHova.Text.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ó", "o").Replace("ö", "o").Replace("ő", "o").Replace("ú", "u").Replace("ü", "u").Replace("ű", "u")
                sb43.Append(B)
            End If
            ' These are two blocking requests made one after the other. If either returns "", the
            ' " >>> " separator is still shown.
            ToolStripStatusLabel1.Text = getGoogleMapsGeocode(sb33.ToString) & " >>> " & getGoogleMapsGeocode(sb43.ToString)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "nem található!")
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Fixes the left panel's size and locks the splitter, so only the map panel grows when the
    ''' window is resized.
    ''' </summary>
    Private Sub GoogleMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SplitContainer1.FixedPanel = FixedPanel.Panel1
        SplitContainer1.IsSplitterFixed = True

        ' The map side and the status bar stay hidden until one of the buttons is used.
        SplitContainer1.Panel2.Enabled = False
        SplitContainer1.Panel2.Hide()
        StatusStrip1.Hide()

        ' INI fájl keresése, a tooltipek beállítása ----------------------------------------
        Dim filePath As String = Application.StartupPath & "\Beallitasok.ini"
        ' Ellenõrzés: INI fájl létezik-e?
        If System.IO.File.Exists(filePath) Then
            ' Any read error is swallowed, which leaves the controls without the extra tooltips.
            Try
                ' Ellenõrzés: INI fájl felhasználói beállítása ki/bekapcsolva --
                If ReadINI(filePath, "CMsettings", "set03") = "1" Then ' INI: ki (0), be (1)
                    ' Only the exact value "1" turns the tooltips on; "0", an empty value or any
                    ' other text leaves them off.
                    ToolTip1.SetToolTip(GroupBox2, "Több cél megadásához a célállomásokat válaszd el pontosvessző karakterrel!" & vbCrLf & "Példa:" & vbCrLf & "Szolnok Kossuth utca 1;Debrecen Petőfi utca 2;Baja Fő utca 3")
                    ToolTip1.SetToolTip(txtHova, "Több cél megadásához a célállomásokat válaszd el pontosvessző karakterrel!" & vbCrLf & "Példa:" & vbCrLf & "Szolnok Kossuth utca 1;Debrecen Petőfi utca 2;Baja Fő utca 3")
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

  
    ''' <summary>
    ''' Each close creates and shows a new Form1 instance. The close itself is not cancelled.
    ''' </summary>
    Private Sub GoogleMap_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim f1 As New Form1
        f1.Show()
        f1.WindowState = FormWindowState.Normal
    End Sub

End Class
