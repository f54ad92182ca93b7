' Stand-in for the ComponentOne chart control (C1.Win.C1Chart): a plain control that draws its
' data series as grouped bars, one colour per series, with the X labels under the bars, a Y axis
' from AxisY.Min (or the lowest value) to the highest value, and a legend with the series labels.
Option Strict Off

Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.C1.Win.C1Chart

    ''' <summary>Values of one axis of a series (labels or numbers).</summary>
    Public Class ChartDataArray
        Private ReadOnly _owner As C1Chart
        Friend Values As Object() = New Object() {}
        Friend Sub New(ByVal owner As C1Chart)
            _owner = owner
        End Sub
        Public Sub CopyDataIn(ByVal data As Object)
            Dim list As New List(Of Object)
            If data IsNot Nothing Then
                For Each v As Object In CType(data, IEnumerable)
                    list.Add(v)
                Next
            End If
            Values = list.ToArray()
            _owner.Invalidate()
        End Sub
    End Class

    Public Class ChartDataSeries
        Private ReadOnly _owner As C1Chart
        Private _label As String = ""
        Public ReadOnly X As ChartDataArray
        Public ReadOnly Y As ChartDataArray
        Friend Sub New(ByVal owner As C1Chart)
            _owner = owner
            X = New ChartDataArray(owner)
            Y = New ChartDataArray(owner)
        End Sub
        Public Property Label() As String
            Get
                Return _label
            End Get
            Set(ByVal value As String)
                _label = If(value, "")
                _owner.Invalidate()
            End Set
        End Property
    End Class

    Public Class ChartDataSeriesCollection
        Implements IEnumerable
        Private ReadOnly _owner As C1Chart
        Friend ReadOnly List As New List(Of ChartDataSeries)
        Friend Sub New(ByVal owner As C1Chart)
            _owner = owner
        End Sub
        Public Function AddNewSeries() As ChartDataSeries
            Dim s As New ChartDataSeries(_owner)
            List.Add(s)
            _owner.Invalidate()
            Return s
        End Function
        Public Sub Clear()
            List.Clear()
            _owner.Invalidate()
        End Sub
        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As ChartDataSeries
            Get
                Return List(index)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class ChartData
        Public ReadOnly SeriesList As ChartDataSeriesCollection
        Friend Sub New(ByVal owner As C1Chart)
            SeriesList = New ChartDataSeriesCollection(owner)
        End Sub
    End Class

    Public Class ChartGroup
        Public ReadOnly ChartData As ChartData
        Friend Sub New(ByVal owner As C1Chart)
            ChartData = New ChartData(owner)
        End Sub
    End Class

    Public Class ChartGroupsCollection
        Private ReadOnly _groups As New List(Of ChartGroup)
        Friend Sub New(ByVal owner As C1Chart)
            ' Only one chart group is created, so ChartGroups(1) throws here, whereas the
            ' library's chart always has two groups, Group0 and Group1.
            _groups.Add(New ChartGroup(owner))
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As ChartGroup
            Get
                Return _groups(index)
            End Get
        End Property
    End Class

    Public Class Axis
        Private ReadOnly _owner As C1Chart
        Private _min As Double = Double.NaN
        Friend Sub New(ByVal owner As C1Chart)
            _owner = owner
        End Sub
        ''' <summary>Lowest value of the axis; NaN means the lowest data value.</summary>
        Public Property Min() As Double
            Get
                Return _min
            End Get
            Set(ByVal value As Double)
                _min = value
                _owner.Invalidate()
            End Set
        End Property
    End Class

    Public Class Area
        Public ReadOnly AxisY As Axis
        Friend Sub New(ByVal owner As C1Chart)
            AxisY = New Axis(owner)
        End Sub
    End Class

    Public Class Legend
        Private ReadOnly _owner As C1Chart
        Private _visible As Boolean
        Private _text As String = ""
        Friend Sub New(ByVal owner As C1Chart)
            _owner = owner
        End Sub
        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                _owner.Invalidate()
            End Set
        End Property
        ''' <summary>Title drawn above the legend entries.</summary>
        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                _owner.Invalidate()
            End Set
        End Property
    End Class

    <DesignerCategory("Code")> _
    Public Class C1Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly ChartGroups As ChartGroupsCollection
        Public ReadOnly ChartArea As Area
        Public ReadOnly Legend As Legend

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.DarkOrange, Color.Teal, Color.SlateGray, Color.OliveDrab, Color.Crimson}

        Public Sub New()
            ChartGroups = New ChartGroupsCollection(Me)
            ChartArea = New Area(Me)
            Legend = New Legend(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        ''' <summary>Chart settings saved by the form designer; kept as given.</summary>
        Public Property PropBag As String = ""

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Shared Function ToNumber(ByVal v As Object) As Double
            Dim d As Double
            If v Is Nothing OrElse v Is DBNull.Value Then Return 0
            If Double.TryParse(Convert.ToString(v), d) Then Return d
            Return 0
        End Function

        ''' <summary>
        ''' Every series is drawn as grouped bars, whatever chart type is wanted; the library draws
        ''' each chart group with its own chart type.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim series As List(Of ChartDataSeries) = ChartGroups(0).ChartData.SeriesList.List
            If series.Count = 0 Then Return
            Dim n As Integer = 0
            Dim maxV As Double = 0, minV As Double = 0
            Dim first As Boolean = True
            For Each s As ChartDataSeries In series
                n = Math.Max(n, s.Y.Values.Length)
                For Each v As Object In s.Y.Values
                    Dim d As Double = ToNumber(v)
                    If first Then maxV = d : minV = d : first = False
                    maxV = Math.Max(maxV, d) : minV = Math.Min(minV, d)
                Next
            Next
            If n = 0 Then Return
            If Not Double.IsNaN(ChartArea.AxisY.Min) Then minV = ChartArea.AxisY.Min
            If maxV <= minV Then maxV = minV + 1
            Using fnt As New Font(Font.FontFamily, 8.0F)
                ' Legend on the right.
                Dim legendW As Integer = 0
                If Legend.Visible Then
                    For Each s As ChartDataSeries In series
                        legendW = Math.Max(legendW, CInt(g.MeasureString(s.Label, fnt).Width) + 24)
                    Next
                    legendW = Math.Min(legendW, Width \ 3)
                End If
                Dim plot As New Rectangle(50, 30, Math.Max(10, Width - 70 - legendW), Math.Max(10, Height - 90))
                If Legend.Visible AndAlso Legend.Text <> "" Then
                    g.DrawString(Legend.Text, Font, Brushes.Black, 50, 8)
                End If
                ' Axes and grid lines with 5 steps.
                For k As Integer = 0 To 5
                    Dim val As Double = minV + (maxV - minV) * k / 5
                    Dim y As Single = CSng(plot.Bottom - plot.Height * k / 5)
                    g.DrawLine(Pens.Gainsboro, plot.Left, y, plot.Right, y)
                    g.DrawString(val.ToString("0.##"), fnt, Brushes.Black, 2, y - 6)
                Next
                g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
                g.DrawLine(Pens.Black, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                ' Grouped bars.
                Dim groupW As Single = CSng(plot.Width / n)
                Dim barW As Single = Math.Max(1.0F, groupW * 0.8F / series.Count)
                For i As Integer = 0 To n - 1
                    For si As Integer = 0 To series.Count - 1
                        Dim s As ChartDataSeries = series(si)
                        If i >= s.Y.Values.Length Then Continue For
                        Dim d As Double = Math.Max(minV, ToNumber(s.Y.Values(i)))
                        Dim h As Single = CSng(plot.Height * (d - minV) / (maxV - minV))
                        Dim x As Single = plot.Left + groupW * i + groupW * 0.1F + barW * si
                        Using b As New SolidBrush(Palette(si Mod Palette.Length))
                            g.FillRectangle(b, x, plot.Bottom - h, barW, h)
                        End Using
                    Next
                    ' X label from the first series that has one.
                    Dim lbl As String = ""
                    For Each s As ChartDataSeries In series
                        If i < s.X.Values.Length AndAlso s.X.Values(i) IsNot Nothing Then lbl = s.X.Values(i).ToString() : Exit For
                    Next
                    Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter}
                        g.DrawString(lbl, fnt, Brushes.Black, New RectangleF(plot.Left + groupW * i, plot.Bottom + 4, groupW, 50), sf)
                    End Using
                Next
                If Legend.Visible Then
                    Dim ly As Integer = plot.Top
                    For si As Integer = 0 To series.Count - 1
                        Using b As New SolidBrush(Palette(si Mod Palette.Length))
                            g.FillRectangle(b, plot.Right + 10, ly + 2, 10, 10)
                        End Using
                        g.DrawString(series(si).Label, fnt, Brushes.Black, plot.Right + 24, ly)
                        ly += 16
                    Next
                End If
            End Using
        End Sub
    End Class

End Namespace
