' Stand-in for System.Windows.Forms.DataVisualization.Charting (the .NET Framework chart control), whose
' Mono 6.8 build throws NotImplementedException. Only the members teldalin's chart forms use; the Chart
' draws its series itself with System.Drawing: columns, or lines for SeriesChartType.Line, with axis
' labels, value labels and a legend.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line = 3
        Column = 10
    End Enum

    Public Enum IntervalAutoMode
        FixedCount = 0
        VariableCount = 1
    End Enum

    Public Class Grid
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class Axis
        ''' <summary>
        ''' IntervalAutoMode, IsLabelAutoFit, LabelAutoFitMaxFontSize and TitleFont are only stored,
        ''' because OnPaint never reads them; the library's chart uses them to set the label
        ''' interval, fit the label fonts and draw the axis title.
        ''' </summary>
        Public Property IntervalAutoMode As IntervalAutoMode = IntervalAutoMode.FixedCount
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelAutoFitMaxFontSize As Integer = 10
        Public Property TitleFont As Font
        Public ReadOnly Property MajorGrid As New Grid
    End Class

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Legend
        Inherits ChartNamedElement
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Friend Owner As Chart
        ''' <summary>
        ''' ChartArea and Legend are only stored: OnPaint draws every series in the first chart area
        ''' and lists every series in the legend. The library instead places each series in the area
        ''' and legend that these names select.
        ''' </summary>
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property BorderWidth As Integer = 1
        Public Property IsValueShownAsLabel As Boolean
        ''' <summary>
        ''' Label is drawn above each point exactly as written; the library replaces keywords such
        ''' as #VALY in it with the point's values, which this stub does not.
        ''' </summary>
        Public Property Label As String = ""
        Public ReadOnly Property Points As DataPointCollection

        Public Sub New()
            Points = New DataPointCollection With {.Owner = Me}
        End Sub
    End Class

    Public Class DataPoint
        Public Property YValues As Double() = {0}
        Public Property AxisLabel As String = ""
    End Class

    Public Class DataPointCollection
        Inherits Global.System.Collections.ObjectModel.Collection(Of DataPoint)
        Friend Owner As Series

        Public Overloads Function Add(ParamArray y As Double()) As DataPoint
            Dim p As New DataPoint With {.YValues = y}
            MyBase.Add(p)
            Return p
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            Owner?.Owner?.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner?.Owner?.Invalidate()
        End Sub
    End Class

    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Global.System.Collections.ObjectModel.Collection(Of T)
        Private ReadOnly mChart As Chart

        Friend Sub New(chart As Chart)
            mChart = chart
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each e As T In Me
                    If e.Name = name Then Return e
                Next
                Throw New ArgumentException("A chart element with the name '" & name & "' could not be found.")
            End Get
        End Property

        ''' <summary>
        ''' No name check here: two elements with the same name are both kept and Item(name) returns
        ''' the first, while the library throws ArgumentException when an element with an existing
        ''' name is added.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            If TypeOf item Is Series Then CType(CObj(item), Series).Owner = mChart
            mChart.Invalidate()
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10),
            Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105), Color.FromArgb(255, 227, 130),
            Color.FromArgb(18, 156, 221), Color.FromArgb(202, 107, 75), Color.FromArgb(0, 92, 219), Color.FromArgb(243, 210, 136),
            Color.FromArgb(80, 99, 129), Color.FromArgb(241, 185, 168), Color.FromArgb(224, 131, 10), Color.FromArgb(120, 147, 190)}

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Charting.Series)

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            Series = New ChartNamedElementCollection(Of Charting.Series)(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = Global.System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            Dim area As ChartArea = If(ChartAreas.Count > 0, ChartAreas(0), New ChartArea)
            Dim fh As Single = Font.GetHeight(g)

            ' Value range and point count over all series.
            Dim n As Integer = 0, yMin As Double = 0, yMax As Double = 0
            For Each s In Series
                n = Math.Max(n, s.Points.Count)
                For Each p In s.Points
                    yMin = Math.Min(yMin, p.YValues(0))
                    yMax = Math.Max(yMax, p.YValues(0))
                Next
            Next
            If yMax <= yMin Then yMax = yMin + 1
            Dim rough As Double = (yMax - yMin) / 5
            Dim mag As Double = Math.Pow(10, Math.Floor(Math.Log10(rough)))
            Dim r As Double = rough / mag
            Dim stp As Double = mag * If(r <= 1, 1, If(r <= 2, 2, If(r <= 5, 5, 10)))
            Dim lo As Double = Math.Floor(yMin / stp) * stp, hi As Double = Math.Ceiling(yMax / stp) * stp
            Dim ticks As Integer = CInt(Math.Round((hi - lo) / stp))

            ' Layout: y labels on the left, legend on the right, x labels below.
            Dim yLabW As Single = 0
            For k = 0 To ticks
                yLabW = Math.Max(yLabW, g.MeasureString(CStr(Math.Round(lo + k * stp, 10)), Font).Width)
            Next
            Dim legW As Single = 0
            If Legends.Count > 0 Then
                For Each s In Series
                    legW = Math.Max(legW, g.MeasureString(s.Name, Font).Width + 28)
                Next
            End If
            Dim plot As New RectangleF(yLabW + 8, fh + 8, Width - yLabW - legW - 24, Height - 2 * fh - 20)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Dim yOf = Function(v As Double) CSng(plot.Bottom - (v - lo) / (hi - lo) * plot.Height)
            Dim slotW As Single = plot.Width / Math.Max(n, 1)

            Using textBrush As New SolidBrush(ForeColor), center As New StringFormat With {.Alignment = StringAlignment.Center}
                ' Y grid and labels.
                Using gridPen As New Pen(area.AxisY.MajorGrid.LineColor)
                    For k = 0 To ticks
                        Dim v As Double = Math.Round(lo + k * stp, 10)
                        g.DrawLine(gridPen, plot.Left, yOf(v), plot.Right, yOf(v))
                        g.DrawString(CStr(v), Font, textBrush, plot.Left - 4 - g.MeasureString(CStr(v), Font).Width, yOf(v) - fh / 2)
                    Next
                End Using

                ' X labels (AxisLabel of the first series that has one, else the point number), thinned so they do not overlap.
                Dim labels(n - 1) As String, labW As Single = 0
                For i = 0 To n - 1
                    labels(i) = CStr(i + 1)
                    For Each s In Series
                        If s.Points.Count > i AndAlso s.Points(i).AxisLabel <> "" Then labels(i) = s.Points(i).AxisLabel : Exit For
                    Next
                    labW = Math.Max(labW, g.MeasureString(labels(i), Font).Width)
                Next
                Dim every As Integer = Math.Max(1, CInt(Math.Ceiling((labW + 6) / slotW)))
                Using gridPen As New Pen(area.AxisX.MajorGrid.LineColor)
                    For i = 0 To n - 1 Step every
                        Dim cx As Single = plot.Left + (i + 0.5F) * slotW
                        g.DrawLine(gridPen, cx, plot.Top, cx, plot.Bottom)
                        g.DrawString(labels(i), Font, textBrush, cx, plot.Bottom + 4, center)
                    Next
                End Using
                g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
                g.DrawLine(Pens.Black, plot.Left, yOf(Math.Max(lo, 0)), plot.Right, yOf(Math.Max(lo, 0)))

                ' Series: columns side by side within each slot, lines through the slot centres.
                Dim columns As New List(Of Charting.Series)
                For Each s In Series
                    If s.ChartType <> SeriesChartType.Line Then columns.Add(s)
                Next
                Dim barW As Single = slotW * 0.8F / Math.Max(columns.Count, 1)
                For si = 0 To Series.Count - 1
                    Dim s As Charting.Series = Series(si)
                    Dim color As Color = Palette(si Mod Palette.Length)
                    Dim pts As New List(Of PointF)
                    For i = 0 To s.Points.Count - 1
                        Dim v As Double = s.Points(i).YValues(0)
                        Dim top As Single = yOf(Math.Max(v, 0)), bottom As Single = yOf(Math.Min(v, 0))
                        Dim cx As Single
                        If s.ChartType = SeriesChartType.Line Then
                            cx = plot.Left + (i + 0.5F) * slotW
                            top = yOf(v)
                        Else
                            Dim x As Single = plot.Left + i * slotW + slotW * 0.1F + columns.IndexOf(s) * barW
                            Using b As New SolidBrush(color)
                                g.FillRectangle(b, x, top, barW, Math.Max(bottom - top, 1))
                            End Using
                            cx = x + barW / 2
                        End If
                        pts.Add(New PointF(cx, top))
                        Dim text As String = If(s.Label <> "", s.Label, If(s.IsValueShownAsLabel, CStr(v), ""))
                        If text <> "" Then g.DrawString(text, Font, textBrush, cx, top - fh - 1, center)
                    Next
                    If s.ChartType = SeriesChartType.Line AndAlso pts.Count > 1 Then
                        Using pen As New Pen(color, s.BorderWidth)
                            g.DrawLines(pen, pts.ToArray())
                        End Using
                    End If
                Next

                ' Legend: one swatch and name per series.
                If Legends.Count > 0 Then
                    For si = 0 To Series.Count - 1
                        Dim y As Single = plot.Top + si * (fh + 4)
                        Using b As New SolidBrush(Palette(si Mod Palette.Length))
                            g.FillRectangle(b, Width - legW - 8, y + 2, 16, fh - 4)
                        End Using
                        g.DrawString(Series(si).Name, Font, textBrush, Width - legW + 12, y)
                    Next
                End If
            End Using
        End Sub
    End Class

End Namespace
