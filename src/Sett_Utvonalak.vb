' Manages two lists of route points, start locations in kiindulas.xml and destinations in
' uticel.xml, both kept in the application's startup folder. Each file has a Carmonitor root
' element holding repeated kiindulas/start or uticel/end entries. On load the form fills ComboBox5
' and ComboBox6 from these files. The add and remove buttons change a file, save it and then
' reload it into this form's combo and into Form1's matching combo (ComboBox10 or ComboBox11). An
' INI setting decides whether a help tooltip is shown, and closing the form opens a new Form1.
Imports System
Imports System.Xml
Imports System.Text
Public Class Sett_Utvonalak
    ''' <summary>
    ''' Win32 import used by ReadINI: it copies the value of Key in Section of the INI file into the
    ''' buffer, falling back to lpDefault when the key is absent, and returns the number of
    ''' characters copied.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32.dll" _
            Alias "GetPrivateProfileString" (ByVal lpAppName As String, _
                                ByVal lpKeyName As String, _
                                ByVal lpDefault As String, _
                                ByVal lpReturnedString As StringBuilder, _
                                ByVal nSize As Integer, _
                                ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Win32 import used by WriteINI to create or overwrite one key in an INI file, creating the
    ''' section or file as needed.
    ''' </summary>
    Private Declare Function WritePrivateProfileString Lib "kernel32.dll" _
            Alias "WritePrivateProfileString" (ByVal lpAppName As String, _
                                    ByVal lpKeyName As String, _
                                    ByVal lpString As String, _
                                    ByVal lpFileName As String) As Boolean

    ''' <summary>
    ''' Reads with a 500-character buffer, so longer values come back truncated. A missing key or
    ''' file yields the empty default rather than an error, and the API's return count is ignored.
    ''' </summary>
    Public Shared Function ReadINI(File As String, Section As String, Key As String) As String
        Dim sb As StringBuilder = New StringBuilder(500)
        GetPrivateProfileString(Section, Key, "", sb, sb.Capacity, File)
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' The Boolean result of the write is discarded, so a failed write goes unnoticed by the
    ''' caller.
    ''' </summary>
    Public Shared Sub WriteINI(File As String, Section As String, Key As String, Value As String)
        WritePrivateProfileString(Section, Key, Value, File)
    End Sub
    ''' <summary>
    ''' Each file read sits in its own Try with an empty Catch, so a missing or malformed file just
    ''' leaves its combo empty without stopping the other steps.
    ''' </summary>
    Private Sub Sett_Utvonalak_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim dom As XmlDocument = New XmlDocument()
            dom.Load(Application.StartupPath & "\kiindulas.xml")
            ' The XPath is relative to the document node, so only files whose root is named
            ' Carmonitor produce entries, in document order.
            Dim nodeList As XmlNodeList = dom.SelectNodes("Carmonitor/kiindulas/start")
            For Each Node As XmlNode In nodeList
                ComboBox5.Items.Add(Node.InnerText)
            Next Node
        Catch
        End Try

        Try
            Dim dom2 As XmlDocument = New XmlDocument()
            dom2.Load(Application.StartupPath & "\uticel.xml")
            Dim nodeList2 As XmlNodeList = dom2.SelectNodes("Carmonitor/uticel/end")
            For Each Node As XmlNode In nodeList2
                ComboBox6.Items.Add(Node.InnerText)
            Next Node
        Catch
        End Try
        Try
            ' The tooltip is configured only when set03 reads exactly "1". Any other value, or a
            ' missing key, leaves TextBox6 without a tooltip.
            Dim toast As String = ReadINI(Application.StartupPath & "\Beallitasok.ini", "CMsettings", "set03")
            If toast = "1" Then
                ToolTip2.ToolTipTitle = "CarMonitor"
                ToolTip2.UseFading = True
                ToolTip2.UseAnimation = True
                ToolTip2.IsBalloon = True
                ToolTip2.ShowAlways = True
                ToolTip2.AutoPopDelay = 10000
                ToolTip2.InitialDelay = 1000
                ToolTip2.ReshowDelay = 100
                ToolTip2.ToolTipIcon = ToolTipIcon.Info
                ' The semicolon-separated format described here matches Button14, which turns each
                ' ";" into " - " before saving.
                ToolTip2.SetToolTip(TextBox6, "Több cél megadásához a célállomásokat válaszd el pontosvessző karakterrel!" & vbCrLf & "Példa:" & vbCrLf & "Szolnok Kossuth utca 1;Debrecen Petőfi utca 2;Baja Fő utca 3")
            End If
        Catch

        End Try
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ' In Visual Basic, comparing a String to Nothing treats Nothing as "", so an empty box is
        ' rejected, but a box holding only spaces passes.
        If (TextBox5.Text = Nothing) Then
            TextBox5.BackColor = Color.MistyRose
            MsgBox("Hiányos adatok!", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            TextBox5.BackColor = Color.Empty
            ' A skeleton file with only a comment and an empty Carmonitor root is written first,
            ' so the Load and DocumentElement calls below always have a root to append to.
            If (Not System.IO.File.Exists(Application.StartupPath & "\kiindulas.xml")) Then
                Dim writer As New XmlTextWriter(Application.StartupPath & "\kiindulas.xml", Nothing)
                writer.Formatting = Formatting.Indented
                writer.Indentation = 4
                writer.WriteComment("CarMonitor By Alrovan ver. " & Application.ProductVersion)
                writer.WriteStartElement("Carmonitor")
                writer.WriteEndElement()
                writer.Close()
            End If
            Dim sNewLine As String = Environment.NewLine
            ' SecurityElement.Escape turns <, >, &, quotes and apostrophes into entities, so typed
            ' text like "A & B" parses as text rather than breaking the fragment markup.
            Dim sXML As String = _
                    "<kiindulas>" & _
                    sNewLine & _
                    "    <start>" & System.Security.SecurityElement.Escape(TextBox5.Text) & "</start>" & _
                    sNewLine & _
                    "  </kiindulas>"

            ' Create a new XML document and load an existing XML document for editing
            Dim dom As New XmlDocument()
            dom.Load(Application.StartupPath & "\kiindulas.xml")

            ' Build a document fragment containing the new XML elements to add
            Dim docFrag As XmlDocumentFragment = dom.CreateDocumentFragment()
            ' Assigning InnerXml parses the string, so the new kiindulas element is built as real
            ' nodes before being appended under the root.
            docFrag.InnerXml = sXML

            ' Get a reference to the <Carmonitor> node in the XML document.
            Dim node As XmlNode = dom.DocumentElement

            ' Append the new XML elements to the end of the document. 
            node.AppendChild(docFrag)

            ' Save the XML document
            dom.Save(Application.StartupPath & "\kiindulas.xml")
            ' Both combos are cleared and rebuilt from the saved file rather than appended to, so
            ' they mirror the file's exact contents and order.
            ComboBox5.Items.Clear()
            Form1.ComboBox10.Items.Clear()
            Try
                Dim doms As XmlDocument = New XmlDocument()
                doms.Load(Application.StartupPath & "\kiindulas.xml")
                Dim nodeList As XmlNodeList = doms.SelectNodes("Carmonitor/kiindulas/start")
                For Each xNode As XmlNode In nodeList
                    ComboBox5.Items.Add(xNode.InnerText)
                    Form1.ComboBox10.Items.Add(xNode.InnerText)
                Next xNode
            Catch
            End Try
            ' Clearing the input only after a successful save means an exception above leaves the
            ' typed text in place.
            TextBox5.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Removes one start entry chosen by its text; with an empty list the handler returns before
    ''' touching the file.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        If ComboBox5.Items.Count < 1 Then
            Exit Sub
        Else
            Dim doc As New XmlDocument
            doc.Load(Application.StartupPath & "\kiindulas.xml")

            ' Select the entry whose start element matches the selected item.
            Dim node As XmlNode = Nothing
            ' Matching stops at the first entry whose start text equals the selected item, so with
            ' duplicate texts only the earliest one in the file is removed per click.
            For Each candidate As XmlNode In doc.SelectNodes("/Carmonitor/kiindulas")
                Dim startNode As XmlNode = candidate.SelectSingleNode("start")
                If startNode IsNot Nothing AndAlso startNode.InnerText = CStr(ComboBox5.SelectedItem) Then
                    node = candidate
                    Exit For
                End If
            Next

            ' Remove the entry and save the changes.
            If node IsNot Nothing Then
                node.ParentNode.RemoveChild(node)
            End If
            ' The file is saved even when nothing matched, which rewrites it unchanged.
            doc.Save(Application.StartupPath & "\kiindulas.xml")
            ComboBox5.Items.Clear()
            ' Clearing the selection and text stops the removed value from lingering in the
            ' combo's edit box after the list is reloaded.
            ComboBox5.SelectedItem = Nothing
            ComboBox5.Text = ""
            Form1.ComboBox10.Items.Clear()
            Try
                Dim dom As XmlDocument = New XmlDocument()
                dom.Load(Application.StartupPath & "\kiindulas.xml")
                Dim nodeList As XmlNodeList = dom.SelectNodes("Carmonitor/kiindulas/start")
                For Each xNode As XmlNode In nodeList
                    ComboBox5.Items.Add(xNode.InnerText)
                    Form1.ComboBox10.Items.Add(xNode.InnerText)
                Next xNode
            Catch
            End Try
            Try
                ' When no entry matched, node is Nothing and reading InnerText throws, which the
                ' empty Catch swallows, so the message appears only after an actual removal.
                MsgBox(node.InnerText + " eltávolítva!", MsgBoxStyle.Information)
            Catch

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Mirrors Button12 for destinations, writing uticel/end entries to uticel.xml and refreshing
    ''' ComboBox6 and Form1.ComboBox11.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        If (TextBox6.Text = Nothing) Then
            TextBox6.BackColor = Color.MistyRose
            MsgBox("Hiányos adatok!", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            TextBox6.BackColor = Color.Empty
            If (Not System.IO.File.Exists(Application.StartupPath & "\uticel.xml")) Then
                Dim writer As New XmlTextWriter(Application.StartupPath & "\uticel.xml", Nothing)
                writer.Formatting = Formatting.Indented
                writer.Indentation = 4
                writer.WriteComment("CarMonitor By Alrovan ver. " & Application.ProductVersion)
                writer.WriteStartElement("Carmonitor")
                writer.WriteEndElement()
                writer.Close()
            End If
            Dim sNewLine As String = Environment.NewLine
            ' Semicolons are replaced before escaping, so "Szolnok;Debrecen" is stored and listed
            ' as "Szolnok - Debrecen". This means a multi-stop entry never contains ";" once
            ' saved.
            Dim sXML As String = _
                    "<uticel>" & _
                    sNewLine & _
                    "    <end>" & System.Security.SecurityElement.Escape(TextBox6.Text.Replace(";", " - ")) & "</end>" & _
                    sNewLine & _
                    "  </uticel>"

            ' Create a new XML document and load an existing XML document for editing
            Dim dom As New XmlDocument()
            dom.Load(Application.StartupPath & "\uticel.xml")

            ' Build a document fragment containing the new XML elements to add
            Dim docFrag As XmlDocumentFragment = dom.CreateDocumentFragment()
            docFrag.InnerXml = sXML

            ' Get a reference to the <Carmonitor> node in the XML document.
            Dim node As XmlNode = dom.DocumentElement

            ' Append the new XML elements to the end of the document. 
            node.AppendChild(docFrag)

            ' Save the XML document
            dom.Save(Application.StartupPath & "\uticel.xml")
            ComboBox6.Items.Clear()
            Form1.ComboBox11.Items.Clear()
            Try
                Dim doms As XmlDocument = New XmlDocument()
                doms.Load(Application.StartupPath & "\uticel.xml")
                Dim nodeList As XmlNodeList = doms.SelectNodes("Carmonitor/uticel/end")
                For Each xNode As XmlNode In nodeList
                    ComboBox6.Items.Add(xNode.InnerText)
                    Form1.ComboBox11.Items.Add(xNode.InnerText)
                Next xNode
            Catch
            End Try
            TextBox6.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors Button11 for destinations: it removes the first uticel entry whose end text equals
    ''' the selected item, saves, then reloads both destination combos.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        If ComboBox6.Items.Count < 1 Then
            Exit Sub
        Else
            Dim doc As New XmlDocument
            doc.Load(Application.StartupPath & "\uticel.xml")

            ' Select the entry whose end element matches the selected item.
            Dim node As XmlNode = Nothing
            ' Comparing against the stored text works because the combo items were loaded from
            ' these same end elements, already converted to " - " form.
            For Each candidate As XmlNode In doc.SelectNodes("/Carmonitor/uticel")
                Dim endNode As XmlNode = candidate.SelectSingleNode("end")
                If endNode IsNot Nothing AndAlso endNode.InnerText = CStr(ComboBox6.SelectedItem) Then
                    node = candidate
                    Exit For
                End If
            Next

            ' Remove the entry and save the changes.
            If node IsNot Nothing Then
                node.ParentNode.RemoveChild(node)
            End If
            doc.Save(Application.StartupPath & "\uticel.xml")
            ComboBox6.Items.Clear()
            ComboBox6.SelectedItem = Nothing
            ComboBox6.Text = ""
            Form1.ComboBox11.Items.Clear()
            Try
                Dim dom As XmlDocument = New XmlDocument()
                dom.Load(Application.StartupPath & "\uticel.xml")
                Dim nodeList As XmlNodeList = dom.SelectNodes("Carmonitor/uticel/end")
                For Each xNode As XmlNode In nodeList
                    ComboBox6.Items.Add(xNode.InnerText)
                    Form1.ComboBox11.Items.Add(xNode.InnerText)
                Next xNode
            Catch
            End Try
            Try
                ' As in Button11, this message appears only when an entry was found and removed;
                ' otherwise the Nothing reference throws and is ignored.
                MsgBox(node.InnerText + " eltávolítva!", MsgBoxStyle.Information)
            Catch

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close reason and does not cancel the close. It creates and shows a fresh Form1
    ''' instance in the Normal window state.
    ''' </summary>
    Private Sub Sett_Utvonalak_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim mainForm As New Form1
        mainForm.Show()
        mainForm.WindowState = FormWindowState.Normal
    End Sub
End Class
