''' <summary>
''' Lets the user browse and delete route records kept in utvonalak.xml beside the executable. On
''' load, if the file exists, the combo box is filled with each record's rogzites attribute and the
''' grid is bound to the file's utvonal rows; otherwise a message is shown. Picking a combo item
''' finds the utvonal element whose rogzitve child equals that text and shows its first six child
''' values in the text boxes. Button1 removes that element, saves the file and rebuilds both lists.
''' Closing the form opens a new Form1.
''' </summary>
Public Class Adatmodositasutv
    Private Sub utvonaltablazat()
        Try
            Dim ds As New DataSet("Utvonalak")
            ds.ReadXml(Application.StartupPath + "\utvonalak.xml")
            DataGridView4.DataSource = ds
            DataGridView4.DataMember = "utvonal"
            ' ReadXml without a schema makes every column a string, so this descending sort is by
            ' text, not by time.
            DataGridView4.Sort(DataGridView4.Columns.Item("rogzitve"), System.ComponentModel.ListSortDirection.Descending)
            DataGridView4.Columns("datum").HeaderText = "dátum"
            DataGridView4.Columns("gepkocsi").HeaderText = "gépkocsi"
            DataGridView4.Columns("start").HeaderText = "kiindulás"
            DataGridView4.Columns("finish").HeaderText = "úticél"
            DataGridView4.Columns("sofor").HeaderText = "sofőr neve"
            DataGridView4.Columns("megtettkm").HeaderText = "megtett km"
            DataGridView4.Columns("koltseg").HeaderText = "várható költség"
            DataGridView4.Columns("rogzitve").HeaderText = "rögzítve"
            DataGridView4.Size = New System.Drawing.Size(684, 184)
            DataGridView4.Columns("datum").Width = "74"
            DataGridView4.Columns("gepkocsi").Width = "60"
            DataGridView4.Columns("start").Width = "150"
            DataGridView4.Columns("finish").Width = "150"
            DataGridView4.Columns("sofor").Width = "80"
            DataGridView4.Columns("megtettkm").Width = "50"
            DataGridView4.Columns("koltseg").Width = "60"
            DataGridView4.Columns("rogzitve").Width = "120"
            DataGridView4.Columns("rogzites").Visible = False
        Catch
            ' Any failure above lands here, including a missing file or column, and the grid is
            ' unbound and disabled rather than left half configured.
            DataGridView4.DataMember = ""
            DataGridView4.DataSource = Nothing
            DataGridView4.Enabled = False
        End Try
    End Sub
    Private Sub box2betoltese()
        Try
            Dim xmldoc As New Xml.XmlDocument
            xmldoc.Load(Application.StartupPath + "\utvonalak.xml")
            ComboBox2.Items.Clear()
            For Each node As Xml.XmlAttribute In xmldoc.SelectNodes("/Carmonitor/utvonal/@rogzites")
                ComboBox2.Items.Add(node.InnerText)
            Next
            ' The adapter wraps the combo's own item collection, so Sort then Reverse reorder the
            ' items in place: "b", "a", "c" become "c", "b", "a".
            Dim sortedTags = ArrayList.Adapter(ComboBox2.Items)
            sortedTags.Sort()
            sortedTags.Reverse()
            ' An empty list means no records remain, so the file is deleted and the delete buttons
            ' here and on the default Form1 instance are disabled; failures are ignored.
            If ComboBox2.Items.Count = 0 Then
                Try
                    Kill(Application.StartupPath + "\utvonalak.xml")
                    Button1.Enabled = False
                    Form1.Button19.Enabled = False
                    Form1.Button21.Enabled = False
                Catch
                End Try
            End If
        Catch
        End Try
    End Sub

    
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' választott elem keresése az xmlben és eltüntetése
        Dim xmldoc As New Xml.XmlDocument
        xmldoc.Load(Application.StartupPath + "\utvonalak.xml")
        ' The selected text is placed directly into the XPath literal, and only the first matching
        ' element is removed.
        Dim node As Xml.XmlNode = xmldoc.SelectSingleNode("/Carmonitor/utvonal[rogzitve='" & ComboBox2.SelectedItem & "']")
        If node Is Nothing = False Then
            node.ParentNode.RemoveChild(node)
        End If
        ' The file is rewritten even when no element matched.
        xmldoc.Save(Application.StartupPath + "\utvonalak.xml")
        ' The grid is reloaded before the combo, because box2betoltese may delete the file once
        ' the last record is gone.
        utvonaltablazat()
        ComboBox2.Items.Clear()
        ComboBox2.Text = Nothing
        box2betoltese()
        TextBox1.Clear()
        TextBox2.Clear()
        TextBox3.Clear()
        TextBox4.Clear()
        TextBox5.Clear()
        TextBox6.Clear()
    End Sub

    Private Sub Adatmodositasutv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both loaders run only when the file exists; otherwise the message is shown and nothing
        ' is bound.
        If IO.File.Exists(Application.StartupPath + "\utvonalak.xml") Then box2betoltese() : utvonaltablazat() Else MsgBox("Nincsenek adatok!", MsgBoxStyle.Exclamation) : Exit Sub
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' a választott elem rögzítési idejének lekérdezése
        Dim path As String = Application.StartupPath + "\utvonalak.xml"
        Dim xmldoc As New Xml.XmlDocument
        xmldoc.Load(path)
        ' With no item selected, or no rogzitve matching it, there is nothing to show.
        Dim node2 As Xml.XmlNode = xmldoc.SelectSingleNode("/Carmonitor/utvonal[rogzitve='" & ComboBox2.SelectedItem & "']")
        If node2 Is Nothing Then Exit Sub
        ' Children are read by position, so each utvonal must keep the same child order for these
        ' boxes to get the right fields.
        TextBox6.Text = node2.ChildNodes.Item(0).InnerText
        TextBox5.Text = node2.ChildNodes.Item(1).InnerText
        TextBox1.Text = node2.ChildNodes.Item(2).InnerText
        TextBox2.Text = node2.ChildNodes.Item(3).InnerText
        TextBox3.Text = node2.ChildNodes.Item(4).InnerText
        TextBox4.Text = node2.ChildNodes.Item(5).InnerText
    End Sub

    Private Sub Adatmodositasutv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A new Form1 instance is shown, separate from the default Form1 whose buttons
        ' box2betoltese disables.
        Dim yForm As New Form1
        yForm.Show()
        yForm.WindowState = FormWindowState.Normal
    End Sub
End Class
