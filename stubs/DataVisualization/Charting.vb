' A plain stand-in for the chart members this program calls, because Mono's
' System.Windows.Forms.DataVisualization.dll does not implement them
' (it throws NotImplementedException). Only the members the program uses are here;
' the chart keeps its series and points and draws them as plain bars.

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum AxisType
        Primary
    End Enum

    Public Enum ChartValueType
        Int32
        [String]
    End Enum

    Public Class Chart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly _chartAreas As New ChartAreaCollection()
        ''' <summary>
        ''' Legends are only stored here: Draw never reads them, so no legend is shown, whereas the
        ''' library's chart draws each added legend with the series that are visible in it.
        ''' </summary>
        Private ReadOnly _legends As New LegendCollection()
        Private ReadOnly _series As SeriesCollection

        Private Shared ReadOnly BarColors As Color() = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod}

        Public Sub New()
            _series = New SeriesCollection(Me)
            BackColor = Color.White
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public ReadOnly Property ChartAreas As ChartAreaCollection
            Get
                Return _chartAreas
            End Get
        End Property

        Public ReadOnly Property Legends As LegendCollection
            Get
                Return _legends
            End Get
        End Property

        Public ReadOnly Property Series As SeriesCollection
            Get
                Return _series
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>Writes the same drawing as on screen to a bitmap file.</summary>
        Public Sub SaveImage(imageFileName As String, format As System.Drawing.Imaging.ImageFormat)
            Using bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
                Using g As Graphics = Graphics.FromImage(bmp)
                    Draw(g, bmp.Width, bmp.Height)
                End Using
                ' through a managed stream, so the path is taken as the program's own file calls take it
                Using file As New IO.FileStream(imageFileName, IO.FileMode.Create)
                    bmp.Save(file, format)
                End Using
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientSize.Width, ClientSize.Height)
        End Sub

        ' One slot per point index; the series share a slot side by side.
        Private Sub Draw(g As Graphics, w As Integer, h As Integer)
            g.Clear(BackColor)
            Dim slots As Integer = 0
            Dim maxY As Double = 0
            For Each s As Series In _series.Items
                slots = Math.Max(slots, s.Points.Items.Count)
                For Each p As DataPoint In s.Points.Items
                    maxY = Math.Max(maxY, p.YValues(0))
                Next
            Next
            If maxY <= 0 Then maxY = 1

            Dim lineHeight As Integer = Font.Height
            Dim area As New Rectangle(10, 10 + lineHeight, w - 20, h - 20 - 3 * lineHeight)
            If area.Width <= 0 OrElse area.Height <= 0 Then Return

            Using axisPen As New Pen(ForeColor), textBrush As New SolidBrush(ForeColor),
                  centered As New StringFormat() With {.Alignment = StringAlignment.Center}
                g.DrawLine(axisPen, area.Left, area.Top, area.Left, area.Bottom)
                g.DrawLine(axisPen, area.Left, area.Bottom, area.Right, area.Bottom)
                If slots = 0 OrElse _series.Items.Count = 0 Then Return

                Dim slotWidth As Single = CSng(area.Width) / slots
                Dim barWidth As Single = slotWidth * 0.7F / _series.Items.Count
                For si As Integer = 0 To _series.Items.Count - 1
                    Using barBrush As New SolidBrush(BarColors(si Mod BarColors.Length))
                        Dim pts As List(Of DataPoint) = _series.Items(si).Points.Items
                        For i As Integer = 0 To pts.Count - 1
                            Dim y As Double = pts(i).YValues(0)
                            ' A negative Y value gives a bar of zero height on the bottom axis
                            ' here, while the library's column chart extends its axis below zero
                            ' and draws such a bar downward.
                            Dim barHeight As Single = CSng(Math.Max(0, y) / maxY * area.Height)
                            Dim x As Single = area.Left + i * slotWidth + slotWidth * 0.15F + si * barWidth
                            Dim top As Single = area.Bottom - barHeight
                            g.FillRectangle(barBrush, x, top, barWidth, barHeight)
                            g.DrawString(y.ToString(), Font, textBrush,
                                         New RectangleF(x - barWidth, top - lineHeight, barWidth * 3, lineHeight), centered)
                            If si = 0 Then
                                g.DrawString(pts(i).AxisLabel, Font, textBrush,
                                             New RectangleF(area.Left + i * slotWidth, area.Bottom + 2, slotWidth, 2 * lineHeight), centered)
                            End If
                        Next
                    End Using
                Next
            End Using
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name As String = ""

        ' The stand-in scales its axes each time it draws, so there is nothing to do here.
        Public Sub RecalculateAxesScale()
        End Sub
    End Class

    Public Class Legend
        Public Property Name As String = ""
    End Class

    Public Class Series
        Friend Owner As Chart
        Private ReadOnly _points As DataPointCollection

        Public Sub New()
            _points = New DataPointCollection(Me)
        End Sub

        Public Property Name As String = ""
        ''' <summary>
        ''' ChartArea and Legend are kept but never read: Draw puts every series in one plot,
        ''' whereas the library draws each series in the chart area it names.
        ''' </summary>
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property IsVisibleInLegend As Boolean = True
        Public Property XAxisType As AxisType = AxisType.Primary
        ''' <summary>
        ''' XValueType and YValueType start at Int32, this enum's first member, while the library's
        ''' Series starts both at Auto, a member this enum lacks.
        ''' </summary>
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType

        Public ReadOnly Property Points As DataPointCollection
            Get
                Return _points
            End Get
        End Property
    End Class

    Public Class DataPoint
        ' The X value as text, drawn under the bar.
        Friend AxisLabel As String = ""

        Public Property LegendText As String = ""
        Public Property YValues As Double() = {0.0}
    End Class

    Public Class ChartAreaCollection
        Private ReadOnly _items As New List(Of ChartArea)()

        Public Sub Add(item As ChartArea)
            _items.Add(item)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As ChartArea
            Get
                Return _items(index)
            End Get
        End Property
    End Class

    Public Class LegendCollection
        Private ReadOnly _items As New List(Of Legend)()

        Public Sub Add(item As Legend)
            _items.Add(item)
        End Sub
    End Class

    Public Class SeriesCollection
        Private ReadOnly _owner As Chart
        Friend ReadOnly Items As New List(Of Series)()

        Friend Sub New(owner As Chart)
            _owner = owner
        End Sub

        ''' <summary>
        ''' Any name is accepted here, including one already in the collection; the library's
        ''' named-element collections throw an ArgumentException for a duplicate name.
        ''' </summary>
        Public Sub Add(item As Series)
            item.Owner = _owner
            Items.Add(item)
            _owner.Invalidate()
        End Sub

        Public Function Add(name As String) As Series
            Dim s As New Series() With {.Name = name}
            Add(s)
            Return s
        End Function

        Public Sub Clear()
            For Each s As Series In Items
                s.Owner = Nothing
            Next
            Items.Clear()
            _owner.Invalidate()
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Series
            Get
                Return Items(index)
            End Get
        End Property
    End Class

    Public Class DataPointCollection
        Private ReadOnly _series As Series
        Friend ReadOnly Items As New List(Of DataPoint)()

        Friend Sub New(series As Series)
            _series = series
        End Sub

        ''' <summary>Adds a point with X shown as its label and Y = yValue(0); returns its index.</summary>
        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim p As New DataPoint()
            p.AxisLabel = Convert.ToString(xValue)
            If yValue IsNot Nothing AndAlso yValue.Length > 0 Then
                p.YValues = Array.ConvertAll(yValue, Function(v) Convert.ToDouble(v))
            End If
            Items.Add(p)
            If _series.Owner IsNot Nothing Then _series.Owner.Invalidate()
            Return Items.Count - 1
        End Function

        Default Public ReadOnly Property Item(index As Integer) As DataPoint
            Get
                Return Items(index)
            End Get
        End Property
    End Class

End Namespace
