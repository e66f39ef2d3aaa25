' Stand-in for System.Windows.Forms.DataVisualization's Chart (Mono's throws NotImplementedException in BeginInit, EndInit and DataBind): the members Grafikon uses; DataBind fills each series' points from DataSource and the control draws them.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Spline = 4
        Column = 10
    End Enum

    Public Class Axis
        Public Property Title As String = ""
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class Title
        Public Property Name As String
        Public Property Text As String = ""
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String = ""
        Public Property YValues As Double() = {0}
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property XValueMember As String = ""
        Public Property YValueMembers As String = ""
        Public ReadOnly Property Points As New Collection(Of DataPoint)
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As New Collection(Of Series)
        Public ReadOnly Property Titles As New Collection(Of Title)
        Public Property DataSource As Object

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>
        ''' Every series with a Y member gets one point per row of DataSource (a DataSet's first
        ''' table): its X member's text as label and its Y member as number (text is read with a
        ''' dot as decimal separator).
        ''' </summary>
        Public Sub DataBind()
            For Each s As Series In Series
                If s.YValueMembers = "" Then Continue For
                s.Points.Clear()
                ' Only a DataSet is accepted, and only its first table is bound; any other
                ' DataSource fails the cast. The real Chart also binds tables, views and other
                ' enumerable sources.
                For Each sor As DataRowView In CType(DataSource, DataSet).Tables(0).DefaultView
                    Dim p As New DataPoint With {.YValues = {Convert.ToDouble(sor(s.YValueMembers), CultureInfo.InvariantCulture)}}
                    If s.XValueMember <> "" Then p.AxisLabel = Convert.ToString(sor(s.XValueMember))
                    s.Points.Add(p)
                Next
            Next
            Invalidate()
        End Sub

        ''' <summary>The titles on top, each series in the plot area (columns or a line), axis titles and the legend.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim y As Single = 4
            For Each t As Title In Titles
                g.DrawString(t.Text, Font, Brushes.Black, (Width - g.MeasureString(t.Text, Font).Width) / 2, y)
                y += Font.Height + 2
            Next
            Dim terulet As New Rectangle(60, CInt(y) + 10, Width - 230, Height - CInt(y) - 70)
            If terulet.Width < 10 OrElse terulet.Height < 10 Then Exit Sub
            g.DrawRectangle(Pens.Black, terulet)
            If ChartAreas.Count > 0 Then
                g.DrawString(ChartAreas(0).AxisX.Title, Font, Brushes.Black, terulet.Left + terulet.Width \ 2, terulet.Bottom + 24)
                g.DrawString(ChartAreas(0).AxisY.Title, Font, Brushes.Black, 2, terulet.Top - Font.Height - 2)
            End If
            Dim szinek() As Color = {Color.SteelBlue, Color.OrangeRed, Color.SeaGreen}
            Dim max As Double = Series.SelectMany(Function(s) s.Points).Select(Function(p) p.YValues(0)).DefaultIfEmpty(0).Max()
            If max <= 0 Then max = 1
            g.DrawString(max.ToString(), Font, Brushes.Black, 2, terulet.Top)
            For i As Integer = 0 To Series.Count - 1
                Dim s As Series = Series(i)
                Using ecset As New SolidBrush(szinek(i Mod szinek.Length)), toll As New Pen(ecset, 2)
                    g.FillRectangle(ecset, terulet.Right + 10, terulet.Top + i * 40, 10, 10)
                    g.DrawString(s.Name, Font, Brushes.Black, terulet.Right + 24, terulet.Top + i * 40 - 2)
                    If s.Points.Count = 0 Then Continue For
                    Dim szel As Single = terulet.Width / s.Points.Count
                    Dim pontok As New List(Of PointF)
                    For j As Integer = 0 To s.Points.Count - 1
                        ' Heights run from zero up to the largest value, and negative values are
                        ' drawn with zero height. The real Chart scales its axis to include
                        ' negative values and labels more than this single maximum.
                        Dim h As Single = CSng(Math.Max(0, s.Points(j).YValues(0)) / max * terulet.Height)
                        Dim x As Single = terulet.Left + szel * j
                        If s.ChartType = SeriesChartType.Column Then g.FillRectangle(ecset, x + szel / 4, terulet.Bottom - h, szel / 2, h)
                        pontok.Add(New PointF(x + szel / 2, terulet.Bottom - h))
                        g.DrawString(s.Points(j).AxisLabel, Font, Brushes.Black, x + (szel - g.MeasureString(s.Points(j).AxisLabel, Font).Width) / 2, terulet.Bottom + 4)
                    Next
                    If s.ChartType = SeriesChartType.Spline AndAlso pontok.Count > 1 Then g.DrawCurve(toll, pontok.ToArray())
                End Using
            Next
        End Sub
    End Class

End Namespace
