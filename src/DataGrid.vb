' Builds a running summary table when the form loads. For each entry of Form1's ComboBox1 after
' the current selection, it rebinds DataGridView1 to that entry's tankolas.xml and DataGridView3
' to its gaz.xml. It then appends rows to DataGridView2: the Carmonitor details from
' alapadatok.xml, distance, refuelling counts, litres, total cost, cost per km, minimum and
' maximum unit price, and average consumption. When both files have rows, figures are labelled
' Benzin (DataGridView1) and Autógáz (DataGridView3); otherwise one unlabelled row is added.
' DataGridView2 is never cleared, so each entry's block stays, ending in a blank row, and the
' per-km figures re-read the distance from the row it was written to.
Imports System.Xml
Imports System.IO
Imports System.Data
Imports System.Xml.Linq
Public Class DataGrid

    ''' <summary>
    ''' Shows a newly created Form1 in normal state; this is a different object from the default
    ''' Form1 instance whose ComboBox1 DataGrid_Load walks through.
    ''' </summary>
    Private Sub DataGrid_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim F1 As New Form1
        F1.Show()
        F1.WindowState = FormWindowState.Normal

    End Sub
    Private Structure Cell
        Public rowIndex As Integer
        Public columnIndex As Integer
    End Structure
    ''' <summary>
    ''' Expects every ComboBox1 item to name a folder under the startup path holding alapadatok.xml,
    ''' because XDocument.Load throws if it is absent; tankolas.xml and gaz.xml are optional and
    ''' only add rows when present.
    ''' </summary>
    Private Sub DataGrid_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Walks the entries after the current selection: with 3 items and index 0 it processes
        ' items 1 and 2, with index -1 all three, and if the last item is already selected (or the
        ' list is empty) nothing runs.
        While Form1.ComboBox1.SelectedIndex <> Form1.ComboBox1.Items.Count - 1

            ' Advancing before loading leaves ComboBox1 on its last item afterwards, and any
            ' SelectedIndexChanged handler on Form1 runs at every step.
            Form1.ComboBox1.SelectedIndex += 1
            ' Unbinding first means a folder without one of the files shows no rows rather than
            ' the previous entry's data, which keeps the row-count checks below per entry.
            DataGridView1.DataSource = Nothing
            DataGridView3.DataSource = Nothing
            ' ComboBox1.Text is the item selected one line earlier, so each pass reads the folder
            ' of that item.
            If System.IO.File.Exists(Application.StartupPath & "\" & Form1.ComboBox1.Text & "\" & "gaz.xml") Then

                Dim DataSet1 As New DataSet("Tankolás")
                DataSet1.ReadXml(Application.StartupPath & "\" & Form1.ComboBox1.Text & "\" & "gaz.xml")
                Dim DTC As DataTableCollection = DataSet1.Tables
                ' Only the first table of the DataSet is bound, and the code below reads its
                ' columns by the names kmora, mennyiseg, összeg and literenkent, so the XML must
                ' provide elements with those names.
                Dim DV As DataView = New DataView(DTC.Item(0))
                Dim BS As New BindingSource
                BS.DataSource = DV
                DataGridView3.DataSource = BS

                ' A Nothing filter shows every row of the view.
                BS.Filter = Nothing
            End If
            If System.IO.File.Exists(Application.StartupPath & "\" & Form1.ComboBox1.Text & "\" & "tankolas.xml") Then

                Dim DataSet1 As New DataSet("Tankolás")
                DataSet1.ReadXml(Application.StartupPath & "\" & Form1.ComboBox1.Text & "\" & "tankolas.xml")
                Dim DTC As DataTableCollection = DataSet1.Tables
                Dim DV As DataView = New DataView(DTC.Item(0))
                Dim BS As New BindingSource
                BS.DataSource = DV
                DataGridView1.DataSource = BS

                BS.Filter = Nothing
            End If

            Dim xmlPath As String
            xmlPath = Application.StartupPath & "\" & Form1.ComboBox1.SelectedItem & "\alapadatok.xml"

            Dim Xdoc As XDocument = XDocument.Load(xmlPath)

            ' Each Carmonitor element that has child elements adds one row; a missing Rendszám,
            ' Gyártó or Típus child makes Element return Nothing and .Value throw.
            For Each q In Xdoc.Descendants("Carmonitor")
                If q.HasElements Then
                    DataGridView2.ColumnCount = 2

                    DataGridView2.ColumnHeadersVisible = False
                    DataGridView2.Columns(0).Width = "179"
                    DataGridView2.Columns(1).Width = "140"
                    DataGridView2.Columns(0).DefaultCellStyle.BackColor = SystemColors.Control
                    DataGridView2.Columns(1).DefaultCellStyle.BackColor = SystemColors.Control

                    DataGridView2.Rows.Add(q.Element("Rendszám").Value, q.Element("Gyártó").Value & " " & q.Element("Típus").Value)
                End If
            Next

            ' Taken before the distance row is added, so it is the index the distance row
            ' receives; the cost-per-km and consumption sections read the distance back from this
            ' row.
            Dim kmRow As Integer = DataGridView2.Rows.Count

            ' With both files loaded, distance spans the highest reading of either grid down to
            ' the lowest: petrol 1000–5000 and LPG 1200–5300 give 5300 - 1000 = 4300 km.
            If DataGridView3.Rows.Count > 0 And DataGridView1.Rows.Count > 0 Then
                ' CInt rounds each reading to a whole number and throws if a cell is not numeric;
                ' the IsNewRow check drops the grid's blank entry row.
                Dim km1q = From r As DataGridViewRow In DataGridView1.Rows Where Not r.IsNewRow Select CInt(r.Cells("kmora").Value)
                Dim km1 = km1q.Max()
                Dim km1min = km1q.Min()
                Dim km2q = From r As DataGridViewRow In DataGridView3.Rows Where Not r.IsNewRow Select CInt(r.Cells("kmora").Value)
                Dim km2 = km2q.Max()
                Dim km2min = km2q.Min()
                If km1 >= km2 Then
                    If km1min <= km2min Then
                        DataGridView2.Rows.Add("Megtett út", km1 - km1min & " km")
                    Else
                        DataGridView2.Rows.Add("Megtett út", km1 - km2min & " km")
                    End If
                Else
                    If km1min <= km2min Then
                        DataGridView2.Rows.Add("Megtett út", km2 - km1min & " km")
                    Else
                        DataGridView2.Rows.Add("Megtett út", km2 - km2min & " km")
                    End If
                End If
            Else
                ' At most one of these two blocks runs here, because the case with both grids
                ' filled was handled above; with neither, no distance row is added.
                If DataGridView1.Rows.Count > 0 Then
                    Dim km1q = From r As DataGridViewRow In DataGridView1.Rows Where Not r.IsNewRow Select CInt(r.Cells("kmora").Value)
                    Dim km1 = km1q.Max()
                    Dim km1min = km1q.Min()

                    DataGridView2.Rows.Add("Megtett út", km1 - km1min & " km")

                End If
                If DataGridView3.Rows.Count > 0 Then
                    Dim km2q = From r As DataGridViewRow In DataGridView3.Rows Where Not r.IsNewRow Select CInt(r.Cells("kmora").Value)
                    Dim km2 = km2q.Max()
                    Dim km2min = km2q.Min()

                    DataGridView2.Rows.Add("Megtett út", km2 - km2min & " km")
                End If
            End If

            ' The counts are the grids' Rows.Count, taken as they stand, without the IsNewRow
            ' filter used by the LINQ queries.
            If DataGridView3.Rows.Count > 0 And DataGridView1.Rows.Count > 0 Then
                Dim tankszam As Integer
                tankszam = DataGridView1.Rows.Count
                Dim tankszam2 As Integer
                tankszam2 = DataGridView3.Rows.Count
                DataGridView2.Rows.Add("Tankolások száma (Benzin)", tankszam & " db")
                DataGridView2.Rows.Add("Tankolások száma (Autógáz)", tankszam2 & " db")
            Else
                If DataGridView1.Rows.Count > 0 Then
                    Dim tankszam3 As Integer
                    tankszam3 = DataGridView1.Rows.Count

                    DataGridView2.Rows.Add("Tankolások száma", tankszam3 & " db")
                End If
                If DataGridView3.Rows.Count > 0 Then
                    Dim tankszam4 As Integer
                    tankszam4 = DataGridView3.Rows.Count
                    DataGridView2.Rows.Add("Tankolások száma", tankszam4 & " db")
                End If
            End If
            If DataGridView3.Rows.Count > 0 And DataGridView1.Rows.Count > 0 Then
                Dim liter As Double = 0
                ' Cell values are Objects converted to Double on addition, so an empty or
                ' non-numeric mennyiseg cell throws instead of being skipped.
                For i As Integer = 0 To DataGridView1.RowCount - 1
                    liter = liter + DataGridView1.Rows(i).Cells("mennyiseg").Value
                Next i
                Dim liter2 As Double = 0
                For i As Integer = 0 To DataGridView3.RowCount - 1
                    liter2 = liter2 + DataGridView3.Rows(i).Cells("mennyiseg").Value
                Next i
                DataGridView2.Rows.Add("Tankolások mennyisége (Benzin)", liter & " liter")
                DataGridView2.Rows.Add("Tankolások mennyisége (Autógáz)", liter2 & " liter")
            Else
                If DataGridView1.Rows.Count > 0 Then
                    Dim liter As Double = 0
                    For i As Integer = 0 To DataGridView1.RowCount - 1
                        liter = liter + DataGridView1.Rows(i).Cells("mennyiseg").Value
                    Next i
                    DataGridView2.Rows.Add("Tankolások mennyisége", liter & " liter")
                End If
                If DataGridView3.Rows.Count > 0 Then
                    Dim liter2 As Double = 0
                    For i As Integer = 0 To DataGridView3.RowCount - 1
                        liter2 = liter2 + DataGridView3.Rows(i).Cells("mennyiseg").Value
                    Next i
                    DataGridView2.Rows.Add("Tankolások mennyisége", liter2 & " liter")
                End If
            End If

            If DataGridView3.Rows.Count > 0 And DataGridView1.Rows.Count > 0 Then
                Dim ossz As Double = 0
                For i As Integer = 0 To DataGridView1.RowCount - 1
                    ossz = ossz + DataGridView1.Rows(i).Cells("összeg").Value
                Next i
                Dim ossz2 As Double = 0
                For i As Integer = 0 To DataGridView3.RowCount - 1
                    ossz2 = ossz2 + DataGridView3.Rows(i).Cells("összeg").Value
                Next i
                ' The total is rounded to whole units and formatted with the current culture's
                ' currency format; where that culture writes decimals as ",00", the suffix is
                ' removed, so 12344.6 shows without decimals as 12345.
                DataGridView2.Rows.Add("Tankolások összege (Benzin)", Math.Round(ossz, 0).ToString("c").Replace(",00", ""))
                DataGridView2.Rows.Add("Tankolások összege (Autógáz)", Math.Round(ossz2, 0).ToString("c").Replace(",00", ""))
            Else
                If DataGridView1.Rows.Count > 0 Then
                    Dim ossz As Double = 0
                    For i As Integer = 0 To DataGridView1.RowCount - 1
                        ossz = ossz + DataGridView1.Rows(i).Cells("összeg").Value
                    Next i
                    DataGridView2.Rows.Add("Tankolások összege", Math.Round(ossz, 0).ToString("c").Replace(",00", ""))
                End If
                If DataGridView3.Rows.Count > 0 Then
                    Dim ossz2 As Double = 0
                    For i As Integer = 0 To DataGridView3.RowCount - 1
                        ossz2 = ossz2 + DataGridView3.Rows(i).Cells("összeg").Value
                    Next i
                    DataGridView2.Rows.Add("Tankolások összege", Math.Round(ossz2, 0).ToString("c").Replace(",00", ""))
                End If

            End If

            If DataGridView3.Rows.Count > 0 And DataGridView1.Rows.Count > 0 Then
                ' The distance is recovered by stripping " km" from the text written to row kmRow;
                ' the string is converted to a number when it is used in the division.
                Dim km1 As String = DataGridView2.Rows(kmRow).Cells(1).Value.Replace(" km", "")
                Dim ossz As Double = 0
                For i As Integer = 0 To DataGridView1.RowCount - 1
                    ossz = ossz + DataGridView1.Rows(i).Cells("összeg").Value
                Next i
                Dim ossz2 As Double = 0
                For i As Integer = 0 To DataGridView3.RowCount - 1
                    ossz2 = ossz2 + DataGridView3.Rows(i).Cells("összeg").Value
                Next i
                ' Combined cost divided by distance, to two decimals: 215000 over 4300 km gives 50
                ' per km. These are Double operations, so a zero distance yields infinity or NaN
                ' rather than an exception.
                DataGridView2.Rows.Add("KM költség", Math.Round((ossz + ossz2) / km1, 2).ToString("c"))
            Else
                If DataGridView1.Rows.Count > 0 Then
                    ' Same read-back as above; with only one file loaded the distance row holds
                    ' that grid's own max minus min.
                    Dim km1 As String = DataGridView2.Rows(kmRow).Cells(1).Value.Replace(" km", "")
                    Dim ossz As Double = 0
                    For i As Integer = 0 To DataGridView1.RowCount - 1
                        ossz = ossz + DataGridView1.Rows(i).Cells("összeg").Value
                    Next i
                    DataGridView2.Rows.Add("KM költség", Math.Round(ossz / km1, 2).ToString("c"))
                End If
                If DataGridView3.Rows.Count > 0 Then
                    Dim km2 As String = DataGridView2.Rows(kmRow).Cells(1).Value.Replace(" km", "")
                    Dim ossz2 As Double = 0
                    For i As Integer = 0 To DataGridView3.RowCount - 1
                        ossz2 = ossz2 + DataGridView3.Rows(i).Cells("összeg").Value
                    Next i
                    DataGridView2.Rows.Add("KM költség", Math.Round(ossz2 / km2, 2).ToString("c"))
                End If
            End If

            If DataGridView3.Rows.Count > 0 And DataGridView1.Rows.Count > 0 Then
                Dim ar As Integer
                Dim ar2 As Integer
                ' CInt rounds each litre price to a whole number before Min, so fractional prices
                ' lose their decimals, and the minimum of each grid is reported separately.
                ar = (From r As DataGridViewRow In DataGridView1.Rows Where Not r.IsNewRow Select CInt(r.Cells("literenkent").Value)).Min()
                ar2 = (From r As DataGridViewRow In DataGridView3.Rows Where Not r.IsNewRow Select CInt(r.Cells("literenkent").Value)).Min()
                DataGridView2.Rows.Add("Üzemanyagár Min. (Benzin)", ar.ToString("c").Replace(",00", ""))
                DataGridView2.Rows.Add("Üzemanyagár Min. (Autógáz)", ar2.ToString("c").Replace(",00", ""))
            Else
                If DataGridView1.Rows.Count > 0 Then
                    Dim ar3 As Integer
                    ar3 = (From r As DataGridViewRow In DataGridView1.Rows Where Not r.IsNewRow Select CInt(r.Cells("literenkent").Value)).Min()
                    DataGridView2.Rows.Add("Üzemanyagár Min.", ar3.ToString("c").Replace(",00", ""))

                End If
                If DataGridView3.Rows.Count > 0 Then
                    Dim ar4 As Integer
                    ar4 = (From r As DataGridViewRow In DataGridView3.Rows Where Not r.IsNewRow Select CInt(r.Cells("literenkent").Value)).Min()
                    DataGridView2.Rows.Add("Üzemanyagár Min.", ar4.ToString("c").Replace(",00", ""))
                End If
            End If
            If DataGridView3.Rows.Count > 0 And DataGridView1.Rows.Count > 0 Then
                Dim ar5 As Integer
                Dim ar6 As Integer
                ' Maximum unit price per grid, with the same whole-number rounding and ",00"
                ' removal as the minimum rows.
                ar5 = (From r As DataGridViewRow In DataGridView1.Rows Where Not r.IsNewRow Select CInt(r.Cells("literenkent").Value)).Max()
                ar6 = (From r As DataGridViewRow In DataGridView3.Rows Where Not r.IsNewRow Select CInt(r.Cells("literenkent").Value)).Max()
                DataGridView2.Rows.Add("Üzemanyagár Max. (Benzin)", ar5.ToString("c").Replace(",00", ""))
                DataGridView2.Rows.Add("Üzemanyagár Max. (Autógáz)", ar6.ToString("c").Replace(",00", ""))
            Else
                If DataGridView1.Rows.Count > 0 Then
                    Dim ar7 As Integer

                    ar7 = (From r As DataGridViewRow In DataGridView1.Rows Where Not r.IsNewRow Select CInt(r.Cells("literenkent").Value)).Max()


                    DataGridView2.Rows.Add("Üzemanyagár Max.", ar7.ToString("c").Replace(",00", ""))

                End If
                If DataGridView3.Rows.Count > 0 Then
                    Dim ar8 As Integer

                    ar8 = (From r As DataGridViewRow In DataGridView3.Rows Where Not r.IsNewRow Select CInt(r.Cells("literenkent").Value)).Max()


                    DataGridView2.Rows.Add("Üzemanyagár Max.", ar8.ToString("c").Replace(",00", ""))
                End If
            End If

            If DataGridView3.Rows.Count > 0 And DataGridView1.Rows.Count > 0 Then
                Dim km1 As String = DataGridView2.Rows(kmRow).Cells(1).Value.Replace(" km", "")
                Dim liter As Double = 0
                For i As Integer = 0 To DataGridView1.RowCount - 1
                    liter = liter + DataGridView1.Rows(i).Cells("mennyiseg").Value
                Next i
                Dim liter2 As Double = 0
                For i As Integer = 0 To DataGridView3.RowCount - 1
                    liter2 = liter2 + DataGridView3.Rows(i).Cells("mennyiseg").Value
                Next i
                ' Average consumption combines both fuels: (300 + 0) litres over 4300 km gives 300
                ' / 4300 * 100 ≈ 6.98 l/100 km.
                DataGridView2.Rows.Add("Átlagfogyasztás", Math.Round(((liter + liter2) / km1) * 100, 2) & " l/100 km")
            Else
                If DataGridView1.Rows.Count > 0 Then
                    Dim km1 As String = DataGridView2.Rows(kmRow).Cells(1).Value.Replace(" km", "")
                    Dim liter As Double = 0
                    For i As Integer = 0 To DataGridView1.RowCount - 1
                        liter = liter + DataGridView1.Rows(i).Cells("mennyiseg").Value
                    Next i
                    ' Single-file case: that grid's litres divided by the distance stored in row
                    ' kmRow, scaled to 100 km and rounded to two decimals.
                    DataGridView2.Rows.Add("Átlagfogyasztás", Math.Round((liter / km1) * 100, 2) & " l/100 km")
                End If
                If DataGridView3.Rows.Count > 0 Then
                    Dim km2 As String = DataGridView2.Rows(kmRow).Cells(1).Value.Replace(" km", "")
                    Dim liter2 As Double = 0
                    For i As Integer = 0 To DataGridView3.RowCount - 1
                        liter2 = liter2 + DataGridView3.Rows(i).Cells("mennyiseg").Value
                    Next i
                    DataGridView2.Rows.Add("Átlagfogyasztás", Math.Round((liter2 / km2) * 100, 2) & " l/100 km")
                End If
            End If

            ' A blank row separates this entry's block from the next one, since DataGridView2
            ' keeps all blocks.
            DataGridView2.Rows.Add("", "")

        End While
    End Sub
End Class
