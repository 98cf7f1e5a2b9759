' Stands in for System.Windows.Forms.DataVisualization.Charting.Chart, the chart control of
' System.Windows.Forms.DataVisualization.dll (Mono's copy is a stub that throws and paints
' nothing). It paints plainly what it is given: back colour, back image and border, each chart
' area at its Position with its back image, axes, labels, grids and axis titles, the titles,
' and SplineArea, Point (Cross marker) and Bar series. No legend, no interactivity.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Linq

Public Class Chart
    Inherits Control
    Implements ISupportInitialize

    Private initializing As Boolean
    Private Shared ReadOnly LabelFont As New Font("Microsoft Sans Serif", 8)

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                 ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        BackColor = Color.White
    End Sub

    Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
    Public ReadOnly Property Series As New Collection(Of Series)
    Public ReadOnly Property Titles As New Collection(Of Title)
    Public Property BorderlineColor As Color = Color.Black
    ' A file path; drawn over the whole chart.
    Public Property BackImage As String = ""
    ''' <summary>
    ''' Stored but never read; the real Chart uses it to place a back image that is drawn unscaled.
    ''' </summary>
    Public Property BackImageAlignment As ChartImageAlignmentStyle
    Public Property BackImageWrapMode As ChartImageWrapMode
    ''' <summary>
    ''' Stored but never read: a series or point without a colour of its own is drawn grey by
    ''' ColorOf, whereas the real Chart gives each such series a colour from its palette.
    ''' </summary>
    Public Property Palette As ChartColorPalette

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        initializing = True
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        initializing = False
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Not initializing Then Render(e.Graphics, ClientSize)
    End Sub

    ' Draws the chart at its own size with its top left corner at targetBounds' corner, clipped to targetBounds.
    Public Shadows Sub DrawToBitmap(bitmap As Bitmap, targetBounds As Rectangle)
        Using g = Graphics.FromImage(bitmap)
            g.SetClip(targetBounds)
            g.TranslateTransform(targetBounds.X, targetBounds.Y)
            Render(g, Size)
        End Using
    End Sub

    Private Sub Render(g As Graphics, sz As Size)
        Dim r As New Rectangle(Point.Empty, sz)
        Using b As New SolidBrush(BackColor)
            g.FillRectangle(b, r)
        End Using
        DrawImage(g, BackImage, BackImageWrapMode, r)
        For Each a In ChartAreas
            PaintArea(g, a, r)
        Next
        Dim topY As Single = 0, botY As Single = sz.Height
        For Each t In Titles
            Dim ts = g.MeasureString(t.Text, t.Font)
            Dim y As Single
            If t.Docking = Docking.Bottom Then
                botY -= ts.Height : y = botY
            Else
                y = topY : topY += ts.Height
            End If
            y = Math.Max(0, Math.Min(sz.Height - ts.Height, y + t.DockingOffset * sz.Height / 100.0F))
            Dim x As Single = (sz.Width - ts.Width) / 2
            If (t.Alignment And 273) <> 0 Then x = 2 ' left aligned
            If (t.Alignment And 1092) <> 0 Then x = sz.Width - ts.Width - 2 ' right aligned
            g.DrawString(t.Text, t.Font, Brushes.Black, x, y)
        Next
        Using p As New Pen(BorderlineColor)
            g.DrawRectangle(p, 0, 0, sz.Width - 1, sz.Height - 1)
        End Using
    End Sub

    Private Shared Sub DrawImage(g As Graphics, path As String, mode As ChartImageWrapMode, r As RectangleF)
        If String.IsNullOrEmpty(path) Then Return
        If Not File.Exists(path) Then path = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        If Not File.Exists(path) Then Return
        Using ms As New MemoryStream(File.ReadAllBytes(path)), img = Image.FromStream(ms)
            If mode = ChartImageWrapMode.Scaled Then
                g.DrawImage(img, r)
            Else
                Using tb As New TextureBrush(img)
                    tb.TranslateTransform(r.X, r.Y)
                    g.FillRectangle(tb, r)
                End Using
            End If
        End Using
    End Sub

    Private Sub PaintArea(g As Graphics, a As ChartArea, cr As Rectangle)
        Dim p = a.Position
        Dim ar = If(p.Auto, New RectangleF(cr.X, cr.Y, cr.Width, cr.Height),
            New RectangleF(cr.Width * p.X / 100, cr.Height * p.Y / 100, cr.Width * p.Width / 100, cr.Height * p.Height / 100))
        Dim ser = Series.Where(Function(s) s.ChartArea = a.Name OrElse (s.ChartArea = "" AndAlso a Is ChartAreas(0))).ToList()
        ' A bar chart turns the axes: X runs up the left side, Y along the bottom.
        Dim bar = ser.Any(Function(s) s.ChartType = SeriesChartType.Bar)
        Dim axes = {a.AxisX, a.AxisY, a.AxisX2, a.AxisY2}
        Dim m(3) As Single
        For i = 0 To 3
            Dim ax = axes(i)
            ax.Side = If(bar, {1, 0, 3, 2}(i), i)
            ax.Shown = ax.Enabled = AxisEnabled.True OrElse (ax.Enabled = AxisEnabled.Auto AndAlso i < 2)
            If Not ax.Shown Then Continue For
            SetScale(ax, ser, i Mod 2 = 0)
            Dim ext As Single = If(HasTicks(ax), 5, 0)
            If ax.LabelStyle.Enabled AndAlso ax.Labels.Count > 0 Then
                ext += 2 + ax.Labels.Max(Function(l)
                                             Dim s = g.MeasureString(l.Value, LabelFont)
                                             Return If(ax.Side Mod 2 = 1, s.Width, s.Height)
                                         End Function)
            End If
            If ax.Title <> "" Then ext += 2 + g.MeasureString(ax.Title, ax.TitleFont).Height
            m(ax.Side) = ext
        Next
        Dim pr As New RectangleF(ar.X + m(1) + 8, ar.Y + m(2) + 8, ar.Width - m(1) - m(3) - 16, ar.Height - m(0) - m(2) - 16)
        If pr.Width < 2 OrElse pr.Height < 2 Then Return

        If Not a.BackColor.IsEmpty Then
            Using b As New SolidBrush(a.BackColor)
                g.FillRectangle(b, pr)
            End Using
        End If
        DrawImage(g, a.BackImage, a.BackImageWrapMode, pr)
        For Each ax In axes.Where(Function(x) x.Shown)
            DrawGrid(g, ax, ax.MinorGrid, If(ax.MinorGrid.Interval > 0, ax.MinorGrid.Interval, ax.Iv / 5), pr)
            DrawGrid(g, ax, ax.MajorGrid, If(ax.MajorGrid.Interval > 0, ax.MajorGrid.Interval, ax.Iv), pr)
        Next

        Dim st = g.Save()
        g.IntersectClip(pr)
        For Each s In ser
            Dim pts = s.Points.Select(Function(d) New PointF(Pos(a.AxisX, d.XValue, pr), Pos(a.AxisY, d.YValues(0), pr))).ToArray()
            Select Case s.ChartType
                Case SeriesChartType.SplineArea
                    If pts.Length < 2 Then Continue For
                    Dim baseY = Pos(a.AxisY, Math.Max(a.AxisY.Min, Math.Min(a.AxisY.Max, 0)), pr)
                    Using path As New GraphicsPath
                        path.AddCurve(pts, 0.5F)
                        path.AddLine(pts.Last().X, pts.Last().Y, pts.Last().X, baseY)
                        path.AddLine(pts.Last().X, baseY, pts(0).X, baseY)
                        path.CloseFigure()
                        Dim c = ColorOf(s.Color)
                        Dim br As Brush = New SolidBrush(c)
                        If s.BackGradientStyle = GradientStyle.LeftRight AndAlso Not s.BackSecondaryColor.IsEmpty Then
                            Dim bx = path.GetBounds()
                            br.Dispose()
                            br = New LinearGradientBrush(New RectangleF(bx.X, bx.Y, Math.Max(1, bx.Width), Math.Max(1, bx.Height)),
                                                         c, s.BackSecondaryColor, LinearGradientMode.Horizontal) With {.WrapMode = WrapMode.TileFlipX}
                        End If
                        g.FillPath(br, path)
                        br.Dispose()
                    End Using
                Case SeriesChartType.Point
                    For i = 0 To pts.Length - 1
                        Dim d = s.Points(i)
                        If d.MarkerStyle = MarkerStyle.Cross AndAlso d.MarkerSize > 0 Then DrawCross(g, d, pts(i), ColorOf(d.MarkerColor, d.Color, s.Color))
                    Next
                Case SeriesChartType.Bar
                    For Each d In s.Points
                        Dim rb = BarRect(a, d, pr)
                        Using b As New SolidBrush(ColorOf(d.Color, s.Color))
                            g.FillRectangle(b, rb)
                        End Using
                        If Not d.BorderColor.IsEmpty AndAlso d.BorderWidth > 0 Then
                            Using pen As New Pen(d.BorderColor, d.BorderWidth)
                                g.DrawRectangle(pen, rb.X, rb.Y, rb.Width, rb.Height)
                            End Using
                        End If
                    Next
            End Select
        Next
        g.Restore(st)

        If a.BorderDashStyle <> ChartDashStyle.NotSet Then
            Using pen As New Pen(Color.Black) With {.DashStyle = Dash(a.BorderDashStyle)}
                g.DrawRectangle(pen, pr.X, pr.Y, pr.Width, pr.Height)
            End Using
        End If
        For Each ax In axes.Where(Function(x) x.Shown)
            DrawAxis(g, ax, pr)
        Next
        ' Bar labels: the point's Label, else its value where IsValueShownAsLabel.
        For Each s In ser.Where(Function(x) x.ChartType = SeriesChartType.Bar)
            For Each d In s.Points
                ' Only Bar series get labels in this stub; the real Chart also labels the points
                ' of Point and SplineArea series when IsValueShownAsLabel or Label is set.
                Dim text = If(d.Label <> "", d.Label, If(d.IsValueShownAsLabel, d.YValues(0).ToString(), ""))
                If text = "" Then Continue For
                Dim rb = BarRect(a, d, pr)
                Dim ts = g.MeasureString(text, s.Font)
                Dim x = If(d.YValues(0) < 0, rb.Left - ts.Width - 2, rb.Right + 2)
                If x + ts.Width > pr.Right Then x = Math.Min(rb.Right, pr.Right) - ts.Width - 2
                If x < pr.Left Then x = rb.Left + 2
                Using b As New SolidBrush(d.LabelForeColor)
                    g.DrawString(text, s.Font, b, x, rb.Y + (rb.Height - ts.Height) / 2)
                End Using
            Next
        Next
    End Sub

    ' Range, interval and labels of an axis; where Minimum or Maximum is NaN, from the data.
    Private Shared Sub SetScale(ax As Axis, ser As List(Of Series), isX As Boolean)
        Dim vals = ser.SelectMany(Function(s) s.Points).Select(Function(d) If(isX, d.XValue, d.YValues(0))).ToList()
        Dim cat = ser.SelectMany(Function(s) s.Points).Where(Function(d) isX AndAlso d.AxisLabel <> "").ToList()
        Dim lo = If(vals.Count > 0, vals.Min(), 0), hi = If(vals.Count > 0, vals.Max(), 1)
        If Not isX Then lo = Math.Min(lo, 0) : hi = Math.Max(hi, 0)
        If cat.Count > 0 AndAlso ax.IsMarginVisible Then lo -= 1 : hi += 1
        ax.Min = If(Double.IsNaN(ax.Minimum), lo, ax.Minimum)
        ax.Max = If(Double.IsNaN(ax.Maximum), hi, ax.Maximum)
        If ax.Max <= ax.Min Then ax.Max = ax.Min + 1
        ax.Iv = ax.Interval
        If ax.Iv <= 0 Then
            ax.Iv = If(cat.Count > 0, 1, Math.Pow(10, Math.Floor(Math.Log10((ax.Max - ax.Min) / 5))))
            Dim f = (ax.Max - ax.Min) / 5 / ax.Iv
            If cat.Count = 0 Then ax.Iv *= If(f <= 1, 1, If(f <= 2, 2, If(f <= 5, 5, 10)))
        End If
        ax.Labels.Clear()
        If cat.Count > 0 Then
            ax.Labels.AddRange(cat.Select(Function(d) New KeyValuePair(Of Double, String)(d.XValue, d.AxisLabel)))
        Else
            For Each v In Steps(ax, If(ax.LabelStyle.Interval > 0, ax.LabelStyle.Interval, ax.Iv))
                ax.Labels.Add(New KeyValuePair(Of Double, String)(v, v.ToString(ax.LabelStyle.Format)))
            Next
        End If
    End Sub

    Private Shared Iterator Function Steps(ax As Axis, iv As Double) As IEnumerable(Of Double)
        If iv <= 0 OrElse (ax.Max - ax.Min) / iv > 2000 Then Return
        For k = 0 To CInt(Math.Floor((ax.Max - ax.Min) / iv + 0.000001))
            Yield Math.Round(ax.Min + k * iv, 10)
        Next
    End Function

    ' Pixel coordinate of v along the axis' side of the plot rectangle.
    Private Shared Function Pos(ax As Axis, v As Double, pr As RectangleF) As Single
        Dim f = (v - ax.Min) / (ax.Max - ax.Min)
        Return CSng(If(ax.Side Mod 2 = 0, pr.Left + f * pr.Width, pr.Bottom - f * pr.Height))
    End Function

    Private Shared Function HasTicks(ax As Axis) As Boolean
        Return ax.MajorTickMark.Enabled AndAlso ax.MajorTickMark.TickMarkStyle <> TickMarkStyle.None
    End Function

    Private Shared Function Dash(s As ChartDashStyle) As DashStyle
        Return If(s = ChartDashStyle.Dot, DashStyle.Dot, DashStyle.Solid)
    End Function

    Private Shared Function ColorOf(ParamArray cs As Color()) As Color
        For Each c In cs
            If Not c.IsEmpty Then Return c
        Next
        Return Color.Gray
    End Function

    Private Shared Sub DrawGrid(g As Graphics, ax As Axis, gr As Grid, iv As Double, pr As RectangleF)
        If Not gr.Enabled Then Return
        Using pen As New Pen(gr.LineColor) With {.DashStyle = Dash(gr.LineDashStyle)}
            For Each v In Steps(ax, iv)
                Dim q = Pos(ax, v, pr)
                If ax.Side Mod 2 = 0 Then g.DrawLine(pen, q, pr.Top, q, pr.Bottom) Else g.DrawLine(pen, pr.Left, q, pr.Right, q)
            Next
        End Using
    End Sub

    ' Axis line, outside tick marks, labels and the axis title on the axis' side of the plot.
    Private Shared Sub DrawAxis(g As Graphics, ax As Axis, pr As RectangleF)
        Dim horiz = ax.Side Mod 2 = 0
        Dim edge = {pr.Bottom, pr.Left, pr.Top, pr.Right}(ax.Side)
        Dim out = If(ax.Side < 2, 1, -1) * If(horiz, 1, -1) ' direction away from the plot
        If horiz Then g.DrawLine(Pens.Black, pr.Left, edge, pr.Right, edge) Else g.DrawLine(Pens.Black, edge, pr.Top, edge, pr.Bottom)
        Dim d As Single = 0
        If HasTicks(ax) Then
            d = 5
            Using pen As New Pen(ax.MajorTickMark.LineColor)
                For Each v In Steps(ax, If(ax.MajorTickMark.Interval > 0, ax.MajorTickMark.Interval, ax.Iv))
                    Dim q = Pos(ax, v, pr)
                    If horiz Then g.DrawLine(pen, q, edge, q, edge + out * 5) Else g.DrawLine(pen, edge, q, edge + out * 5, q)
                Next
            End Using
        End If
        If ax.LabelStyle.Enabled AndAlso ax.Labels.Count > 0 Then
            Dim ext As Single = 0
            For Each l In ax.Labels
                Dim s = g.MeasureString(l.Value, LabelFont)
                Dim q = Pos(ax, l.Key, pr)
                Dim w = If(horiz, s.Height, s.Width)
                Dim c = edge + out * (d + 2 + w / 2)
                If horiz Then
                    g.DrawString(l.Value, LabelFont, Brushes.Black, q - s.Width / 2, c - s.Height / 2)
                Else
                    g.DrawString(l.Value, LabelFont, Brushes.Black, If(out < 0, edge - d - 2 - s.Width, edge + d + 2), q - s.Height / 2)
                End If
                ext = Math.Max(ext, w)
            Next
            d += 2 + ext
        End If
        If ax.Title = "" Then Return
        Dim ts = g.MeasureString(ax.Title, ax.TitleFont)
        Dim angle As Single = If(horiz, 0, If(ax.Side = 1, -90, 90))
        If ax.TextOrientation = TextOrientation.Rotated90 Then angle = 90
        If ax.TextOrientation = TextOrientation.Rotated270 Then angle = -90
        Dim mid = If(horiz, pr.Left + pr.Width / 2, pr.Top + pr.Height / 2), tc = edge + out * (d + 2 + ts.Height / 2)
        Dim st = g.Save()
        If horiz Then g.TranslateTransform(mid, tc) Else g.TranslateTransform(tc, mid)
        g.RotateTransform(angle)
        Using b As New SolidBrush(ax.TitleForeColor)
            g.DrawString(ax.Title, ax.TitleFont, b, -ts.Width / 2, -ts.Height / 2)
        End Using
        g.Restore(st)
    End Sub

    ' A bar runs from 0 (kept inside the value axis) to the point's value, 0.8 of a category thick.
    Private Shared Function BarRect(a As ChartArea, d As DataPoint, pr As RectangleF) As RectangleF
        Dim c = Pos(a.AxisX, d.XValue, pr), h = Math.Abs(Pos(a.AxisX, d.XValue + 1, pr) - c) * 0.4F
        Dim v0 = Pos(a.AxisY, Math.Max(a.AxisY.Min, Math.Min(a.AxisY.Max, 0)), pr), v1 = Pos(a.AxisY, d.YValues(0), pr)
        Return New RectangleF(Math.Min(v0, v1), c - h, Math.Abs(v1 - v0), 2 * h)
    End Function

    ' A filled plus sign MarkerSize across, outlined in MarkerBorderColor.
    Private Shared Sub DrawCross(g As Graphics, d As DataPoint, p As PointF, c As Color)
        Dim r = d.MarkerSize / 2.0F, t = Math.Max(1, d.MarkerSize / 8.0F)
        Dim pts = {New PointF(-t, -r), New PointF(t, -r), New PointF(t, -t), New PointF(r, -t), New PointF(r, t), New PointF(t, t),
                   New PointF(t, r), New PointF(-t, r), New PointF(-t, t), New PointF(-r, t), New PointF(-r, -t), New PointF(-t, -t)}
        pts = pts.Select(Function(q) New PointF(p.X + q.X, p.Y + q.Y)).ToArray()
        Using b As New SolidBrush(c)
            g.FillPolygon(b, pts)
        End Using
        If Not d.MarkerBorderColor.IsEmpty AndAlso d.MarkerBorderWidth > 0 Then
            Using pen As New Pen(d.MarkerBorderColor, d.MarkerBorderWidth)
                g.DrawPolygon(pen, pts)
            End Using
        End If
    End Sub
End Class
