' Stand-in for the framework's Chart control (System.Windows.Forms.DataVisualization.Charting.Chart),
' which Mono ships unimplemented. It paints, with GDI+ in OnPaint, the first chart area with its
' X/Y and secondary X2/Y2 axes, the line series with their markers, the legend at the right, the
' titles and the visible annotations, and finds the data point under the mouse in HitTest.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property Annotations As New ChartNamedElementCollection(Of Annotation)
        Public ReadOnly Property ChartAreas As New ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As New ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Titles As New ChartNamedElementCollection(Of Title)
        ''' <summary>Colours of the series whose Color is not set.</summary>
        Public Property Palette As ChartColorPalette
        ''' <summary>Image file drawn behind the chart, when it exists.</summary>
        Public Property BackImage As String = ""

        Private Shared ReadOnly PastelColors As Color() = {Color.SkyBlue, Color.LimeGreen, Color.MediumOrchid, Color.LightCoral, Color.SteelBlue, Color.YellowGreen, Color.Turquoise, Color.HotPink, Color.Khaki, Color.Tan, Color.DarkSeaGreen, Color.CornflowerBlue, Color.Plum, Color.CadetBlue, Color.PeachPuff, Color.LightSalmon}
        Private Const TickLength As Integer = 5
        Private Const HitTolerance As Integer = 5

        ' Worked out by Layout for the last drawing.
        Private m_plot As Rectangle
        Private ReadOnly m_titleRects As New List(Of RectangleF)
        Private m_legendRect As Rectangle

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>
        ''' Returns the data point nearest to (x, y) among the points and line segments within a few
        ''' pixels, or a result of type Nothing.
        ''' </summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            Dim result As New HitTestResult
            If ChartAreas.Count = 0 Then Return result
            Using g As Graphics = CreateGraphics()
                ArrangeElements(g)
            End Using
            If Not m_plot.Contains(x, y) Then Return result

            Dim area As ChartArea = ChartAreas(0)
            Dim best As Double = Double.MaxValue
            Dim click As New PointF(x, y)
            For Each s As Series In Series
                Dim yAxis As Axis = If(s.YAxisType = AxisType.Secondary, area.AxisY2, area.AxisY)
                Dim tolerance As Double = HitTolerance + Math.Max(s.BorderWidth, If(s.MarkerStyle = MarkerStyle.None, 0, s.MarkerSize)) / 2
                Dim previous As PointF
                For i As Integer = 0 To s.Points.Count - 1
                    Dim p As PointF = ToPixel(area.AxisX, yAxis, s.Points(i))
                    Dim d As Double = Distance(click, p)
                    If d <= tolerance AndAlso d < best Then
                        best = d
                        result = New HitTestResult With {.ChartElementType = ChartElementType.DataPoint, .Series = s, .PointIndex = i}
                    End If
                    ' On the line between two shown points, the nearer end is taken.
                    If i > 0 AndAlso Not s.Points(i).IsEmpty AndAlso Not s.Points(i - 1).IsEmpty AndAlso s.BorderWidth > 0 Then
                        d = SegmentDistance(click, previous, p)
                        If d <= tolerance AndAlso d < best Then
                            best = d
                            Dim nearer As Integer = If(Distance(click, previous) < Distance(click, p), i - 1, i)
                            result = New HitTestResult With {.ChartElementType = ChartElementType.DataPoint, .Series = s, .PointIndex = nearer}
                        End If
                    End If
                    previous = p
                Next
            Next
            Return result
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            ' The handlers change annotations.
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            DrawBackImage(g, BackImage, ClientRectangle)
            ArrangeElements(g)

            For i As Integer = 0 To Titles.Count - 1
                Dim t As Title = Titles(i)
                Using format As StringFormat = AlignmentFormat(t.Alignment), brush As New SolidBrush(ForeColor)
                    g.DrawString(t.Text, t.Font, brush, m_titleRects(i), format)
                End Using
            Next

            If ChartAreas.Count > 0 Then DrawArea(g, ChartAreas(0))
            If Legends.Count > 0 AndAlso Series.Count > 0 Then DrawLegend(g, Legends(0))
            For Each a As Annotation In Annotations
                If a.Visible Then DrawAnnotation(g, a)
            Next
        End Sub

        ''' <summary>Places the titles, the legend and the plot, and works out the axis scales.</summary>
        Private Sub ArrangeElements(g As Graphics)
            Dim free As Rectangle = ClientRectangle
            free.Inflate(-5, -5)

            m_titleRects.Clear()
            For Each t As Title In Titles
                Dim h As Single = If(t.Text = "", 0, g.MeasureString(t.Text, t.Font).Height)
                Dim left As Single = free.Left
                If Not t.Position.Auto Then left = ClientSize.Width * t.Position.X / 100
                If t.Docking = Docking.Bottom Then
                    m_titleRects.Add(New RectangleF(left, free.Bottom - h, free.Right - left, h))
                    free.Height -= CInt(Math.Ceiling(h))
                Else
                    m_titleRects.Add(New RectangleF(left, free.Top, free.Right - left, h))
                    free.Y += CInt(Math.Ceiling(h))
                    free.Height -= CInt(Math.Ceiling(h))
                End If
            Next

            If Legends.Count > 0 AndAlso Series.Count > 0 Then
                Dim lineHeight As Integer = Font.Height + 2
                Dim w As Single = 0
                For Each s As Series In Series
                    w = Math.Max(w, g.MeasureString(LegendText(s), Font).Width)
                Next
                Dim size As New Size(CInt(w) + 40, lineHeight * Series.Count + 8)
                Dim top As Integer = free.Top
                If Legends(0).Alignment = StringAlignment.Center Then top = free.Top + (free.Height - size.Height) \ 2
                If Legends(0).Alignment = StringAlignment.Far Then top = free.Bottom - size.Height
                m_legendRect = New Rectangle(free.Right - size.Width, Math.Max(free.Top, top), size.Width, size.Height)
                free.Width -= size.Width + 5
            End If

            m_plot = free
            If ChartAreas.Count = 0 Then Return
            Dim area As ChartArea = ChartAreas(0)
            Dim axes As Axis() = {area.AxisX, area.AxisY, area.AxisX2, area.AxisY2}
            For Each a As Axis In axes
                a.Shown = (a.Enabled = AxisEnabled.True) OrElse (a.Enabled = AxisEnabled.Auto AndAlso UsedBySeries(a))
            Next
            ' The scales depend on the plot size through the automatic interval, and the plot size
            ' on the label widths, so this is done twice.
            For pass As Integer = 1 To 2
                For Each a As Axis In axes
                    SetScale(a, area)
                Next
                Dim left As Integer = If(area.AxisY.Shown, AxisDepth(g, area.AxisY), 10)
                Dim right As Integer = If(area.AxisY2.Shown, AxisDepth(g, area.AxisY2), 10)
                Dim bottom As Integer = If(area.AxisX.Shown, AxisDepth(g, area.AxisX), 10)
                Dim top As Integer = If(area.AxisX2.Shown, AxisDepth(g, area.AxisX2), 10)
                m_plot = Rectangle.FromLTRB(free.Left + left, free.Top + top, Math.Max(free.Left + left + 10, free.Right - right), Math.Max(free.Top + top + 10, free.Bottom - bottom))
            Next
        End Sub

        ''' <summary>True when a series is drawn against the axis (every series uses the primary X).</summary>
        Private Function UsedBySeries(a As Axis) As Boolean
            If Series.Count = 0 Then Return Not a.IsSecondary
            If Not a.IsVertical Then Return Not a.IsSecondary
            For Each s As Series In Series
                If (s.YAxisType = AxisType.Secondary) = a.IsSecondary Then Return True
            Next
            Return False
        End Function

        ''' <summary>Sets ScaleMin, ScaleMax and ScaleInterval from Minimum, Maximum, Interval and the data.</summary>
        Private Sub SetScale(a As Axis, area As ChartArea)
            Dim low As Double = Double.MaxValue, high As Double = Double.MinValue
            DataRange(a, low, high)
            If low > high AndAlso a.IsSecondary Then
                ' With no series of its own a secondary axis follows the primary one.
                DataRange(If(a.IsVertical, area.AxisY, area.AxisX), low, high)
            End If
            If low > high Then low = 0 : high = 1
            If Not Double.IsNaN(a.Minimum) Then low = a.Minimum
            If Not Double.IsNaN(a.Maximum) Then high = a.Maximum
            If high <= low Then
                If Double.IsNaN(a.Maximum) Then high = low + 1 Else low = high - 1
            End If

            Dim length As Double = If(a.IsVertical, m_plot.Height, m_plot.Width)
            Dim interval As Double = a.Interval
            ' An interval giving more than a few hundred steps would clutter the axis.
            If interval <= 0 OrElse (high - low) / interval > 500 Then
                interval = NiceInterval((high - low) / Math.Max(2, length / If(a.IsVertical, 40, 80)))
            End If
            If Double.IsNaN(a.Minimum) Then low = Math.Floor(low / interval + 0.000000001) * interval
            If Double.IsNaN(a.Maximum) Then high = Math.Ceiling(high / interval - 0.000000001) * interval
            If high <= low Then high = low + interval
            a.ScaleMin = low
            a.ScaleMax = high
            a.ScaleInterval = interval
        End Sub

        ''' <summary>Widens low..high to the shown points of the series drawn against the axis.</summary>
        Private Sub DataRange(a As Axis, ByRef low As Double, ByRef high As Double)
            For Each s As Series In Series
                If a.IsVertical AndAlso (s.YAxisType = AxisType.Secondary) <> a.IsSecondary Then Continue For
                If Not a.IsVertical AndAlso a.IsSecondary Then Continue For
                For Each p As DataPoint In s.Points
                    If p.IsEmpty Then Continue For
                    Dim v As Double = If(a.IsVertical, p.YValues(0), p.XValue)
                    If Double.IsNaN(v) OrElse Double.IsInfinity(v) Then Continue For
                    low = Math.Min(low, v)
                    high = Math.Max(high, v)
                Next
            Next
        End Sub

        ''' <summary>The 1, 2 or 5 times a power of ten nearest above rough.</summary>
        Private Shared Function NiceInterval(rough As Double) As Double
            If rough <= 0 OrElse Double.IsNaN(rough) OrElse Double.IsInfinity(rough) Then Return 1
            Dim power As Double = Math.Pow(10, Math.Floor(Math.Log10(rough)))
            For Each m As Double In {1.0, 2.0, 5.0}
                If m * power >= rough Then Return m * power
            Next
            Return 10 * power
        End Function

        ''' <summary>The labels of the axis and their positions: the custom labels when there are some.</summary>
        Private Shared Function AxisLabels(a As Axis) As List(Of KeyValuePair(Of Double, String))
            Dim labels As New List(Of KeyValuePair(Of Double, String))
            If a.CustomLabels.Count > 0 Then
                For Each c As CustomLabel In a.CustomLabels
                    Dim v As Double = (c.FromPosition + c.ToPosition) / 2
                    If c.Text.Trim() <> "" AndAlso v >= a.ScaleMin AndAlso v <= a.ScaleMax Then labels.Add(New KeyValuePair(Of Double, String)(v, c.Text))
                Next
            Else
                For Each v As Double In Steps(a)
                    labels.Add(New KeyValuePair(Of Double, String)(v, (Math.Round(v / a.ScaleInterval) * a.ScaleInterval).ToString("G6")))
                Next
            End If
            Return labels
        End Function

        ''' <summary>Positions of the grid lines and tick marks.</summary>
        Private Shared Function Steps(a As Axis) As List(Of Double)
            Dim values As New List(Of Double)
            Dim first As Double = Math.Ceiling(a.ScaleMin / a.ScaleInterval - 0.000000001)
            Dim i As Double = first
            Do
                Dim v As Double = i * a.ScaleInterval
                If v > a.ScaleMax + a.ScaleInterval * 0.000000001 Then Exit Do
                values.Add(v)
                i += 1
            Loop
            Return values
        End Function

        ''' <summary>Space taken outside the plot by the ticks, labels and title of the axis.</summary>
        Private Function AxisDepth(g As Graphics, a As Axis) As Integer
            Dim depth As Single = TickLength + 4
            Dim labelDepth As Single = 0
            For Each label As KeyValuePair(Of Double, String) In AxisLabels(a)
                Dim size As SizeF = g.MeasureString(label.Value, Font)
                If a.IsVertical Then
                    labelDepth = Math.Max(labelDepth, size.Width)
                Else
                    labelDepth = Math.Max(labelDepth, RotatedHeight(size, a.LabelStyle.Angle))
                End If
            Next
            depth += labelDepth
            If a.Title <> "" Then
                Dim size As SizeF = g.MeasureString(a.Title, a.TitleFont)
                depth += 4 + If(a.IsVertical AndAlso a.TextOrientation = TextOrientation.Horizontal, size.Width, size.Height)
            End If
            Return CInt(Math.Ceiling(depth))
        End Function

        Private Shared Function RotatedHeight(size As SizeF, angle As Integer) As Single
            Dim r As Double = angle * Math.PI / 180
            Return CSng(Math.Abs(size.Width * Math.Sin(r)) + Math.Abs(size.Height * Math.Cos(r)))
        End Function

        Private Sub DrawArea(g As Graphics, area As ChartArea)
            If Not DrawBackImage(g, area.BackImage, m_plot) Then g.FillRectangle(Brushes.White, m_plot)

            ' Grid lines of the primary axes.
            Using gridPen As New Pen(Color.LightGray)
                If area.AxisX.Shown AndAlso area.AxisX.MajorGrid.Enabled Then
                    For Each v As Double In Steps(area.AxisX)
                        Dim x As Single = AxisPixel(area.AxisX, v)
                        g.DrawLine(gridPen, x, m_plot.Top, x, m_plot.Bottom)
                    Next
                End If
                If area.AxisY.Shown AndAlso area.AxisY.MajorGrid.Enabled Then
                    For Each v As Double In Steps(area.AxisY)
                        Dim y As Single = AxisPixel(area.AxisY, v)
                        g.DrawLine(gridPen, m_plot.Left, y, m_plot.Right, y)
                    Next
                End If
            End Using

            For Each a As Axis In {area.AxisX, area.AxisY, area.AxisX2, area.AxisY2}
                If a.Shown Then DrawAxis(g, a)
            Next

            Dim oldClip As Region = g.Clip
            g.SetClip(m_plot)
            For i As Integer = 0 To Series.Count - 1
                DrawSeries(g, Series(i), area)
            Next
            g.Clip = oldClip
            g.DrawRectangle(Pens.Black, m_plot)
        End Sub

        Private Sub DrawAxis(g As Graphics, a As Axis)
            ' The axis line lies on the plot border; outward is -1 for the left and top sides.
            Dim outward As Integer = If(a.IsSecondary, -1, 1)
            If a.IsVertical Then outward = -outward
            Dim edge As Single
            If a.IsVertical Then
                edge = If(a.IsSecondary, m_plot.Right, m_plot.Left)
            Else
                edge = If(a.IsSecondary, m_plot.Top, m_plot.Bottom)
            End If

            If a.MajorTickMark.Enabled Then
                For Each v As Double In Steps(a)
                    Dim p As Single = AxisPixel(a, v)
                    If a.IsVertical Then
                        g.DrawLine(Pens.Black, edge, p, edge + outward * TickLength, p)
                    Else
                        g.DrawLine(Pens.Black, p, edge, p, edge + outward * TickLength)
                    End If
                Next
            End If

            Dim labelStart As Single = edge + outward * (TickLength + 2)
            Dim labelDepth As Single = 0
            Using brush As New SolidBrush(ForeColor)
                For Each label As KeyValuePair(Of Double, String) In AxisLabels(a)
                    Dim p As Single = AxisPixel(a, label.Key)
                    Dim size As SizeF = g.MeasureString(label.Value, Font)
                    If a.IsVertical Then
                        Dim x As Single = If(outward < 0, labelStart - size.Width, labelStart)
                        g.DrawString(label.Value, Font, brush, x, p - size.Height / 2)
                        labelDepth = Math.Max(labelDepth, size.Width)
                    ElseIf a.LabelStyle.Angle = 0 Then
                        Dim y As Single = If(outward < 0, labelStart - size.Height, labelStart)
                        g.DrawString(label.Value, Font, brush, p - size.Width / 2, y)
                        labelDepth = Math.Max(labelDepth, size.Height)
                    Else
                        ' Rotated about its start, which sits on the tick; the text runs away from the plot.
                        Dim state As Drawing2D.GraphicsState = g.Save()
                        g.TranslateTransform(p, labelStart)
                        g.RotateTransform(If(outward < 0, -a.LabelStyle.Angle, a.LabelStyle.Angle))
                        g.DrawString(label.Value, Font, brush, 0, -size.Height / 2)
                        g.Restore(state)
                        labelDepth = Math.Max(labelDepth, RotatedHeight(size, a.LabelStyle.Angle))
                    End If
                Next

                If a.Title = "" Then Return
                Dim titleStart As Single = labelStart + outward * (labelDepth + 4)
                Dim titleSize As SizeF = g.MeasureString(a.Title, a.TitleFont)
                If Not a.IsVertical Then
                    Dim y As Single = If(outward < 0, titleStart - titleSize.Height, titleStart)
                    g.DrawString(a.Title, a.TitleFont, brush, (m_plot.Left + m_plot.Right - titleSize.Width) / 2, y)
                ElseIf a.TextOrientation = TextOrientation.Horizontal Then
                    Dim x As Single = If(outward < 0, titleStart - titleSize.Width, titleStart)
                    g.DrawString(a.Title, a.TitleFont, brush, x, (m_plot.Top + m_plot.Bottom - titleSize.Height) / 2)
                Else
                    ' Read upwards on the left, downwards on the right.
                    Dim state As Drawing2D.GraphicsState = g.Save()
                    If outward < 0 Then
                        g.TranslateTransform(titleStart - titleSize.Height, (m_plot.Top + m_plot.Bottom + titleSize.Width) / 2)
                        g.RotateTransform(-90)
                    Else
                        g.TranslateTransform(titleStart + titleSize.Height, (m_plot.Top + m_plot.Bottom - titleSize.Width) / 2)
                        g.RotateTransform(90)
                    End If
                    g.DrawString(a.Title, a.TitleFont, brush, 0, 0)
                    g.Restore(state)
                End If
            End Using
        End Sub

        ''' <summary>Draws the line through the shown points, broken at empty points, and the markers.</summary>
        Private Sub DrawSeries(g As Graphics, s As Series, area As ChartArea)
            Dim yAxis As Axis = If(s.YAxisType = AxisType.Secondary, area.AxisY2, area.AxisY)
            Dim color As Color = SeriesColor(s)
            Dim run As New List(Of PointF)
            Using pen As New Pen(color, Math.Max(1, s.BorderWidth)), brush As New SolidBrush(color)
                pen.LineJoin = LineJoin.Round
                For i As Integer = 0 To s.Points.Count
                    If i = s.Points.Count OrElse s.Points(i).IsEmpty Then
                        If run.Count > 1 AndAlso s.BorderWidth > 0 Then g.DrawLines(pen, run.ToArray())
                        run.Clear()
                    Else
                        run.Add(ToPixel(area.AxisX, yAxis, s.Points(i)))
                    End If
                Next
                If s.MarkerStyle = MarkerStyle.Circle AndAlso s.MarkerSize > 0 Then
                    For Each p As DataPoint In s.Points
                        If p.IsEmpty Then Continue For
                        Dim c As PointF = ToPixel(area.AxisX, yAxis, p)
                        g.FillEllipse(brush, c.X - s.MarkerSize / 2.0!, c.Y - s.MarkerSize / 2.0!, s.MarkerSize, s.MarkerSize)
                    Next
                End If
            End Using
        End Sub

        Private Sub DrawLegend(g As Graphics, legend As Legend)
            If Not DrawBackImage(g, legend.BackImage, m_legendRect) Then g.FillRectangle(Brushes.White, m_legendRect)
            g.DrawRectangle(Pens.Gray, m_legendRect)
            Dim lineHeight As Integer = Font.Height + 2
            Dim y As Integer = m_legendRect.Top + 4
            Using textBrush As New SolidBrush(ForeColor)
                For Each s As Series In Series
                    Dim middle As Single = y + lineHeight / 2.0!
                    Using pen As New Pen(SeriesColor(s), Math.Max(1, s.BorderWidth)), brush As New SolidBrush(SeriesColor(s))
                        g.DrawLine(pen, m_legendRect.Left + 6, middle, m_legendRect.Left + 30, middle)
                        If s.MarkerStyle = MarkerStyle.Circle AndAlso s.MarkerSize > 0 Then
                            Dim d As Single = Math.Max(s.MarkerSize, 4)
                            g.FillEllipse(brush, m_legendRect.Left + 18 - d / 2, middle - d / 2, d, d)
                        End If
                    End Using
                    g.DrawString(LegendText(s), Font, textBrush, m_legendRect.Left + 34, y + 1)
                    y += lineHeight
                Next
            End Using
        End Sub

        ''' <summary>A callout beside its anchor point, or a box at the annotation's X and Y.</summary>
        Private Sub DrawAnnotation(g As Graphics, a As Annotation)
            Dim text As String = a.Text.Replace("\n", vbLf)
            Dim size As SizeF = g.MeasureString(text, Font)
            Dim box As RectangleF
            Dim anchor As PointF = PointF.Empty
            Dim hasAnchor As Boolean = False
            If a.AnchorDataPoint IsNot Nothing AndAlso ChartAreas.Count > 0 Then
                For Each s As Series In Series
                    If s.Points.Contains(a.AnchorDataPoint) Then
                        Dim area As ChartArea = ChartAreas(0)
                        anchor = ToPixel(area.AxisX, If(s.YAxisType = AxisType.Secondary, area.AxisY2, area.AxisY), a.AnchorDataPoint)
                        hasAnchor = True
                        Exit For
                    End If
                Next
                If Not hasAnchor Then Return
                box = New RectangleF(anchor.X + 12, anchor.Y - 12 - size.Height - 4, size.Width + 8, size.Height + 4)
                ' Kept inside the chart.
                If box.Right > ClientSize.Width Then box.X = anchor.X - 12 - box.Width
                If box.Top < 0 Then box.Y = anchor.Y + 12
            ElseIf Not Double.IsNaN(a.X) AndAlso Not Double.IsNaN(a.Y) Then
                box = New RectangleF(CSng(ClientSize.Width * a.X / 100), CSng(ClientSize.Height * a.Y / 100), size.Width + 8, size.Height + 4)
                If Not Double.IsNaN(a.Width) Then box.Width = CSng(ClientSize.Width * a.Width / 100)
                If Not Double.IsNaN(a.Height) Then box.Height = CSng(ClientSize.Height * a.Height / 100)
            Else
                Return
            End If

            Dim back As Color = If(a.BackColor.IsEmpty OrElse a.BackColor.A = 0, Color.FromArgb(235, Color.LightYellow), a.BackColor)
            Using brush As New SolidBrush(back), textBrush As New SolidBrush(ForeColor)
                If hasAnchor Then
                    g.DrawLine(Pens.Black, anchor, New PointF(If(box.X > anchor.X, box.Left, box.Right), If(box.Y > anchor.Y, box.Top, box.Bottom)))
                    g.DrawEllipse(Pens.Black, anchor.X - 4, anchor.Y - 4, 8, 8)
                End If
                g.FillRectangle(brush, box)
                g.DrawRectangle(Pens.Black, box.X, box.Y, box.Width, box.Height)
                g.DrawString(text, Font, textBrush, box.X + 4, box.Y + 2)
            End Using
        End Sub

        Private Function SeriesColor(s As Series) As Color
            If Not s.Color.IsEmpty Then Return s.Color
            Return PastelColors(Math.Max(0, Series.IndexOf(s)) Mod PastelColors.Length)
        End Function

        Private Shared Function LegendText(s As Series) As String
            Return If(s.LegendText = "", s.Name, s.LegendText)
        End Function

        Private Function ToPixel(xAxis As Axis, yAxis As Axis, p As DataPoint) As PointF
            Return New PointF(AxisPixel(xAxis, p.XValue), AxisPixel(yAxis, p.YValues(0)))
        End Function

        ''' <summary>Pixel position of an axis value, limited to keep GDI+ within its range.</summary>
        Private Function AxisPixel(a As Axis, value As Double) As Single
            Dim f As Double = (value - a.ScaleMin) / (a.ScaleMax - a.ScaleMin)
            If Double.IsNaN(f) Then f = 0
            f = Math.Max(-100, Math.Min(100, f))
            If a.IsVertical Then Return CSng(m_plot.Bottom - f * m_plot.Height)
            Return CSng(m_plot.Left + f * m_plot.Width)
        End Function

        Private Shared Function Distance(a As PointF, b As PointF) As Double
            Return Math.Sqrt((a.X - b.X) ^ 2 + (a.Y - b.Y) ^ 2)
        End Function

        Private Shared Function SegmentDistance(p As PointF, a As PointF, b As PointF) As Double
            Dim dx As Double = b.X - a.X, dy As Double = b.Y - a.Y
            Dim lengthSquared As Double = dx * dx + dy * dy
            If lengthSquared = 0 Then Return Distance(p, a)
            Dim t As Double = Math.Max(0, Math.Min(1, ((p.X - a.X) * dx + (p.Y - a.Y) * dy) / lengthSquared))
            Return Distance(p, New PointF(CSng(a.X + t * dx), CSng(a.Y + t * dy)))
        End Function

        Private Shared Function AlignmentFormat(alignment As ContentAlignment) As StringFormat
            Dim format As New StringFormat
            Select Case alignment
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                    format.Alignment = StringAlignment.Near
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    format.Alignment = StringAlignment.Far
                Case Else
                    format.Alignment = StringAlignment.Center
            End Select
            Return format
        End Function

        ''' <summary>Draws the image file stretched over the rectangle; False when there is no such file.</summary>
        Private Shared Function DrawBackImage(g As Graphics, path As String, rect As Rectangle) As Boolean
            If String.IsNullOrEmpty(path) Then Return False
            ' The program builds these paths with backslashes.
            path = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not IO.File.Exists(path) Then Return False
            Using image As Image = Image.FromFile(path)
                g.DrawImage(image, rect)
            End Using
            Return True
        End Function
    End Class

End Namespace
