' Stand-in for Excel's automation object (ProgId Excel.Application): the members Adatlap's export calls late-bound; SaveAs writes an Excel 2003 XML workbook.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Xml

<ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks
End Class

Public Class Workbooks
    ''' <summary>
    ''' Template is ignored, and the result always holds the single sheet "Sheet1"; Excel uses
    ''' Template to base the new workbook on a file or a sheet type.
    ''' </summary>
    Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
        Return New Workbook
    End Function
End Class

Public Class Workbook
    Private ReadOnly sheets As New List(Of Worksheet) From {New Worksheet("Sheet1")}

    ''' <summary>A sheet by its 1-based number.</summary>
    Public ReadOnly Property Worksheets(ByVal Index As Object) As Worksheet
        Get
            ' Only a number works as the index here, since CInt of a sheet name such as "Sheet1"
            ' throws an InvalidCastException; Excel also accepts the sheet's name.
            Return sheets(CInt(Index) - 1)
        End Get
    End Property

    ''' <summary>
    ''' Close does nothing in this stub; in Excel it closes the workbook and removes it from
    ''' Workbooks.
    ''' </summary>
    Public Sub Close()
    End Sub

    ''' <summary>Writes the workbook as SpreadsheetML (Excel 2003 XML): values, fonts, alignments, borders, number formats, column widths.</summary>
    Public Sub SaveAs(ByVal Filename As Object)
        ' The output is always SpreadsheetML, whatever extension Filename has, because no
        ' FileFormat argument is taken; Excel picks the format from FileFormat or its default save
        ' format.
        Const ns As String = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Dim styles As New List(Of String) ' style markup; its ID is "s" & position
        Using w As XmlWriter = XmlWriter.Create(CStr(Filename), New XmlWriterSettings With {.Indent = True})
            w.WriteStartDocument()
            w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
            w.WriteStartElement("Workbook", ns)
            w.WriteAttributeString("xmlns", "ss", Nothing, ns)
            For Each sheet As Worksheet In sheets
                For Each c As Cell In sheet.Cells.Values
                    If Not styles.Contains(c.Style()) Then styles.Add(c.Style())
                Next
            Next
            w.WriteStartElement("", "Styles", ns)
            For i As Integer = 0 To styles.Count - 1
                w.WriteStartElement("", "Style", ns)
                w.WriteAttributeString("ss", "ID", ns, "s" & i)
                w.WriteRaw(styles(i))
                w.WriteEndElement()
            Next
            w.WriteEndElement()
            For Each sheet As Worksheet In sheets
                w.WriteStartElement("", "Worksheet", ns)
                w.WriteAttributeString("ss", "Name", ns, sheet.Name)
                w.WriteStartElement("", "Table", ns)
                For Each col As KeyValuePair(Of Integer, Double) In sheet.Widths.OrderBy(Function(p) p.Key)
                    w.WriteStartElement("", "Column", ns)
                    w.WriteAttributeString("ss", "Index", ns, col.Key.ToString(inv))
                    ' Characters to points, as Excel converts them (7 px a character plus 5 px padding).
                    w.WriteAttributeString("ss", "Width", ns, ((col.Value * 7 + 5) * 0.75).ToString(inv))
                    w.WriteEndElement()
                Next
                For Each row In sheet.Cells.GroupBy(Function(p) p.Key.Item1).OrderBy(Function(g) g.Key)
                    w.WriteStartElement("", "Row", ns)
                    w.WriteAttributeString("ss", "Index", ns, row.Key.ToString(inv))
                    For Each p In row.OrderBy(Function(q) q.Key.Item2)
                        w.WriteStartElement("", "Cell", ns)
                        w.WriteAttributeString("ss", "Index", ns, p.Key.Item2.ToString(inv))
                        w.WriteAttributeString("ss", "StyleID", ns, "s" & styles.IndexOf(p.Value.Style()))
                        If p.Value.Value IsNot Nothing Then
                            Dim text As String = Convert.ToString(p.Value.Value, CultureInfo.CurrentCulture)
                            Dim d As Double
                            ' Like typing into a cell: text that reads as a number becomes a number.
                            Dim isNumber As Boolean = Double.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, d) AndAlso Not Double.IsNaN(d) AndAlso Not Double.IsInfinity(d)
                            w.WriteStartElement("", "Data", ns)
                            w.WriteAttributeString("ss", "Type", ns, If(isNumber, "Number", "String"))
                            w.WriteString(If(isNumber, d.ToString("R", inv), text))
                            w.WriteEndElement()
                        End If
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
                w.WriteEndElement()
            Next
            w.WriteEndElement()
        End Using
    End Sub
