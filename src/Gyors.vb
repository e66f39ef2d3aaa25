' Builds an HTML status report over every entry of Form1's ComboBox1 and shows it in this form's
' WebBrowser1. The Load handler selects each entry in turn, reads the colors and texts Form1's
' boxes hold at that moment, and turns them into icon lines. Biztositas then adds
' insurance-payment lines taken from the selected entry's alapadatok.xml. Every line goes through
' WriteLog, which opens Riasztas.log in the startup folder, appends one line and closes it, so the
' file on disk grows line by line and keeps what was written if a later step throws. The file is
' deleted at the start of a run and shown at the end, while the Adatgyujtes form shows progress in
' between.
Imports System.IO
Public Class Gyors
    Dim filePath As String
    ''' <summary>
    ''' The stream and writer are shared by OpenFile, WriteLog and CloseFile, and hold an open
    ''' handle only between an OpenFile call and the next CloseFile call.
    ''' </summary>
    Private fileStream As FileStream
    Private streamWriter As StreamWriter
    ''' <summary>
    ''' Opens Riasztas.log in the application's startup folder for writing, positioned at the end of
    ''' any existing content, and wraps it in a writer that the other methods use through the shared
    ''' fields.
    ''' </summary>
    Public Sub OpenFile()
        Dim fileName As String = Application.StartupPath & "\Riasztas.log"

        ' An existing log is appended to so earlier lines of the same report are kept. A missing
        ' one is created empty, so either branch leaves the stream at the end of the file.
        If File.Exists(fileName) Then
            fileStream = New FileStream(fileName, FileMode.Append, FileAccess.Write)
        Else
            fileStream = New FileStream(fileName, FileMode.Create, FileAccess.Write)
        End If
        ' With no encoding argument, StreamWriter writes UTF-8, which matches the charset the
        ' report declares in its first HTML line.
        streamWriter = New StreamWriter(fileStream)
    End Sub
    ''' <summary>
    ''' Each call is a full open, write and close cycle, so every report line reaches the disk
    ''' before the next one is built. The cost is one file open per line, which matters for long
    ''' reports.
    ''' </summary>
    Public Sub WriteLog(ByVal strComments As String)
        OpenFile()
        ' WriteLine adds a line break after the text. The HTML relies on its own br tags for
        ' layout, not on these breaks.
        streamWriter.WriteLine(strComments)
        CloseFile()
    End Sub
    ''' <summary>
    ''' Calling this before any OpenFile leaves the fields Nothing and the first Close call throws,
    ''' so it must only follow an OpenFile.
    ''' </summary>
    Public Sub CloseFile()
        ' The writer is closed first so its buffered text is flushed into the stream while the
        ' stream is still open.
        streamWriter.Close()
        fileStream.Close()
    End Sub
    ''' <summary>
    ''' Writes the insurance lines for the entry currently selected in Form1.ComboBox1. The caller
    ''' must set SelectedIndex first, because the file path is taken from that selection.
    ''' </summary>
    Public Sub Biztositas()
        ' SelectedItem names a subfolder of the startup folder, so each entry has its own
        ' alapadatok.xml. If nothing is selected, the path has an empty folder part.
        Dim fileName As String = Application.StartupPath & "\" & Form1.ComboBox1.SelectedItem & "\" & "alapadatok.xml"
        ' If the file is missing or is not well-formed XML, Load throws and the error goes to the
        ' caller.
        Dim document As XDocument = XDocument.Load(fileName)
        ' Every Carmonitor element anywhere in the document is handled, so a file with several
        ' such elements produces several insurance blocks. Elements with no children are skipped.
        For Each element In document.Descendants("Carmonitor")
            If element.HasElements Then
                '---- Kötelező biztosítás --------------------------
                '### Kötelező biztosítás havi ############################################
                If element.Element("KötbiztFizetés").Value = "havi" Then
                    ' Monthly payment: the due date is the first day of next month, counted from
                    ' the current time of day.
                    Dim dIDO1 As DateTime = DateTime.Now
                    ' Subtracting Day minus one days gives the first of this month at the current
                    ' clock time. For example, 20 June at 10:00 goes back 19 days to 1 June at
                    ' 10:00.
                    Dim dELSONAP As DateTime = Now.AddDays((Now.Day - 1) * -1)
                    ' One month after the first of this month is the first of next month at the
                    ' same clock time. In the example that is 1 July at 10:00.
                    Dim dIDO2 As DateTime = dELSONAP.AddMonths(1)
                    ' Both dates carry the same clock time, so the difference is a whole number of
                    ' days. From 20 June at 10:00 to 1 July at 10:00 it is 11 days.
                    Dim diffERTEK As TimeSpan = dIDO2.Subtract(dIDO1)
                    ' Days is the whole-day part of the span, truncated toward zero. Storing it as
                    ' Decimal lets it be concatenated into the text below.
                    Dim nAPEK As Decimal = diffERTEK.Days
                    ' The string literal is converted to a number for the comparison, so this
                    ' tests for fewer than 15 days left. In the example, 11 days gives the medium
                    ' icon and 15 or more gives the high icon with a rendben line.
                    If nAPEK < "15" Then
                        ' Each WriteLog call is one line of the report. The nbsp runs in the
                        ' following lines indent them under the icon.
                        WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - havi" & "<br>")
                        WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                        WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                    Else
                        ' The "not yet due" branch writes the same details as the warning branch,
                        ' plus one extra status line with the high icon.
                        WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: rendben!" & "<br>")
                        WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - havi" & "<br>")
                        WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                        WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                    End If
                End If
                '### Kötelező biztosítás negyedéves ############################################
                If element.Element("KötbiztFizetés").Value = "negyedéves" Then
                    ' Quarterly payment: the due date is the first day of the next calendar
                    ' quarter at midnight. The four month ranges below do not overlap and together
                    ' cover months 1 to 12, so exactly one block runs.
                    If DateTime.Today.Month < 4 Then
                        Dim dIDO1 As DateTime = DateTime.Now
                        Dim dIDO2 As DateTime = DateSerial(Today.Year, 4, 1)
                        ' The due date is at midnight while Now has a clock time, so the span is
                        ' not whole days. For example, from 20 March at 10:00 to 1 April it is 11
                        ' days 14 hours, and Days gives 11.
                        Dim diffERTEK As TimeSpan = dIDO2.Subtract(dIDO1)
                        Dim nAPEK As Decimal = diffERTEK.Days
                        If nAPEK < "15" Then
                            WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - negyedéves" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                        Else
                            WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: rendben!" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - negyedéves" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                        End If
                    End If
                    ' And evaluates both comparisons. That does no harm here because both only
                    ' read the month.
                    If DateTime.Today.Month > 3 And DateTime.Today.Month < 7 Then
                        Dim dIDO1 As DateTime = DateTime.Now
                        Dim dIDO2 As DateTime = DateSerial(Today.Year, 7, 1)
                        Dim diffERTEK As TimeSpan = dIDO2.Subtract(dIDO1)
                        Dim nAPEK As Decimal = diffERTEK.Days
                        If nAPEK < "15" Then
                            WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - negyedéves" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                        Else
                            WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: rendben!" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - negyedéves" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                        End If
                    End If
                    If DateTime.Today.Month > 6 And DateTime.Today.Month < 10 Then
                        Dim dIDO1 As DateTime = DateTime.Now
                        Dim dIDO2 As DateTime = DateSerial(Today.Year, 10, 1)
                        Dim diffERTEK As TimeSpan = dIDO2.Subtract(dIDO1)
                        Dim nAPEK As Decimal = diffERTEK.Days
                        If nAPEK < "15" Then
                            WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - negyedéves" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                        Else
                            WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: rendben!" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - negyedéves" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                        End If
                    End If
                    ' For October to December the next quarter starts in the next year, hence Year
                    ' + 1.
                    If DateTime.Today.Month > 9 Then
                        Dim dIDO1 As DateTime = DateTime.Now
                        Dim dIDO2 As DateTime = DateSerial(Today.Year + 1, 1, 1)
                        Dim diffERTEK As TimeSpan = dIDO2.Subtract(dIDO1)
                        Dim nAPEK As Decimal = diffERTEK.Days
                        If nAPEK < "15" Then
                            WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - negyedéves" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                        Else
                            WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: rendben!" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - negyedéves" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                        End If
                    End If
                End If
                '### Kötelező biztosítás féléves ############################################
                If element.Element("KötbiztFizetés").Value = "féléves" Then
                    ' Half-yearly payment: January to June is due on 1 July, and July to December
                    ' is due on 1 January of the next year. The two month ranges together cover
                    ' the whole year.
                    If DateTime.Today.Month < 7 Then
                        Dim dIDO1 As DateTime = DateTime.Now
                        Dim dIDO2 As DateTime = DateSerial(Today.Year, 7, 1)
                        Dim diffERTEK As TimeSpan = dIDO2.Subtract(dIDO1)
                        Dim nAPEK As Decimal = diffERTEK.Days
                        If nAPEK < "15" Then
                            WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - féléves" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                        Else
                            WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: rendben!" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - féléves" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                        End If
                    End If
                    If DateTime.Today.Month > 6 Then
                        Dim dIDO1 As DateTime = DateTime.Now
                        Dim dIDO2 As DateTime = DateSerial(Today.Year + 1, 1, 1)
                        Dim diffERTEK As TimeSpan = dIDO2.Subtract(dIDO1)
                        Dim nAPEK As Decimal = diffERTEK.Days
                        If nAPEK < "15" Then
                            WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - féléves" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                        Else
                            WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: rendben!" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - féléves" & "<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                            WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                        End If
                    End If
                End If
                '### Kötelező biztosítás éves ############################################
                If element.Element("KötbiztFizetés").Value = "éves" Then
                    ' Yearly payment: always due on 1 January of the next year. For example, on 20
                    ' December at 10:00 Days gives 11 and the medium warning is written.
                    Dim dIDO1 As DateTime = DateTime.Now
                    Dim dIDO2 As DateTime = DateSerial(Today.Year + 1, 1, 1)
                    Dim diffERTEK As TimeSpan = dIDO2.Subtract(dIDO1)
                    Dim nAPEK As Decimal = diffERTEK.Days
                    If nAPEK < "15" Then
                        WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - éves" & "<br>")
                        WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                        WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                    Else
                        WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: rendben!" & "<br>")
                        WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Kötelező biztosítás: díjfizetés üteme - éves" & "<br>")
                        WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Következő esedékessége: " & dIDO2.ToShortDateString & " Háravan: " & nAPEK & " nap.<br>")
                        WriteLog("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & "Összege: " & element.Element("KötbiztÖsszeg").Value & " Ft")
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs the whole report when the form loads. It walks every entry of Form1.ComboBox1 from the
    ''' first to the last, writes one HTML table per entry into Riasztas.log, and then shows the
    ''' file in WebBrowser1.
    ''' </summary>
    Private Sub Gyors_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Form1 is used here through its default instance, so these clears and every later read
        ' act on that one instance.
        Form1.TextBox25.Clear()
        Form1.TextBox40.Clear()
        Form1.TextBox41.Clear()
        ' With no entries there is nothing to report, so the else branch only warns and the form
        ' stays shown with an empty browser.
        If Form1.ComboBox1.Items.Count > 0 Then
            ' This form stays hidden while the log is built, and Adatgyujtes shows the progress.
            ' Refresh repaints it because the loop below runs on the UI thread without pumping
            ' messages.
            Me.Hide()
            Adatgyujtes.Show()
            Adatgyujtes.ToolStripStatusLabel1.Text = "Rögzített gépkocsik átvizsgálása..."
            Adatgyujtes.Refresh()
            ' Any exception in this block ends the run: the Catch closes Adatgyujtes, shows this
            ' form without an overview and reports the error, and the log keeps what was written
            ' so far. A missing alapadatok.xml or a missing KötbiztFizetés element ends up here.
            Try
                Try
                    ' Deleting the old log makes the report start fresh, since OpenFile would
                    ' otherwise append to the previous run's content. When there is no file, the
                    ' inner Catch swallows the error.
                    Kill(Application.StartupPath & "\" & "Riasztas.log")
                Catch
                    'Nincs mit törölni
                End Try
                Me.Refresh()
                ' Selecting index 0 first means the block below reports on the first entry. Its
                ' TextBox46, TextBox6, TextBox7, TextBox9 and TextBox10 values are read right
                ' after this assignment.
                Form1.ComboBox1.SelectedIndex = 0
                ' The bar climbs by one per entry and drops back to 0 once it has reached 100.
                ' With 150 entries starting from 0, it wraps once and ends near 49.
                If Adatgyujtes.ProgressBar1.Value >= 100 Then
                    Adatgyujtes.ProgressBar1.Value = 0
                    Adatgyujtes.Refresh()
                Else
                    Adatgyujtes.ProgressBar1.Value += 1
                    Adatgyujtes.Refresh()
                End If
                ' This first line opens the HTML document. Its meta tag declares UTF-8, which
                ' matches the encoding the writer uses.
                WriteLog("<html><meta http-equiv='content-type' content='text/html; charset=utf-8'><body bgcolor='#EBE9ED' text='black'>")
                '--------------------------------------------
                WriteLog("<table border='1' width='595'><tr><td width='595'>" & "<img src='arrow.png' width='20' height='20' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "<b>" & Form1.TextBox46.Text & "</b>" & "</td></tr>" & "<br>")
                WriteLog("<tr><td width='595'>")
                ' Each status box is mapped by its background color: PaleGreen to the high icon,
                ' LightYellow to the medium icon with the box text, and MistyRose to the low icon.
                ' Any other color writes nothing for that box.
                If Form1.TextBox7.BackColor = Color.PaleGreen Then
                    WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Műszaki vizsga rendben!" & "<br>")
                End If
                If Form1.TextBox7.BackColor = Color.LightYellow Then
                    WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Műszaki vizsga hamarosan lejár!" & " (" & Form1.TextBox7.Text & " múlva)" & "<br>")
                End If
                If Form1.TextBox7.BackColor = Color.MistyRose Then
                    WriteLog("<img src='low.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Műszaki vizsga lejárt!" & "<br>")
                End If
                If Form1.TextBox6.BackColor = Color.PaleGreen Then
                    WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Olajcsere nem szükséges!" & "<br>")
                End If
                If Form1.TextBox6.BackColor = Color.LightYellow Then
                    WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Hamarosan olajcserére van szükség!" & " (" & Form1.TextBox6.Text & " múlva)" & "<br>")
                End If
                If Form1.TextBox6.BackColor = Color.MistyRose Then
                    WriteLog("<img src='low.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Azonnal cserélj olajat!" & "<br>")
                End If
                If Form1.TextBox9.BackColor = Color.PaleGreen Then
                    WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Vezérműszíj cseréje nem szükséges!" & "<br>")
                End If
                If Form1.TextBox9.BackColor = Color.LightYellow Then
                    WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Hamarosan vezérműszíj cserére van szükség!" & " (" & Form1.TextBox9.Text & " múlva)" & "<br>")
                End If
                If Form1.TextBox9.BackColor = Color.MistyRose Then
                    WriteLog("<img src='low.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Azonnal cserélj verézműszíjat!" & "<br>")
                End If
                ' The match is exact and case-sensitive, so any other text in TextBox10 writes no
                ' drive line.
                If Form1.TextBox10.Text = "Láncos hajtás" Then
                    WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Hajtás - Vezérműlánc" & "<br>")
                End If
                ' Runs while ComboBox1 still points at the same entry, so the insurance lines come
                ' from that entry's own alapadatok.xml.
                Biztositas()
                WriteLog("</tr></td></table>")
                ' Handles the second and later entries with the same steps as the first block. The
                ' exit test comes before the increment, so with a single entry the loop ends at
                ' once and no entry is reported twice.
                Do
                    If Form1.ComboBox1.SelectedIndex = Form1.ComboBox1.Items.Count - 1 Then
                        Exit Do
                    End If
                    ' Moving the selection forward is what advances the report. The Form1 boxes
                    ' read below are those present after this change.
                    Form1.ComboBox1.SelectedIndex += 1
                    If Adatgyujtes.ProgressBar1.Value >= 100 Then
                        Adatgyujtes.ProgressBar1.Value = 0
                        Adatgyujtes.Refresh()
                    Else
                        Adatgyujtes.ProgressBar1.Value += 1
                        Adatgyujtes.Refresh()
                    End If
                    '--------------------------------------------
                    WriteLog("<table border='1' width='595'><tr><td width='595'>" & "<img src='arrow.png' width='20' height='20' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "<b>" & Form1.TextBox46.Text & "</b>" & "</td></tr>" & "<br>")
                    WriteLog("<tr><td width='595'>")
                    If Form1.TextBox7.BackColor = Color.PaleGreen Then
                        WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Műszaki vizsga rendben!" & "<br>")
                    End If
                    If Form1.TextBox7.BackColor = Color.LightYellow Then
                        WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Műszaki vizsga hamarosan lejár!" & " (" & Form1.TextBox7.Text & " múlva)" & "<br>")
                    End If
                    If Form1.TextBox7.BackColor = Color.MistyRose Then
                        WriteLog("<img src='low.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Műszaki vizsga lejárt!" & "<br>")
                    End If
                    If Form1.TextBox6.BackColor = Color.PaleGreen Then
                        WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Olajcsere nem szükséges!" & "<br>")
                    End If
                    If Form1.TextBox6.BackColor = Color.LightYellow Then
                        WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Hamarosan olajcserére van szükség!" & " (" & Form1.TextBox6.Text & " múlva)" & "<br>")
                    End If
                    If Form1.TextBox6.BackColor = Color.MistyRose Then
                        WriteLog("<img src='low.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Azonnal cserélj olajat!" & "<br>")
                    End If
                    If Form1.TextBox9.BackColor = Color.PaleGreen Then
                        WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Vezérműszíj cseréje nem szükséges!" & "<br>")
                    End If
                    If Form1.TextBox9.BackColor = Color.LightYellow Then
                        WriteLog("<img src='medium.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Hamarosan vezérműszíj cserére van szükség!" & " (" & Form1.TextBox9.Text & " múlva)" & "<br>")
                    End If
                    If Form1.TextBox9.BackColor = Color.MistyRose Then
                        WriteLog("<img src='low.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Azonnal cserélj verézműszíjat!" & "<br>")
                    End If
                    If Form1.TextBox10.Text = "Láncos hajtás" Then
                        WriteLog("<img src='high.png' width='24' height='24' border='0' align='absbottom'> &nbsp;&nbsp;&nbsp;" & "Hajtás - Vezérműlánc" & "<br>")
                    End If
                    Biztositas()
                    WriteLog("</tr></td></table>")
                Loop
                ' Closes the HTML document after the last entry's table. This line is reached only
                ' when no step above has thrown.
                WriteLog("</body></html>")
                Me.Refresh()
                ' The form is shown before Adatgyujtes is closed and before navigation, so it is
                ' visible while the browser loads the file.
                Me.Show()
                Adatgyujtes.Close()
                Me.Refresh()
                ' Loads the finished log file from the startup folder into the browser control.
                WebBrowser1.Navigate(Application.StartupPath & "\" & "Riasztas.log")
            Catch ex As Exception
                Me.Show()
                Adatgyujtes.Close()
                MsgBox("Hiba történt a gépkocsik átvizsgálása során!" & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            End Try
        Else
            ' Exit Sub ends the handler here, without hiding the form or writing a log.
            MsgBox("Előbb rögzíts legalább egy gépkocsit!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' When this form closes, a new Form1 instance is created and shown in the normal window state.
    ''' It is separate from the default Form1 instance read during the report.
    ''' </summary>
    Private Sub Gyors_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim f1 As New Form1
        f1.Show()
        f1.WindowState = FormWindowState.Normal
    End Sub
End Class
