' Lets the user pick a vehicle folder from szgk.xml, then view, edit or delete the entries in that
' folder's tankolas.xml under the application directory. ComboBox1 picks the folder. box2betoltese
' fills ComboBox2 with each entry's rogzites attribute, and tablazatbetoltese binds the whole file
' to the grid. Choosing a ComboBox2 value copies the entry whose rogzitve element matches it into
' the editors. Button2 writes the editors back and Button1 removes the entry; both save the file,
' reload the list and grid, clear the editors and rebuild Form1's ComboBox4 from the distinct
' sofor values. Each operation reloads the XML from disk, so no document is kept between calls.
Imports System
Imports System.IO
Imports System.Collections
Imports System.Xml

Public Class Adatmodositasuzemanyag
    ''' <summary>
    ''' Fills ComboBox1 with every frsz value. Any load error is swallowed, which leaves the list
    ''' empty.
    ''' </summary>
    Private Sub box1betoltese()
        Try
            Dim xmldocszgk As XmlDocument = New XmlDocument
            xmldocszgk.Load(Application.StartupPath & "\szgk.xml")

            Dim nodeszgk As XmlNode
            Dim nodelistszgk As XmlNodeList

            nodelistszgk = xmldocszgk.SelectNodes("Carmonitor/szgk/frsz")
            For Each nodeszgk In nodelistszgk
                Me.ComboBox1.Items.Add(nodeszgk.InnerText)
            Next

        Catch ex As Exception
        End Try
        Me.Refresh()

        ' Selects the same vehicle as Form1. If this changes the index,
        ' ComboBox1_SelectedIndexChanged already loads the grid and ComboBox2 before Load
        ' continues.
        Me.ComboBox1.SelectedItem = Form1.ComboBox1.SelectedItem
    End Sub

    ''' <summary>
    ''' Rebuilds ComboBox2 from the rogzites attributes. The list is cleared first, so the repeated
    ''' calls from Load, selection changes and the buttons do not duplicate items.
    ''' </summary>
    Private Sub box2betoltese()
        Try
            Dim xmldoc As XmlDocument = New XmlDocument
            xmldoc.Load(Application.StartupPath & "\" & Me.ComboBox1.Text & "\tankolas.xml")

            Me.ComboBox2.Items.Clear()

            Dim atts As XmlAttribute
            For Each atts In xmldoc.SelectNodes("/Carmonitor/tankolas/@rogzites")
                Me.ComboBox2.Items.Add(atts.InnerText)
            Next

            ' The adapter sorts the combo's own items in place. Sort then Reverse gives descending
            ' string order, for example "a","c","b" becomes "c","b","a".
            Dim tempArray As ArrayList = ArrayList.Adapter(Me.ComboBox2.Items)
            tempArray.Sort()
            tempArray.Reverse()

            ' A file with no entries left is deleted and both buttons are disabled, so Load
            ' reports nothing to modify next time.
            If Me.ComboBox2.Items.Count = 0 Then
                Try
                    Kill(Application.StartupPath & "\" & Me.ComboBox1.SelectedItem & "\tankolas.xml")
                    Me.Button1.Enabled = False
                    Me.Button2.Enabled = False
                Catch

                End Try
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to the DataSet read from the file. ReadXml turns the attribute into a column
    ''' too, which is why rogzites exists and is hidden below.
    ''' </summary>
    Private Sub tablazatbetoltese()
        Try

            Dim xmbds As DataSet = New DataSet("Tankolas")
            xmbds.ReadXml(Application.StartupPath & "\" & Me.ComboBox1.Text & "\tankolas.xml")
            Me.DataGridView1.DataSource = xmbds
            Me.DataGridView1.DataMember = "tankolas"
            ' Newest-first by the rogzitve text, matching the descending ComboBox2 order.
            Me.DataGridView1.Sort(DataGridView1.Columns("rogzitve"), System.ComponentModel.ListSortDirection.Descending)

            Me.DataGridView1.Columns("datum").HeaderText = "dátum"
            Me.DataGridView1.Columns("toltoallomas").HeaderText = "töltőállomás"
            Me.DataGridView1.Columns("kmora").HeaderText = "km óra"
            Me.DataGridView1.Columns("mennyiseg").HeaderText = "mennyiség"
            Me.DataGridView1.Columns("összeg").HeaderText = "összeg"
            Me.DataGridView1.Columns("literenkent").HeaderText = "egységár"
            ' The sofor column exists only if some entry has a sofor element, so a missing column
            ' is ignored here and again for its width.
            Try
                Me.DataGridView1.Columns("sofor").HeaderText = "sofőr neve"
            Catch

            End Try
            Me.DataGridView1.Columns("rogzitve").HeaderText = "rögzítve"

            Me.DataGridView1.Size = New System.Drawing.Size(666, 160)

            Me.DataGridView1.Columns("datum").Width = "75"
            Me.DataGridView1.Columns("toltoallomas").Width = "75"
            Me.DataGridView1.Columns("kmora").Width = "75"
            Me.DataGridView1.Columns("mennyiseg").Width = "75"
            Me.DataGridView1.Columns("összeg").Width = "75"
            Me.DataGridView1.Columns("literenkent").Width = "75"
            Try
                Me.DataGridView1.Columns("sofor").Width = "96"
            Catch

            End Try
            Me.DataGridView1.Columns("rogzitve").Width = "120"

            Me.DataGridView1.Columns("rogzites").Visible = False
        Catch
            ' Any failure, such as a missing file or column, unbinds the grid and disables it.
            Me.DataGridView1.DataMember = ""
            Me.DataGridView1.DataSource = Nothing
            Me.DataGridView1.Enabled = False
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Az adat törlése
        Dim docadatokt As New XmlDocument
        docadatokt.Load(Application.StartupPath & "\" & Me.ComboBox1.SelectedItem & "\tankolas.xml")
        ' Finds the entry whose rogzitve element equals the chosen value. If none matches, the
        ' file is saved unchanged.
        Dim nodeaatnt As XmlNode = docadatokt.SelectSingleNode("/Carmonitor/tankolas[rogzitve='" & Me.ComboBox2.SelectedItem & "']")
        If Not nodeaatnt Is Nothing Then
            nodeaatnt.ParentNode.RemoveChild(nodeaatnt)
        End If

        docadatokt.Save(Application.StartupPath & "\" & Me.ComboBox1.SelectedItem & "\tankolas.xml")

        tablazatbetoltese()

        Me.ComboBox2.Items.Clear()
        Me.ComboBox2.Text = Nothing
        Me.ComboBox3.Text = Nothing

        box2betoltese()

        Me.DateTimePicker1.Text = Nothing
        Me.TextBox1.Clear()
        Me.TextBox2.Clear()
        Me.TextBox3.Clear()
        Me.TextBox4.Clear()

        ' Form1's driver list comes from Form1's own selected vehicle and adds each sofor value
        ' once, using IndexOf to skip repeats. If the file can't be read, that list is disabled.
        Try
            Form1.ComboBox4.Items.Clear()
            Form1.ComboBox4.Text = ""
            Dim xmldocsofor As XmlDocument = New XmlDocument
            xmldocsofor.Load(Application.StartupPath & "\" & Form1.ComboBox1.Text & "\tankolas.xml")

            Dim nodesofor As XmlNode
            Dim nodelistsofor As XmlNodeList

            nodelistsofor = xmldocsofor.SelectNodes("Carmonitor/tankolas/sofor")
            For Each nodesofor In nodelistsofor
                If Form1.ComboBox4.Items.IndexOf(nodesofor.InnerText) = -1 Then
                    Form1.ComboBox4.Items.Add(nodesofor.InnerText)
                End If
            Next
        Catch
            Form1.ComboBox4.Enabled = False
        End Try
    End Sub

    Private Sub Adatmodositasuzemanyag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ComboBox1 must be filled first, because every file path below is built from its
        ' selection.
        box1betoltese()
        If System.IO.File.Exists(Application.StartupPath & "\" & Me.ComboBox1.SelectedItem & "\tankolas.xml") Then
            box2betoltese()
            tablazatbetoltese()

            ' Editing stays disabled until an entry is picked in ComboBox2, whose handler enables
            ' both buttons.
            Me.Button1.Enabled = False
            Me.Button2.Enabled = False

            Me.ComboBox3.Items.Clear()

            Try
                Dim xmldocb As XmlDocument = New XmlDocument
                xmldocb.Load(Application.StartupPath & "\benzinkutak.xml")

                Dim nodeb As XmlNode
                Dim nodelistb As XmlNodeList

                ' The ComboBox3 choices come from benzinkutak.xml; if that file is missing the
                ' list simply stays empty.
                nodelistb = xmldocb.SelectNodes("Carmonitor/bkut/nev")
                For Each nodeb In nodelistb
                    Me.ComboBox3.Items.Add(nodeb.InnerText)
                Next

            Catch

            End Try
        Else
            MsgBox("Nincsenek módosítandó adatok!", vbExclamation + vbOKOnly)
        End If
    End Sub

    ''' <summary>
    ''' A new vehicle means a different file, so the grid and entry list are reloaded and every
    ''' editor is cleared.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        tablazatbetoltese()
        box2betoltese()
        ComboBox2.Text = ""

        Me.DateTimePicker1.Text = Nothing
        Me.ComboBox3.Text = Nothing
        Me.TextBox1.Clear()
        Me.TextBox2.Clear()
        Me.TextBox3.Clear()
        Me.TextBox4.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Clears the MistyRose marks left by a failed Button2 validation.
        Me.TextBox1.BackColor = System.Drawing.Color.Empty
        Me.TextBox2.BackColor = System.Drawing.Color.Empty
        Me.TextBox3.BackColor = System.Drawing.Color.Empty

        Button1.Enabled = True
        Button2.Enabled = True

        Dim xmldocument1t As String
        xmldocument1t = Application.StartupPath & "\" & Me.ComboBox1.SelectedItem & "\tankolas.xml"

        Dim xmldoc1t As XmlDocument = New XmlDocument
        xmldoc1t.Load(xmldocument1t)

        Dim node1t As XmlNode
        node1t = xmldoc1t.SelectSingleNode("/Carmonitor/tankolas[rogzitve='" & Me.ComboBox2.SelectedItem & "']")
        ' With no item selected, or no rogzitve matching it, there is nothing to show.
        If node1t Is Nothing Then Exit Sub
        Try
            ' Children are read by position: 0 date, 1 ComboBox3 value, then 2 to 4 into the three
            ' text boxes. A missing child stops the copy there.
            Me.DateTimePicker1.Text = node1t.ChildNodes(0).InnerText
            Me.ComboBox3.Text = node1t.ChildNodes(1).InnerText
            Me.TextBox1.Text = node1t.ChildNodes(2).InnerText
            Me.TextBox2.Text = node1t.ChildNodes(3).InnerText
            Me.TextBox3.Text = node1t.ChildNodes(4).InnerText
        Catch

        End Try
        ' If child 6 equals the chosen rogzites value, the entry has no driver and child 6 holds
        ' the timestamp. Otherwise child 6 is the driver, shown in TextBox4.
        If node1t.ChildNodes(6).InnerText = Me.ComboBox2.SelectedItem Then
            Me.TextBox4.Clear()
            Me.TextBox4.Enabled = False
            Me.Label6.Enabled = False
        Else
            Me.TextBox4.Enabled = True
            Me.Label6.Enabled = True
            Me.TextBox4.Text = node1t.ChildNodes(6).InnerText
        End If
    End Sub

    ''' <summary>
    ''' Saves the editors into the chosen entry, but only when all three text boxes are numeric.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.TextBox1.BackColor = System.Drawing.Color.Empty
        Me.TextBox2.BackColor = System.Drawing.Color.Empty
        Me.TextBox3.BackColor = System.Drawing.Color.Empty

        ' And does not short-circuit, so all three boxes are always checked.
        If IsNumeric(Me.TextBox1.Text) And IsNumeric(Me.TextBox2.Text) And IsNumeric(Me.TextBox3.Text) Then 'alap
            Dim xmldocument2t As String
            xmldocument2t = Application.StartupPath & "\" & Me.ComboBox1.SelectedItem & "\tankolas.xml"

            Dim xmldoc2t As XmlDocument = New XmlDocument
            xmldoc2t.Load(xmldocument2t)

            Dim node2t As XmlNode
            node2t = xmldoc2t.SelectSingleNode("/Carmonitor/tankolas[rogzitve='" & Me.ComboBox2.SelectedItem & "']")
            ' With no entry chosen, or none matching it, there is nothing to modify.
            If node2t Is Nothing Then Exit Sub

            'a rekord modósítása
            node2t.ChildNodes(0).InnerText = Me.DateTimePicker1.Text
            node2t.ChildNodes(1).InnerText = Me.ComboBox3.Text
            node2t.ChildNodes(2).InnerText = Me.TextBox1.Text
            node2t.ChildNodes(3).InnerText = Me.TextBox2.Text
            node2t.ChildNodes(4).InnerText = Me.TextBox3.Text
            ' Unit price is TextBox3 divided by TextBox2, rounded to one decimal; for example
            ' 12345 / 30.5 = 404.75… gives 404.8.
            node2t.ChildNodes(5).InnerText = Math.Round(CDbl(Me.TextBox3.Text) / CDbl(Me.TextBox2.Text), 1)

            ' The attribute fills the selection list and the element is used for lookup, so both
            ' get the same current time.
            Dim most As String = Date.Now
            node2t.Attributes("rogzites").Value = most
            ' TextBox4 being disabled marks a driverless entry, so the timestamp goes to child 6.
            ' Otherwise child 6 keeps the driver and child 7 gets the timestamp, matching the
            ' layout read in ComboBox2_SelectedIndexChanged.
            If Me.TextBox4.Enabled = False Then
                node2t.ChildNodes(6).InnerText = most
            Else
                node2t.ChildNodes(7).InnerText = most
                node2t.ChildNodes(6).InnerText = Me.TextBox4.Text
            End If
            xmldoc2t.Save(xmldocument2t)

            '---a kiírások ürítése
            Me.ComboBox2.Items.Clear()
            Me.ComboBox2.Text = Nothing

            box2betoltese()
            tablazatbetoltese()

            Me.DateTimePicker1.Text = Nothing
            Me.ComboBox3.Text = Nothing

            Me.TextBox1.Clear()
            Me.TextBox2.Clear()
            Me.TextBox3.Clear()
            Me.TextBox4.Clear()

            Try
                Form1.ComboBox4.Items.Clear()
                Form1.ComboBox4.Text = ""
                Dim xmldocsofor As XmlDocument = New XmlDocument
                xmldocsofor.Load(Application.StartupPath & "\" & Form1.ComboBox1.Text & "\tankolas.xml")

                Dim nodesofor As XmlNode
                Dim nodelistsofor As XmlNodeList

                nodelistsofor = xmldocsofor.SelectNodes("Carmonitor/tankolas/sofor")
                For Each nodesofor In nodelistsofor
                    If Form1.ComboBox4.Items.IndexOf(nodesofor.InnerText) = -1 Then
                        Form1.ComboBox4.Items.Add(nodesofor.InnerText)
                    End If
                Next
            Catch
                Form1.ComboBox4.Enabled = False
            End Try

        Else
            ' Each non-numeric box is marked separately, so the user sees exactly which fields
            ' failed.
            If IsNumeric(Me.TextBox1.Text) = False Then
                Me.TextBox1.BackColor = System.Drawing.Color.MistyRose
            End If
            If IsNumeric(Me.TextBox2.Text) = False Then
                Me.TextBox2.BackColor = System.Drawing.Color.MistyRose
            End If
            If IsNumeric(Me.TextBox3.Text) = False Then
                Me.TextBox3.BackColor = System.Drawing.Color.MistyRose
            End If

            MsgBox("Hiányos vagy helytelen adatok!", vbExclamation + vbOKOnly)
        End If
    End Sub

    ''' <summary>
    ''' On closing, a new Form1 instance is shown with the same vehicle selected.
    ''' </summary>
    Private Sub Adatmodositas_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim xuzemanyag As New Form1
        xuzemanyag.Show()
        xuzemanyag.WindowState = FormWindowState.Normal
        xuzemanyag.ComboBox1.SelectedItem = Me.ComboBox1.SelectedItem
    End Sub
End Class