End Class

Public Class Worksheet
    Friend ReadOnly Name As String
    Friend ReadOnly Cells As New Dictionary(Of Tuple(Of Integer, Integer), Cell)
    Friend ReadOnly Widths As New Dictionary(Of Integer, Double)

    Friend Sub New(ByVal name As String)
        Me.Name = name
    End Sub

    Public ReadOnly Property Range(ByVal Cell1 As Object) As Range
        Get
            Return New Range(Me, CStr(Cell1))
        End Get
    End Property

    Public ReadOnly Property Columns(ByVal Index As Object) As Range
        Get
            Return New Range(Me, CStr(Index))
        End Get
    End Property

    Friend Function GetCell(ByVal row As Integer, ByVal col As Integer, ByVal create As Boolean) As Cell
        Dim key As Tuple(Of Integer, Integer) = Tuple.Create(row, col)
        Dim c As Cell = Nothing
        If Not Cells.TryGetValue(key, c) AndAlso create Then
            c = New Cell
            Cells(key) = c
        End If
        Return c
    End Function
End Class

''' <summary>What one cell holds.</summary>
Friend Class Cell
    Public Value As Object
    Public Bold As Boolean
    Public Size As Double = 10
    Public HorizontalAlignment As Object
    Public VerticalAlignment As Object
    Public NumberFormat As Object
    Public Edges(3) As Integer ' border weight (Excel's XlBorderWeight) at Left, Top, Right, Bottom; 0 none

    ''' <summary>The SpreadsheetML style markup of the cell.</summary>
    Friend Function Style() As String
        Const ss As String = " ss:" ' the ss prefix is declared on the Workbook element
        Dim s As String = ""
        Dim h As String = AlignName(HorizontalAlignment, {"General", "Left", "Center", "Right"})
        Dim v As String = AlignName(VerticalAlignment, {"Top", "Center", "Bottom"})
        If h IsNot Nothing OrElse v IsNot Nothing Then
            s &= "<Alignment" & If(h Is Nothing, "", ss & "Horizontal=""" & h & """") & If(v Is Nothing, "", ss & "Vertical=""" & v & """") & "/>"
        End If
        Dim names() As String = {"Left", "Top", "Right", "Bottom"}
        Dim b As String = ""
        For i As Integer = 0 To 3
            If Edges(i) <> 0 Then
                ' xlThin 2 -> SpreadsheetML 1
                b &= "<Border" & ss & "Position=""" & names(i) & """ ss:LineStyle=""Continuous"" ss:Weight=""" & Edges(i) - 1 & """/>"
            End If
        Next
        If b <> "" Then s &= "<Borders>" & b & "</Borders>"
        s &= "<Font" & ss & "Size=""" & Size.ToString(CultureInfo.InvariantCulture) & """" & If(Bold, " ss:Bold=""1""", "") & "/>"
        If NumberFormat IsNot Nothing Then s &= "<NumberFormat" & ss & "Format=""" & Security.SecurityElement.Escape(CStr(NumberFormat)) & """/>"
        Return s
    End Function

    ''' <summary>Excel's short alignment codes (1, 2, 3...).</summary>
    Private Shared Function AlignName(ByVal code As Object, ByVal shortNames() As String) As String
        If code Is Nothing Then Return Nothing
        Return shortNames(CInt(code) - 1)
    End Function
End Class

Public Class Range
    Private ReadOnly sheet As Worksheet
    Private r1, c1, r2, c2 As Integer

    Friend Sub New(ByVal sheet As Worksheet, ByVal address As String)
        Me.sheet = sheet
        Dim parts() As String = address.Replace("$", "").ToUpperInvariant().Split(":"c)
        Parse(parts(0), r1, c1)
        Parse(parts(parts.Length - 1), r2, c2)
        ' A whole column ("A:A") or row ("1:1") spans the sheet (Excel 2003 size).
        If r1 = 0 Then r1 = 1 : r2 = 65536
        If c1 = 0 Then c1 = 1 : c2 = 256
    End Sub

    Private Shared Sub Parse(ByVal cellRef As String, ByRef row As Integer, ByRef col As Integer)
        For Each ch As Char In cellRef
            ' No character is checked here, so any non-letter is added as a digit and a malformed
            ' address still yields a range; Excel raises an error for an invalid reference.
            If Char.IsLetter(ch) Then col = col * 26 + AscW(ch) - 64 Else row = row * 10 + AscW(ch) - 48
        Next
    End Sub

    Friend Iterator Function All() As IEnumerable(Of Cell)
        For r As Integer = r1 To r2
            For c As Integer = c1 To c2
                Yield sheet.GetCell(r, c, True)
            Next
        Next
    End Function

    Friend Function First() As Cell
        Return If(sheet.GetCell(r1, c1, False), New Cell)
    End Function

    Public Property Value As Object
        Get
            ' This returns only the top-left cell's value, or Nothing if that cell was never
            ' written; for a multi-cell range, Excel returns a two-dimensional array of values.
            Return First().Value
        End Get
        Set(ByVal v As Object)
            For Each c As Cell In All() : c.Value = v : Next
        End Set
    End Property

    Public WriteOnly Property HorizontalAlignment As Object
        Set(ByVal v As Object)
            For Each c As Cell In All() : c.HorizontalAlignment = v : Next
        End Set
    End Property

    Public WriteOnly Property VerticalAlignment As Object
        Set(ByVal v As Object)
            For Each c As Cell In All() : c.VerticalAlignment = v : Next
        End Set
    End Property

    Public WriteOnly Property NumberFormat As Object
        Set(ByVal v As Object)
            For Each c As Cell In All() : c.NumberFormat = v : Next
        End Set
    End Property

    Public WriteOnly Property ColumnWidth As Object
        Set(ByVal v As Object)
            For c As Integer = c1 To c2 : sheet.Widths(c) = CDbl(v) : Next
        End Set
    End Property

    Public ReadOnly Property Font As Font
        Get
            Return New Font(Me)
        End Get
    End Property

    Public ReadOnly Property Borders As Borders
        Get
            Return New Borders(Me)
        End Get
    End Property

    ''' <summary>Draws the outline of the range (LineStyle and colour are not kept).</summary>
    Public Function BorderAround(Optional ByVal LineStyle As Object = Nothing, Optional ByVal Weight As Object = 2, Optional ByVal ColorIndex As Object = Nothing, Optional ByVal Color As Object = Nothing) As Object
        For r As Integer = r1 To r2
            sheet.GetCell(r, c1, True).Edges(0) = CInt(Weight)
            sheet.GetCell(r, c2, True).Edges(2) = CInt(Weight)
        Next
        For c As Integer = c1 To c2
            sheet.GetCell(r1, c, True).Edges(1) = CInt(Weight)
            sheet.GetCell(r2, c, True).Edges(3) = CInt(Weight)
        Next
        Return True
    End Function
End Class

Public Class Font
    Private ReadOnly range As Range

    Friend Sub New(ByVal range As Range)
        Me.range = range
    End Sub

    Public WriteOnly Property Bold As Object
        Set(ByVal v As Object)
            For Each c As Cell In range.All() : c.Bold = CBool(v) : Next
        End Set
    End Property

    Public WriteOnly Property Size As Object
        Set(ByVal v As Object)
            For Each c As Cell In range.All() : c.Size = CDbl(v) : Next
        End Set
    End Property
End Class

''' <summary>All borders of every cell in the range.</summary>
Public Class Borders
    Private ReadOnly range As Range

    Friend Sub New(ByVal range As Range)
        Me.range = range
    End Sub

    Public WriteOnly Property Weight As Object
        Set(ByVal v As Object)
            For Each c As Cell In range.All()
                For i As Integer = 0 To 3 : c.Edges(i) = CInt(v) : Next
            Next
        End Set
    End Property
End Class
