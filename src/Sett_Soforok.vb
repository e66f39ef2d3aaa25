''' <summary>
''' Maintains a list of names kept in soforlista.xml beside the executable, one Carmonitor/sofor/nev
''' element per name. On load the form fills ComboBox3 from that file. The add and delete handlers
''' change the file and save it, then rebuild ComboBox3 and Form1's ComboBox7, ComboBox8 and
''' ComboBox9 by rereading the saved file, with a separate load for each box. The file is the only
''' shared state, so every list shown after a change comes from what was saved. Closing the form
''' creates and shows a new Form1 instance.
''' </summary>
Public Class Sett_Soforok
    Private Sub Sett_Soforok_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim xmlDoc As New System.Xml.XmlDocument()
            xmlDoc.Load(Application.StartupPath + "\soforlista.xml")
            ' The relative path is evaluated from the document node, so only nev elements directly
            ' under a sofor under the Carmonitor root are listed. A missing or malformed file is
            ' swallowed by the empty Catch, leaving the box empty.
            For Each n As System.Xml.XmlNode In xmlDoc.SelectNodes("Carmonitor/sofor/nev")
                ComboBox3.Items.Add(n.InnerText)
            Next
        Catch
            Exit Try
        End Try

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        'törlés
        If ComboBox3.Items.Count < 1 Then Exit Sub

        Dim soforlistaxml As New Xml.XmlDocument
        ' Unlike the refresh blocks below, this load is outside any Try, so a missing or
        ' unreadable file raises out of the handler before anything is changed.
        soforlistaxml.Load(Application.StartupPath & "\soforlista.xml")
        Dim node As Xml.XmlNode = Nothing
        ' Only the first sofor whose nev text equals the selected item is taken. With names A, B,
        ' B, deleting B removes the first B, and the lists then show A and B.
        For Each soforNode As Xml.XmlNode In soforlistaxml.SelectNodes("/Carmonitor/sofor")
            Dim nevNode As Xml.XmlNode = soforNode.SelectSingleNode("nev")
            If nevNode IsNot Nothing AndAlso nevNode.InnerText = CStr(ComboBox3.SelectedItem) Then
                node = soforNode
                Exit For
            End If
        Next

        If Not node Is Nothing Then
            node.ParentNode.RemoveChild(node)
        End If
        ' The file is saved even when no entry matched, which rewrites it with the same entries.
        soforlistaxml.Save(Application.StartupPath & "\soforlista.xml")

        ' Each box is cleared here and refilled by its own load of the saved file. If one of those
        ' loads fails, that box stays empty while the others are still filled.
        ComboBox3.Items.Clear()
        ComboBox3.SelectedItem = Nothing
        ComboBox3.Text = ""
        Form1.ComboBox7.Items.Clear()
        Form1.ComboBox7.SelectedItem = Nothing
        Form1.ComboBox7.Text = ""
        Form1.ComboBox8.Items.Clear()
        Form1.ComboBox8.SelectedItem = Nothing
        Form1.ComboBox8.Text = ""
        Form1.ComboBox9.Items.Clear()
        Form1.ComboBox9.SelectedItem = Nothing
        Form1.ComboBox9.Text = ""
        Try
            Dim xmlDoc As New System.Xml.XmlDocument()
            xmlDoc.Load(Application.StartupPath + "\soforlista.xml")
            For Each n As System.Xml.XmlNode In xmlDoc.SelectNodes("Carmonitor/sofor/nev")
                ComboBox3.Items.Add(n.InnerText)
            Next
        Catch
            Exit Try
        End Try
        Try
            Dim xmlDoc As New System.Xml.XmlDocument()
            xmlDoc.Load(Application.StartupPath + "\soforlista.xml")
            For Each n As System.Xml.XmlNode In xmlDoc.SelectNodes("Carmonitor/sofor/nev")
                Form1.ComboBox7.Items.Add(n.InnerText)
            Next
        Catch
            Exit Try
        End Try
        Try
            Dim xmlDoc As New System.Xml.XmlDocument()
            xmlDoc.Load(Application.StartupPath + "\soforlista.xml")
            For Each n As System.Xml.XmlNode In xmlDoc.SelectNodes("Carmonitor/sofor/nev")
                Form1.ComboBox8.Items.Add(n.InnerText)
            Next
        Catch
            Exit Try
        End Try
        Try
            Dim xmlDoc As New System.Xml.XmlDocument()
            xmlDoc.Load(Application.StartupPath + "\soforlista.xml")
            For Each n As System.Xml.XmlNode In xmlDoc.SelectNodes("Carmonitor/sofor/nev")
                Form1.ComboBox9.Items.Add(n.InnerText)
            Next
        Catch
            Exit Try
        End Try

        ' The removed sofor's InnerText is its name, because whitespace between elements is not
        ' kept by the default load. When nothing matched, node is Nothing and the exception is
        ' caught, so no message appears.
        Try : MsgBox(node.InnerText & " eltávolítva!", MsgBoxStyle.Information) : Catch : End Try

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        'hozzáadás

        If TextBox3.Text = Nothing Then
            ' An empty name is flagged by tinting the box and stops the handler before any file
            ' work. The tint is cleared on the next valid attempt.
            TextBox3.BackColor = Color.MistyRose
            MsgBox("Hiányos adatok!", MsgBoxStyle.Exclamation, Nothing)
            Exit Sub
        Else
            TextBox3.BackColor = Color.Empty
        End If

        ' A missing file is first created with just a comment and an empty Carmonitor root. This
        ' gives the following Load a document element to append to.
        If System.IO.File.Exists(Application.StartupPath + "\soforlista.xml") = False Then
            'xml letrehozas
            Dim objXmlTextWriter As New System.Xml.XmlTextWriter(Application.StartupPath + "\soforlista.xml", Nothing)
            objXmlTextWriter.Formatting = System.Xml.Formatting.Indented
            objXmlTextWriter.Indentation = 4
            objXmlTextWriter.WriteComment("CarMonitor By Alrovan ver. " & Application.ProductVersion)
            objXmlTextWriter.WriteStartElement("Carmonitor")
            objXmlTextWriter.WriteEndElement()
            objXmlTextWriter.Close()
        End If

        ' beszurasal kezdjuk

        Dim newLine As String = System.Environment.NewLine

        ' Escape turns markup characters into entities so the fragment parses; "A&B" is stored as
        ' "A&amp;B" and reads back as "A&B" through InnerText.
        Dim replaceXml As String = "<sofor>" + newLine +
               "    <nev>" + System.Security.SecurityElement.Escape(TextBox3.Text) + "</nev>" + newLine +
               "  </sofor>"

        Dim xmlDoc As New System.Xml.XmlDocument
        xmlDoc.Load(Application.StartupPath + "\soforlista.xml")


        Dim fragment As System.Xml.XmlDocumentFragment = xmlDoc.CreateDocumentFragment()

        ' Setting InnerXml parses the escaped text into a sofor element with a nev child. A name
        ' like "A<B" is stored as "A&lt;B" and reads back as "A<B".
        fragment.InnerXml = replaceXml

        Dim parent As System.Xml.XmlNode = xmlDoc.DocumentElement
        ' The entry becomes the last child of the root. Existing names are not checked, so adding
        ' a name twice stores two entries.
        parent.AppendChild(fragment)

        xmlDoc.Save(Application.StartupPath + "\soforlista.xml")


        ' Only the items are cleared here. Unlike Form1's boxes below, ComboBox3's selection and
        ' text are not reset.
        ComboBox3.Items.Clear()

        Try
            Dim xmlDoc2 As New System.Xml.XmlDocument()
            xmlDoc2.Load(Application.StartupPath + "\soforlista.xml")
            For Each n As System.Xml.XmlNode In xmlDoc2.SelectNodes("Carmonitor/sofor/nev")
                ComboBox3.Items.Add(n.InnerText)
            Next
        Catch
            Exit Try
        End Try
        Form1.ComboBox7.Items.Clear()
        Form1.ComboBox7.SelectedItem = Nothing
        Form1.ComboBox7.Text = ""
        Form1.ComboBox8.Items.Clear()
        Form1.ComboBox8.SelectedItem = Nothing
        Form1.ComboBox8.Text = ""
        Form1.ComboBox9.Items.Clear()
        Form1.ComboBox9.SelectedItem = Nothing
        Form1.ComboBox9.Text = ""
        Try
            Dim xmlDoc1 As New System.Xml.XmlDocument()
            xmlDoc1.Load(Application.StartupPath + "\soforlista.xml")
            For Each n As System.Xml.XmlNode In xmlDoc1.SelectNodes("Carmonitor/sofor/nev")
                Form1.ComboBox7.Items.Add(n.InnerText)
            Next
        Catch
            Exit Try
        End Try
        Try
            Dim xmlDoc1 As New System.Xml.XmlDocument()
            xmlDoc1.Load(Application.StartupPath + "\soforlista.xml")
            For Each n As System.Xml.XmlNode In xmlDoc1.SelectNodes("Carmonitor/sofor/nev")
                Form1.ComboBox8.Items.Add(n.InnerText)
            Next
        Catch
            Exit Try
        End Try
        Try
            Dim xmlDoc1 As New System.Xml.XmlDocument()
            xmlDoc1.Load(Application.StartupPath + "\soforlista.xml")
            For Each n As System.Xml.XmlNode In xmlDoc1.SelectNodes("Carmonitor/sofor/nev")
                Form1.ComboBox9.Items.Add(n.InnerText)
            Next
        Catch
            Exit Try
        End Try

        ' The input is cleared only after a successful save.
        TextBox3.Clear()

    End Sub

    Private Sub Sett_Soforok_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A new Form1 instance is shown. It is not the default instance whose boxes were refilled
        ' above.
        Dim frmMain As New Form1() : frmMain.Show() : frmMain.WindowState = FormWindowState.Normal
    End Sub

End Class
