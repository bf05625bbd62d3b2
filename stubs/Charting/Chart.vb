' Stand-in for System.Windows.Forms.DataVisualization.Charting (Mono's Chart throws NotImplementedException): the
' members src/ensemble*.vb call. Chart is a Control drawing its series with GDI+ in the first chart area
' (columns side by side, lines, splines), value labels, axis labels, grid, interlacing and the legend.
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Only three chart types are defined here; their numbers match the library's values for Line,
    ''' Spline and Column, which has many more types.
    ''' </summary>
    Public Enum SeriesChartType
        Line = 3
        Spline = 4
        Column = 10
    End Enum

    Public Class ChartNamedElement
        Public Property Name As String = ""
        Friend Chart As Chart
    End Class

    Public Class ChartArea : Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Axis
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid   ' disabled by default: never drawn
        ''' <summary>
        ''' MajorTickMark is a Grid here rather than the library's TickMark, and its LineColor is
        ''' never read: tick marks are always drawn black, and only on the Y axis.
        ''' </summary>
        Public ReadOnly Property MajorTickMark As New Grid
        ''' <summary>
        ''' Interlacing is drawn only for AxisY; IsInterlaced set on AxisX has no effect here,
        ''' unlike the library, which stripes vertical bands.
        ''' </summary>
        Public Property IsInterlaced As Boolean
        Public Property InterlacedColor As Color = Color.White
        ''' <summary>
        ''' Interval is stored but no drawing step reads it, so X labels fall on every distinct X
        ''' value and Y labels on the computed step, whereas in the library it sets the spacing of
        ''' the axis labels.
        ''' </summary>
        Public Property Interval As Double
    End Class

    Public Class Grid
        Public Property LineColor As Color = Color.Black
        Public Property Interval As Double
    End Class

    Public Class Legend : Inherits ChartNamedElement
    End Class

    Public Class Series : Inherits ChartNamedElement
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property IsVisibleInLegend As Boolean = True
        Public Property IsValueShownAsLabel As Boolean
        Public Property XValueMember As String = ""
        Public Property YValueMembers As String = ""
        Public ReadOnly Property Points As DataPointCollection
        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property AxisLabel As String = ""
    End Class

    Public Class DataPointCollection : Inherits Collection(Of DataPoint)
        Private ReadOnly owner As Series
        Friend Sub New(s As Series)
            owner = s
        End Sub
        Private Shared Function Num(o As Object) As Double
            Return If(o Is Nothing OrElse IsDBNull(o), 0, CDbl(o))
        End Function
        ' A text X value becomes the next index with the text as its axis label.
        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Dim p As New DataPoint With {.XValue = Count + 1, .YValues = {Num(yValue)}}
            If TypeOf xValue Is String OrElse Not IsNumeric(xValue) Then p.AxisLabel = CStr(xValue) Else p.XValue = CDbl(xValue)
            Add(p)
            Return Count - 1
        End Function
        Public Overloads Function Add(yValue As Object) As DataPoint
            Dim p As New DataPoint With {.XValue = Count + 1, .YValues = {Num(yValue)}}
            Add(p)
            Return p
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            If owner.Chart IsNot Nothing Then owner.Chart.Invalidate()
        End Sub
    End Class

    Public Class NamedCollection(Of T As {ChartNamedElement, New}) : Inherits Collection(Of T)
        Private ReadOnly owner As Chart
        Friend Sub New(c As Chart)
            owner = c
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each x In Me
                    If x.Name = name Then Return x
                Next
                Throw New ArgumentException("'" & name & "' n'existe pas dans la collection.")
            End Get
        End Property
        Public Overloads Function Add(name As String) As T
            Dim x As New T With {.Name = name}
            Add(x)
            Return x
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If item.Name <> "" AndAlso Me.Any(Function(x) x.Name = item.Name) Then Throw New ArgumentException("'" & item.Name & "' existe déjà dans la collection.")
            item.Chart = owner
            MyBase.InsertItem(index, item)
            owner.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            owner.Invalidate()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            owner.Invalidate()
        End Sub
    End Class

    Public Class Chart : Inherits Control : Implements Global.System.ComponentModel.ISupportInitialize
        Public ReadOnly Property Series As NamedCollection(Of Series)
        Public ReadOnly Property ChartAreas As NamedCollection(Of ChartArea)
        Public ReadOnly Property Legends As NamedCollection(Of Legend)
        Public Property DataSource As Object

        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10),
            Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105), Color.FromArgb(255, 227, 130), Color.FromArgb(18, 156, 221)}

        Public Sub New()
            Series = New NamedCollection(Of Series)(Me)
            ChartAreas = New NamedCollection(Of ChartArea)(Me)
            Legends = New NamedCollection(Of Legend)(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ' Fills the points of each series that names its Y column, from a DataTable in DataSource.
        Public Sub DataBind()
            ' Only a DataTable is bound: any other DataSource returns with the points unchanged,
            ' whereas the library also binds views, data sets and enumerable sources. Only the
            ' first name in YValueMembers is read, where the library gives each comma-separated
            ' column its own Y value.
            Dim t = TryCast(DataSource, Global.System.Data.DataTable)
            If t Is Nothing Then Return
            For Each s In Series
                If s.YValueMembers = "" Then Continue For
                s.Points.Clear()
                For Each row As Global.System.Data.DataRow In t.Rows
                    s.Points.AddXY(If(s.XValueMember = "", s.Points.Count + 1, row(s.XValueMember)), row(s.YValueMembers.Split(","c)(0).Trim))
                Next
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics, f = Font, fh = f.GetHeight(g)
            g.Clear(BackColor)
            If ChartAreas.Count = 0 Then Return
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim a = ChartAreas(0), r As New RectangleF(6, 6, Width - 12, Height - 12)
            Dim colorOf = Function(s As Series) Palette(Series.IndexOf(s) Mod Palette.Length)

            ' Series.Legend and the legend names are not read: with any legend present, every
            ' series whose IsVisibleInLegend is set is listed in one box at the right edge,
            ' whereas the library lists each series in the legend its Legend property names.
            Dim inLegend = Series.Where(Function(s) s.IsVisibleInLegend).ToList
            If Legends.Count > 0 AndAlso inLegend.Count > 0 Then
                Dim lw = inLegend.Max(Function(s) g.MeasureString(s.Name, f).Width) + 24, ly = r.Top
                r.Width -= lw + 6
                For Each s In inLegend
                    Using b As New SolidBrush(colorOf(s))
                        g.FillRectangle(b, r.Right + 6, ly + 2, 14, fh - 4)
                    End Using
                    g.DrawString(s.Name, f, Brushes.Black, r.Right + 24, ly)
                    ly += fh + 2
                Next
            End If

            Dim shown = Series.Where(Function(s) s.Points.Count > 0).ToList
            If shown.Count = 0 OrElse r.Width < 40 OrElse r.Height < 40 Then Return
            Dim pts = shown.SelectMany(Function(s) s.Points)
            Dim xmin = pts.Min(Function(p) p.XValue) - 0.5, xmax = pts.Max(Function(p) p.XValue) + 0.5
            Dim ymin = Math.Min(0, pts.Min(Function(p) p.YValues(0))), ymax = Math.Max(0, pts.Max(Function(p) p.YValues(0)))
            Dim stp = NiceStep((ymax - ymin) / 5)
            ymin = Math.Floor(ymin / stp) * stp : ymax = Math.Ceiling(ymax / stp) * stp
            If ymax = ymin Then ymax = ymin + stp

            ' X labels: one per distinct X value, the axis label of a point if it has one.
            Dim xl = pts.GroupBy(Function(p) p.XValue).OrderBy(Function(k) k.Key).Select(Function(k) New KeyValuePair(Of Double, String)(k.Key,
                If(k.Select(Function(p) p.AxisLabel).FirstOrDefault(Function(t) t <> ""), k.Key.ToString()))).ToList
            Dim yw = 0F
            For v = ymin To ymax + stp / 2 Step stp
                yw = Math.Max(yw, g.MeasureString(v.ToString(), f).Width)
            Next
            Dim xw = xl.Max(Function(k) g.MeasureString(k.Value, f).Width)
            Dim slot = (r.Width - yw - 6) / (xmax - xmin), vertical = xw > slot
            Dim xh = If(vertical, xw, fh) + 4
            Dim pl As New RectangleF(r.Left + yw + 6, r.Top + fh, r.Width - yw - 6, r.Height - fh - xh)
            slot = pl.Width / (xmax - xmin)
            Dim px = Function(v As Double) CSng(pl.Left + (v - xmin) * slot)
            Dim py = Function(v As Double) CSng(pl.Bottom - (v - ymin) / (ymax - ymin) * pl.Height)

            Dim gi = a.AxisY.MajorGrid.Interval
            If gi <= 0 OrElse (ymax - ymin) / gi > 50 Then gi = stp
            If a.AxisY.IsInterlaced Then
                Using b As New SolidBrush(a.AxisY.InterlacedColor)
                    For v = ymin + gi To ymax - gi / 2 Step 2 * gi
                        g.FillRectangle(b, pl.Left, py(Math.Min(v + gi, ymax)), pl.Width, py(v) - py(Math.Min(v + gi, ymax)))
                    Next
                End Using
            End If
            Using p As New Pen(a.AxisY.MajorGrid.LineColor)
                For v = ymin To ymax + gi / 2 Step gi
                    g.DrawLine(p, pl.Left, py(v), pl.Right, py(v))
                Next
            End Using
            Dim xg = If(a.AxisX.MajorGrid.Interval > 0, a.AxisX.MajorGrid.Interval, 1)
            Using p As New Pen(a.AxisX.MajorGrid.LineColor)
                If (xmax - xmin) / xg <= 100 Then
                    For v = Math.Ceiling(xmin) To xmax Step xg
                        g.DrawLine(p, px(v), pl.Top, px(v), pl.Bottom)
                    Next
                End If
            End Using
            Dim ti = a.AxisY.MajorTickMark.Interval
            If ti <= 0 OrElse (ymax - ymin) / ti > 100 Then ti = stp
            For v = ymin To ymax + ti / 2 Step ti
                g.DrawLine(Pens.Black, pl.Left - 4, py(v), pl.Left, py(v))
            Next
            g.DrawLine(Pens.Black, pl.Left, pl.Top, pl.Left, pl.Bottom)
            g.DrawLine(Pens.Black, pl.Left, py(Math.Max(ymin, 0)), pl.Right, py(Math.Max(ymin, 0)))

            Using sf As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                For v = ymin To ymax + stp / 2 Step stp
                    g.DrawString(v.ToString(), f, Brushes.Black, pl.Left - 5, py(v), sf)
                Next
                sf.Alignment = StringAlignment.Center : sf.LineAlignment = StringAlignment.Near
                If vertical Then sf.FormatFlags = StringFormatFlags.DirectionVertical : sf.Alignment = StringAlignment.Near : sf.LineAlignment = StringAlignment.Center
                For Each k In xl
                    g.DrawString(k.Value, f, Brushes.Black, px(k.Key), pl.Bottom + 3, sf)
                Next
            End Using

            Dim cols = shown.Where(Function(s) s.ChartType = SeriesChartType.Column).ToList
            Dim bw = CSng(slot * 0.8 / Math.Max(1, cols.Count)), labels As New List(Of Action)  ' drawn over all series
            Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Far}
                For Each s In shown
                    Dim c = colorOf(s), sp = s.Points.OrderBy(Function(p) p.XValue).ToList
                    Dim xy = sp.Select(Function(p) New PointF(px(p.XValue), py(p.YValues(0)))).ToArray
                    If s.ChartType = SeriesChartType.Column Then
                        Dim off = CSng(-slot * 0.4 + cols.IndexOf(s) * bw)
                        For i = 0 To xy.Length - 1
                            xy(i).X += off + bw / 2
                            Using b As New SolidBrush(c)
                                g.FillRectangle(b, xy(i).X - bw / 2, Math.Min(xy(i).Y, py(0)), bw, Math.Abs(py(0) - xy(i).Y))
                            End Using
                        Next
                    Else
                        Using p As New Pen(c, 2)
                            If xy.Length = 1 Then
                                g.FillEllipse(p.Brush, xy(0).X - 3, xy(0).Y - 3, 6, 6)
                            ElseIf s.ChartType = SeriesChartType.Spline Then
                                g.DrawCurve(p, xy, 0.5F)
                            Else
                                g.DrawLines(p, xy)
                            End If
                        End Using
                    End If
                    If s.IsValueShownAsLabel Then
                        For i = 0 To xy.Length - 1
                            Dim t = sp(i).YValues(0).ToString(), at = xy(i)
                            labels.Add(Sub() g.DrawString(t, f, Brushes.Black, at.X, at.Y - 1, sf))
                        Next
                    End If
                Next
                labels.ForEach(Sub(d) d())
            End Using
        End Sub

        Private Shared Function NiceStep(raw As Double) As Double
            If raw <= 0 Then Return 1
            Dim m = Math.Pow(10, Math.Floor(Math.Log10(raw))), n = raw / m
            Return If(n <= 1, 1, If(n <= 2, 2, If(n <= 5, 5, 10))) * m
        End Function
    End Class

End Namespace
