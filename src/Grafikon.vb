' Draws charts from the three data grids on Form1, each grafikon_* routine dumping one grid to a
' temporary XML file in the folder named by Form1.ComboBox1, with every comma turned into a dot.
' The selection handler then reads that file into a DataSet, binds it to Chart1 and deletes it.
' The radio buttons pick the data set (first fuel, service, second fuel) and refill ComboBox1 with
' chart kinds, and selecting index 0 triggers drawing. Because each file is deleted after use,
' every view writes its file again right before reading it, and a failed read disables the
' matching radio button and switches to another view.
Imports System
Imports System.IO
Imports System.Data
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization
Imports System.Xml
Imports System.Xml.Linq


Public Class Grafikon

  Sub New()
    ' This call is required by the designer.
    InitializeComponent()
    ' Add any initialization after the InitializeComponent() call.
  End Sub


  ''' <summary>
  ''' Builds a table with one untyped column per grid column, named after the column's Name rather
  ''' than its header text, and copies every grid row cell by cell by index. Any exception during
  ''' the copy makes the function return Nothing instead of a partial table.
  ''' </summary>
  Shared Function DataGridViewToDataTable(ByVal dtg As DataGridView, Optional ByVal DataTableName As String = "myDataTable") As DataTable
    Try

      Dim dt As New DataTable(DataTableName)
      ' define columns
      Dim lastIndex As Integer = dtg.ColumnCount - 1
      ' Column order in the table follows the grid's column collection, so index i below addresses
      ' the same column in both.
      For Each col As DataGridViewColumn In dtg.Columns
        Dim dc As New DataColumn
        dc.ColumnName = col.Name   'define the column name to the header name
        dt.Columns.Add(dc)

      Next
      ' add rows
      For Each row As DataGridViewRow In dtg.Rows
        Dim dr As DataRow = dt.NewRow
        ' With zero columns lastIndex is -1, so the loop body never runs and empty rows are still
        ' added, one per grid row.
        For i As Integer = 0 To lastIndex
          dr(i) = row.Cells(i).Value
        Next
        dt.Rows.Add(dr)

      Next

      Return dt

    Catch ex As Exception
      Return Nothing
    End Try
  End Function
  ''' <summary>
  ''' Exports Form1.DataGridView1 to grafikon_t.xml, but only when the vehicle folder already holds
  ''' tankolas.xml. Otherwise it disables RadioButton1 so the first-fuel view cannot be chosen.
  ''' </summary>
  Public Sub grafikon_t()

    If System.IO.File.Exists(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "tankolas.xml") = True Then

      Dim grafikon_t As String = Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_t.xml"
      ' The table is named "tankolas", which becomes the element name of every row in the written
      ' XML.
      DataGridViewToDataTable(Form1.DataGridView1, "tankolas").WriteXml(grafikon_t)

      Try

        ' The file is reopened for an in-place rewrite. The reader consumes the whole content
        ' first, and only then is the same stream reused for writing.
        Dim fs As FileStream = New FileStream(grafikon_t, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
        Dim sw As New System.IO.StreamWriter(fs, System.Text.Encoding.Unicode)
        Dim sr As New System.IO.StreamReader(fs)
        Dim strContent As String = sr.ReadToEnd()
        ' Every comma in the text is replaced, markup included, so a cell value such as "12,5" is
        ' stored as "12.5" before the chart reads it.
        strContent = strContent.Replace(",", ".")
        ' Rewinding and resizing the stream make the writer start at the beginning instead of
        ' appending after the text just read.
        fs.Position = 0
        fs.SetLength(strContent.Length)
        sw.Write(strContent)
        sw.Flush()
        sw.Close()
        fs.Close()

      Catch e As Exception
      End Try

    Else
      ' Reached only when the source file is missing. Disabling the button is the only signal,
      ' because nothing is written.
      RadioButton1.Enabled = False
    End If

  End Sub

  ''' <summary>
  ''' Same export as grafikon_t, but for Form1.DataGridView2 into grafikon_sz.xml, guarded by
  ''' szerviz.xml and disabling RadioButton2. The row table is still named "tankolas".
  ''' </summary>
  Public Sub grafikon_sz()

    If System.IO.File.Exists(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "szerviz.xml") = True Then

      Dim grafikon_sz As String = Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_sz.xml"
      DataGridViewToDataTable(Form1.DataGridView2, "tankolas").WriteXml(grafikon_sz)

      Try

        Dim fs As FileStream = New FileStream(grafikon_sz, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
        Dim sw As New System.IO.StreamWriter(fs, System.Text.Encoding.Unicode)
        Dim sr As New System.IO.StreamReader(fs)
        Dim strContent As String = sr.ReadToEnd()
        strContent = strContent.Replace(",", ".")
        fs.Position = 0
        fs.SetLength(strContent.Length)
        sw.Write(strContent)
        sw.Flush()
        sw.Close()
        fs.Close()

      Catch e As Exception
      End Try

    Else
      RadioButton2.Enabled = False
    End If

  End Sub
  ''' <summary>
  ''' Same export for Form1.DataGridView3 into grafikon_g.xml, guarded by gaz.xml. When that file is
  ''' missing, the second-fuel button is also relabelled as not dual-fuel.
  ''' </summary>
  Public Sub grafikon_g()

    If System.IO.File.Exists(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "gaz.xml") = True Then

      Dim grafikon_g As String = Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_g.xml"
      DataGridViewToDataTable(Form1.DataGridView3, "tankolas").WriteXml(grafikon_g)


      Try

        Dim fs As FileStream = New FileStream(grafikon_g, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
        Dim sw As New System.IO.StreamWriter(fs, System.Text.Encoding.Unicode)
        Dim sr As New System.IO.StreamReader(fs)
        Dim strContent As String = sr.ReadToEnd()
        strContent = strContent.Replace(",", ".")
        fs.Position = 0
        fs.SetLength(strContent.Length)
        sw.Write(strContent)
        sw.Flush()
        sw.Close()
        fs.Close()

      Catch e As Exception
      End Try

    Else
      RadioButton3.Enabled = False
      RadioButton3.Text = ("Nem kettős üzemű!")
    End If

  End Sub
  ''' <summary>
  ''' Runs all three exports first, so a radio button whose source file is missing is already
  ''' disabled before the labels are set from alapadatok.xml.
  ''' </summary>
  Private Sub Grafikon_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
    grafikon_t()
    grafikon_sz()
    grafikon_g()
    ' Setting the index can raise SelectedIndexChanged, which draws a chart for whichever radio
    ' button is checked at that moment.
    ComboBox1.SelectedIndex = 0

    ' XDocument.Load sits outside any Try, so a missing or malformed alapadatok.xml makes this
    ' handler throw.
    Dim xmlPath As String = Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "alapadatok.xml"
    Dim xdoc As XDocument = XDocument.Load(xmlPath)

    For Each xele As XElement In xdoc.Descendants("Carmonitor")
      ' Only Carmonitor elements that have children are used. If several exist, the last one
      ' decides the labels.
      If xele.HasElements = True Then
        RadioButton1.Text = "Tankolás" + " - " + xele.Element("Hajtóanyag").Value
        ' The second-fuel view stays available only when the fuel type read is exactly "Autógáz".
        ' Its button is then relabelled as petrol, and any other value disables it.
        If RadioButton1.Text = "Tankolás - Autógáz" Then
          RadioButton3.Text = "Tankolás - Benzin"
        Else
          RadioButton3.Enabled = False
          RadioButton3.Text = ("Nem kettős üzemű!")
        End If
      End If
    Next

  End Sub

  ''' <summary>
  ''' Each block below matches one combination of selected item and checked radio button. It
  ''' regenerates the temporary XML, binds Chart1's first series to the "datum" column and one value
  ''' column, sets the axis titles, chart type and series name, and then deletes the file. The
  ''' service blocks test only the item text, because only RadioButton2's handler adds those items.
  ''' </summary>
  Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    ' SelectedItem is compared with a string through late binding. When nothing is selected, no
    ' block matches.
    If ComboBox1.SelectedItem = "Üzemanyag ára" And RadioButton1.Checked = True Then
      grafikon_t()
      Try

        Dim ds_t As New DataSet("Tankolás")
        ds_t.ReadXml(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_t.xml")

        Chart1.DataSource = ds_t
        ' The column names used here must match the DataGridView1 column Names, because
        ' DataGridViewToDataTable named the XML elements after them.
        Chart1.Series(0).XValueMember = "datum"
        Chart1.Series(0).YValueMembers = "literenkent"
        With Chart1.ChartAreas(0)
          .AxisX.Title = "Dátum"
          .AxisY.Title = "Ft / Liter"
        End With
        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chart1.Series(0).Name = "Üzemanyag" & vbNewLine & "literenkénti ára"

        With Chart1.Titles(0)
          ' The title joins Form1's combo box text with three of its text boxes, so the text shows
          ' whatever Form1 currently holds.
          .Text = Form1.ComboBox1.Text + vbTab + " ( " + Form1.TextBox1.Text + " " + Form1.TextBox2.Text + " - " + Form1.TextBox4.Text + " )"

        End With
        Chart1.DataBind()
        Chart1.Update()

      Catch
        ' Checking RadioButton2 fires its handler, which refills the list and selects index 0.
        ' This handler then runs again for the service view before the checks below continue with
        ' the new selection.
        RadioButton1.Enabled = False
        RadioButton2.Checked = True
      End Try
      Try
        ' The temporary file is deleted even after a failed read. Kill errors, such as a file that
        ' was never written, are ignored.
        Kill(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_t.xml")
      Catch
      End Try
    End If

    If ComboBox1.SelectedItem = "Tankolás mennyisége" And RadioButton1.Checked = True Then
      grafikon_t()
      Try

        Dim ds_t As New DataSet("Tankolás")
        ds_t.ReadXml(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_t.xml")

        Chart1.DataSource = ds_t
        Chart1.Series(0).XValueMember = "datum"
        Chart1.Series(0).YValueMembers = "mennyiseg"
        With Chart1.ChartAreas(0)
          .AxisX.Title = "Dátum"
          .AxisY.Title = "Mennyiség (Liter)"
        End With
        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        Chart1.Series(0).Name = "Tankolás mennyisége"

        With Chart1.Titles(0)
          .Text = Form1.ComboBox1.Text + vbTab + " ( " + Form1.TextBox1.Text + " " + Form1.TextBox2.Text + " - " + Form1.TextBox4.Text + " )"

        End With
        Chart1.DataBind()
        Chart1.Update()
      Catch
        RadioButton1.Enabled = False
        RadioButton2.Checked = True
      End Try
      Try
        Kill(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_t.xml")
      Catch
      End Try
    End If

    If ComboBox1.SelectedItem = "Tankolás összege" And RadioButton1.Checked = True Then
      grafikon_t()
      Try

        Dim ds_t As New DataSet("Tankolás")
        ds_t.ReadXml(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_t.xml")

        Chart1.DataSource = ds_t
        Chart1.Series(0).XValueMember = "datum"
        Chart1.Series(0).YValueMembers = "összeg"
        With Chart1.ChartAreas(0)
          .AxisX.Title = "Dátum"
          .AxisY.Title = "Összeg (Ft)"
        End With
        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        Chart1.Series(0).Name = "Tankolás összege"

        With Chart1.Titles(0)
          .Text = Form1.ComboBox1.Text + vbTab + " ( " + Form1.TextBox1.Text + " " + Form1.TextBox2.Text + " - " + Form1.TextBox4.Text + " )"

        End With

        Chart1.DataBind()
        Chart1.Update()
      Catch
        RadioButton1.Enabled = False
        RadioButton2.Checked = True
      End Try
      Try
        Kill(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_t.xml")
      Catch
      End Try
    End If


    ' Second-fuel blocks mirror the first-fuel ones but read grafikon_g.xml, and they require
    ' RadioButton3 to be checked.
    If ComboBox1.SelectedItem = "Üzemanyag ára" And RadioButton3.Checked = True Then
      grafikon_g()
      Try

        Dim ds_g As New DataSet("Tankolás")
        ds_g.ReadXml(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_g.xml")

        Chart1.DataSource = ds_g
        Chart1.Series(0).XValueMember = "datum"
        Chart1.Series(0).YValueMembers = "literenkent"
        With Chart1.ChartAreas(0)
          .AxisX.Title = "Dátum"
          .AxisY.Title = "Ft / Liter"
        End With
        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chart1.Series(0).Name = "Üzemanyag" & vbNewLine & "literenkénti ára"

        With Chart1.Titles(0)
          .Text = Form1.ComboBox1.Text + vbTab + " ( " + Form1.TextBox1.Text + " " + Form1.TextBox2.Text + " - " + Form1.TextBox4.Text + " )"

        End With

        Chart1.DataBind()
        Chart1.Update()
      Catch
        ' On failure the second-fuel view is marked unavailable, and checking RadioButton1
        ' re-enters this handler through its CheckedChanged handler to draw the first-fuel price
        ' chart.
        RadioButton3.Enabled = False
        RadioButton3.Text = ("Nem kettős üzemű!")
        RadioButton1.Checked = True
      End Try
      Try
        Kill(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_g.xml")
      Catch
      End Try
    End If

    If ComboBox1.SelectedItem = "Tankolás mennyisége" And RadioButton3.Checked = True Then
      grafikon_g()
      Try

        Dim ds_g As New DataSet("Tankolás")
        ds_g.ReadXml(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_g.xml")

        Chart1.DataSource = ds_g
        Chart1.Series(0).XValueMember = "datum"
        Chart1.Series(0).YValueMembers = "mennyiseg"
        With Chart1.ChartAreas(0)
          .AxisX.Title = "Dátum"
          .AxisY.Title = "Mennyiség (Liter)"
        End With
        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        Chart1.Series(0).Name = "Tankolás mennyisége"

        With Chart1.Titles(0)
          .Text = Form1.ComboBox1.Text + vbTab + " ( " + Form1.TextBox1.Text + " " + Form1.TextBox2.Text + " - " + Form1.TextBox4.Text + " )"

        End With

        Chart1.DataBind()
        Chart1.Update()
      Catch
        RadioButton3.Enabled = False
        RadioButton3.Text = ("Nem kettős üzemű!")
        RadioButton1.Checked = True
      End Try
      Try
        Kill(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_g.xml")
      Catch
      End Try
    End If

    If ComboBox1.SelectedItem = "Tankolás összege" And RadioButton3.Checked = True Then
      grafikon_g()
      Try

        Dim ds_g As New DataSet("Tankolás")
        ds_g.ReadXml(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_g.xml")

        Chart1.DataSource = ds_g
        Chart1.Series(0).XValueMember = "datum"
        Chart1.Series(0).YValueMembers = "összeg"
        With Chart1.ChartAreas(0)
          .AxisX.Title = "Dátum"
          .AxisY.Title = "Összeg (Ft)"
        End With
        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        Chart1.Series(0).Name = "Tankolás összege"

        With Chart1.Titles(0)
          .Text = Form1.ComboBox1.Text + vbTab + " ( " + Form1.TextBox1.Text + " " + Form1.TextBox2.Text + " - " + Form1.TextBox4.Text + " )"

        End With

        Chart1.DataBind()
        Chart1.Update()
      Catch
        RadioButton3.Enabled = False
        RadioButton3.Text = ("Nem kettős üzemű!")
        RadioButton1.Checked = True
      End Try
      Try
        Kill(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_g.xml")
      Catch
      End Try
    End If

    ' The km reading and cost blocks both read grafikon_sz.xml, and they differ only in the value
    ' column and labels.
    If ComboBox1.SelectedItem = "KM óra szerint" Then
      grafikon_sz()
      Try

        Dim ds_sz As New DataSet("Szerviz")
        ds_sz.ReadXml(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_sz.xml")

        Chart1.DataSource = ds_sz
        Chart1.Series(0).XValueMember = "datum"
        Chart1.Series(0).YValueMembers = "kmora"
        With Chart1.ChartAreas(0)
          .AxisX.Title = "Dátum"
          .AxisY.Title = "KM óra állás"
        End With
        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        Chart1.Series(0).Name = "Szervizek a" & vbNewLine & "km óra állás alapján"

        With Chart1.Titles(0)
          .Text = Form1.ComboBox1.Text + vbTab + " ( " + Form1.TextBox1.Text + " " + Form1.TextBox2.Text + " - " + Form1.TextBox4.Text + " )"

        End With

        Chart1.DataBind()
        Chart1.Update()
      Catch
        ' After a failed service read, the view switches back to the first fuel unless its own
        ' read has failed already, and the service button stays disabled.
        MsgBox("Nincs szervíz adat!", MsgBoxStyle.Exclamation)
        If RadioButton1.Enabled Then RadioButton1.Checked = True
        RadioButton2.Enabled = False
      End Try
      Try
        Kill(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_sz.xml")
      Catch
      End Try
    End If

    ' On failure this block recovers the same way as the km-based block above.
    If ComboBox1.SelectedItem = "Összeg szerint" Then
      grafikon_sz()
      Try

        Dim ds_sz As New DataSet("Szerviz")
        ds_sz.ReadXml(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_sz.xml")

        Chart1.DataSource = ds_sz
        Chart1.Series(0).XValueMember = "datum"
        Chart1.Series(0).YValueMembers = "összeg"
        With Chart1.ChartAreas(0)
          .AxisX.Title = "Dátum"
          .AxisY.Title = "Összeg (Ft)"
        End With
        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        Chart1.Series(0).Name = "Szerviz összege"

        With Chart1.Titles(0)
          .Text = Form1.ComboBox1.Text + vbTab + " ( " + Form1.TextBox1.Text + " " + Form1.TextBox2.Text + " - " + Form1.TextBox4.Text + " )"

        End With

        Chart1.DataBind()
        Chart1.Update()
      Catch
        MsgBox("Nincs szervíz adat!", MsgBoxStyle.Exclamation)
        If RadioButton1.Enabled Then RadioButton1.Checked = True
        RadioButton2.Enabled = False
      End Try
      Try
        Kill(Application.StartupPath + "\" + Form1.ComboBox1.Text + "\" + "grafikon_sz.xml")
      Catch
      End Try
    End If


  End Sub

  ''' <summary>
  ''' Closing this form shows a new Form1 instance. The Form1 references used elsewhere in this
  ''' class go through the default instance, which is a different object.
  ''' </summary>
  Private Sub Grafikon_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Dim f1 As New Form1
    f1.Show()
    f1.WindowState = FormWindowState.Normal
  End Sub

  ''' <summary>
  ''' CheckedChanged also fires on unchecking, so the list is rebuilt only for the button that
  ''' became checked. Selecting index 0 then draws the price chart.
  ''' </summary>
  Private Sub RadioButton1_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
    If RadioButton1.Checked Then
      ComboBox1.Items.Clear()
      ComboBox1.Items.Add("Üzemanyag ára")
      ComboBox1.Items.Add("Tankolás mennyisége")
      ComboBox1.Items.Add("Tankolás összege")
      ComboBox1.SelectedIndex = 0
    End If
  End Sub

  ''' <summary>
  ''' Uses the same three items as RadioButton1. The selection handler decides between
  ''' grafikon_t.xml and grafikon_g.xml by which button is checked.
  ''' </summary>
  Private Sub RadioButton3_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged
    If RadioButton3.Checked Then
      ComboBox1.Items.Clear()
      ComboBox1.Items.Add("Üzemanyag ára")
      ComboBox1.Items.Add("Tankolás mennyisége")
      ComboBox1.Items.Add("Tankolás összege")
      ComboBox1.SelectedIndex = 0
    End If
  End Sub

  ''' <summary>
  ''' Service views offer only two chart kinds, and selecting index 0 draws the km reading chart at
  ''' once.
  ''' </summary>
  Private Sub RadioButton2_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
    If RadioButton2.Checked Then
      ComboBox1.Items.Clear()
      ComboBox1.Items.Add("KM óra szerint")
      ComboBox1.Items.Add("Összeg szerint")
      ComboBox1.SelectedIndex = 0
    End If
  End Sub
End Class
