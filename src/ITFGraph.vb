Option Strict Off
Option Explicit On

Namespace Global.ITF

    ''' <summary>
    ''' One line of an ITFGraph: a ring of up to MaxPoints points, the window it is drawn in and its
    ''' colour. points (also reached as numPoints) counts the points held and cursor is the next slot
    ''' written, so both at 0 leave the line empty.
    ''' </summary>
    Public Class ITFGraphLine
        Private mData(499) As PointF
        Public cursor As Integer
        Public points As Integer
        Public xMinRange As Single = 0
        Public xMaxRange As Single = 60
        Public yMinRange As Single = -1
        Public yMaxRange As Single = 1
        ''' <summary>
        ''' Percentage of the x window that the window moves on when data passes its right edge.
        ''' </summary>
        Public xScrollFactor As Single = 25
        Public enabled As Boolean = True
        Public color As Color = Color.Lime

        Public Property numPoints() As Integer
            Get
                Return points
            End Get
            Set(ByVal value As Integer)
                points = value
            End Set
        End Property

        ''' <summary>
        ''' How many points the line keeps; a new size empties the line.
        ''' </summary>
        Public Property MaxPoints() As Integer
            Get
                Return mData.Length
            End Get
            Set(ByVal value As Integer)
                If value > 0 And value <> mData.Length Then
                    ReDim mData(value - 1)
                    points = 0
                    cursor = 0
                End If
            End Set
        End Property

        ''' <summary>
        ''' Stores a point at cursor; once the ring is full the oldest point is overwritten.
        ''' </summary>
        Public Sub addPoint(ByVal p As PointF)
            mData(cursor Mod mData.Length) = p
            cursor = (cursor + 1) Mod mData.Length
            If points < mData.Length Then points += 1
        End Sub

        ''' <summary>
        ''' The points held, oldest first.
        ''' </summary>
        Public Function getPoints() As PointF()
            Dim n As Integer = Math.Min(Math.Max(points, 0), mData.Length)
            Dim result(n - 1) As PointF
            For k As Integer = 0 To n - 1
                result(k) = mData((cursor - n + k + 2 * mData.Length) Mod mData.Length)
            Next
            Return result
        End Function
    End Class

    ''' <summary>
    ''' Strip chart of up to six lines against elapsed seconds. Properties set by the callers take
    ''' effect at applyChanges, which takes the drawing window from lines(0) and repaints.
    ''' </summary>
    Public Class ITFGraph
        Inherits System.Windows.Forms.UserControl

        Public ReadOnly lines As New List(Of ITFGraphLine)
        Public lineCount As Integer = 1

        Public mainTitle As String = ""
        Public XTitle As String = ""
        Public yTitle As String = ""

        Public xAxisEnabled As Boolean = True
        Public xAxisTickResolution As Single = 10
        Public xAxisTextMajorInterval As Single = 10
        Public xAxisTextMinorInterval As Single = 0
        Public yAxisEnabled As Boolean = True
        Public yAxisTickResolution As Single = 0.5
        Public yAxisDigits As Integer = 1

        Public xGridEnable As Boolean = True
        Public xGridResolution As Single = 10
        Public yGridEnable As Boolean = True
        Public yGridResolution As Single = 0.5
        Public yGridSolidZero As Boolean = True

        Public xMinRange As Single = 0
        Public xMaxRange As Single = 60
        Public xRange As Single = 60
        Public yMinRange As Single = -1
        Public yMaxRange As Single = 1

        ' where setXLimits last put the start of the x window; resetRange returns to it
        Private mXStart As Single = 0
        Private mToolTip As New ToolTip

        Public Sub New()
            For i As Integer = 0 To 5
                lines.Add(New ITFGraphLine)
            Next
            ForeColor = Color.White
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub setToolTip(ByVal text As String)
            mToolTip.SetToolTip(Me, text)
        End Sub

        Public Sub setXLimits(ByVal min As Single, ByVal max As Single)
            mXStart = min
            setXWindow(min, max)
        End Sub

        ''' <summary>
        ''' Sets the width of the x window, in seconds, keeping its start.
        ''' </summary>
        Public Sub setXRange(ByVal range As Single)
            xRange = range
            setXWindow(xMinRange, xMinRange + range)
        End Sub

        Public Sub setYLimits(ByVal min As Single, ByVal max As Single)
            yMinRange = min
            yMaxRange = max
            For Each ln As ITFGraphLine In lines
                ln.yMinRange = min
                ln.yMaxRange = max
            Next
        End Sub

        Public Sub setScrollFactor(ByVal percent As Single)
            For Each ln As ITFGraphLine In lines
                ln.xScrollFactor = percent
            Next
        End Sub

        ''' <summary>
        ''' Moves the x window back to where setXLimits started it, keeping its width.
        ''' </summary>
        Public Sub resetRange()
            setXWindow(mXStart, mXStart + xRange)
        End Sub

        Private Sub setXWindow(ByVal min As Single, ByVal max As Single)
            xMinRange = min
            xMaxRange = max
            For Each ln As ITFGraphLine In lines
                ln.xMinRange = min
                ln.xMaxRange = max
            Next
        End Sub

        Public Sub applyChanges()
            With lines(0)
                xMinRange = .xMinRange
                xMaxRange = .xMaxRange
                xRange = .xMaxRange - .xMinRange
                yMinRange = .yMinRange
                yMaxRange = .yMaxRange
            End With
            Invalidate()
        End Sub

        ''' <summary>
        ''' With one line, the n points are successive points of that line; with more, points(i)
        ''' is the next point of line i. A point past the right edge moves the x window on by
        ''' xScrollFactor percent of its width until the point is inside.
        ''' </summary>
        Public Sub appendData(ByVal n As Integer, ByVal points() As PointF)
            Dim lastX As Single = xMinRange
            If lineCount <= 1 Then
                For i As Integer = 0 To Math.Min(n, points.Length) - 1
                    lines(0).addPoint(points(i))
                    lastX = Math.Max(lastX, points(i).X)
                Next
            Else
                For i As Integer = 0 To Math.Min(lineCount, points.Length) - 1
                    lines(i).addPoint(points(i))
                    lastX = Math.Max(lastX, points(i).X)
                Next
            End If
            Dim width As Single = xMaxRange - xMinRange
            If lastX > xMaxRange And width > 0 Then
                Dim stepX As Single = width * lines(0).xScrollFactor / 100
                If stepX <= 0 Then stepX = width
                Dim shift As Single = stepX * Math.Ceiling((lastX - xMaxRange) / stepX)
                setXWindow(xMinRange + shift, xMaxRange + shift)
            End If
            Invalidate()
        End Sub

        Private Shared Function elapsedText(ByVal seconds As Single) As String
            Dim s As Integer = CInt(Math.Round(seconds))
            Return (s \ 60).ToString("00") & ":" & (Math.Abs(s) Mod 60).ToString("00")
        End Function

        ''' <summary>
        ''' Multiples of stepSize from min to max, or none when the step would give more than 200.
        ''' </summary>
        Private Shared Function steps(ByVal min As Single, ByVal max As Single, ByVal stepSize As Single) As List(Of Single)
            Dim result As New List(Of Single)
            If stepSize > 0 AndAlso (max - min) / stepSize <= 200 Then
                Dim k As Double = Math.Ceiling(min / stepSize - 0.000001)
                While k * stepSize <= max + stepSize * 0.000001
                    result.Add(CSng(k * stepSize))
                    k += 1
                End While
            End If
            Return result
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim textBrush As New SolidBrush(ForeColor)
            Dim gridPen As New Pen(Color.FromArgb(70, 70, 70))
            Dim axisPen As New Pen(ForeColor)
            Dim lineHeight As Integer = Font.Height
            Dim plot As New Rectangle(60, lineHeight * 2 + 4, Width - 75, Height - lineHeight * 4 - 12)
            If plot.Width < 10 Or plot.Height < 10 Then Return
            Dim xSpan As Single = If(xMaxRange > xMinRange, xMaxRange - xMinRange, 1)
            Dim ySpan As Single = If(yMaxRange > yMinRange, yMaxRange - yMinRange, 1)
            Dim px = Function(x As Single) CSng(plot.Left + (x - xMinRange) / xSpan * plot.Width)
            Dim py = Function(y As Single) CSng(plot.Bottom - (y - yMinRange) / ySpan * plot.Height)
            Dim centre As New StringFormat With {.Alignment = StringAlignment.Center}

            g.DrawString(mainTitle, Font, textBrush, New RectangleF(0, 2, Width, lineHeight), centre)
            g.DrawString(yTitle, Font, textBrush, 4, lineHeight + 2)
            g.DrawString(XTitle, Font, textBrush, New RectangleF(0, Height - lineHeight - 4, Width, lineHeight), centre)

            If xGridEnable Then
                For Each x As Single In steps(xMinRange, xMaxRange, xGridResolution)
                    g.DrawLine(gridPen, px(x), plot.Top, px(x), plot.Bottom)
                Next
            End If
            If yGridEnable Then
                For Each y As Single In steps(yMinRange, yMaxRange, yGridResolution)
                    g.DrawLine(gridPen, plot.Left, py(y), plot.Right, py(y))
                Next
            End If
            If yGridSolidZero And yMinRange <= 0 And 0 <= yMaxRange Then
                g.DrawLine(axisPen, plot.Left, py(0), plot.Right, py(0))
            End If

            If xAxisEnabled Then
                g.DrawLine(axisPen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                For Each x As Single In steps(xMinRange, xMaxRange, xAxisTickResolution)
                    g.DrawLine(axisPen, px(x), plot.Bottom, px(x), plot.Bottom + 4)
                Next
                For Each x As Single In steps(xMinRange, xMaxRange, xAxisTextMajorInterval)
                    g.DrawString(elapsedText(x), Font, textBrush, New RectangleF(px(x) - 40, plot.Bottom + 5, 80, lineHeight), centre)
                Next
            End If
            If yAxisEnabled Then
                g.DrawLine(axisPen, plot.Left, plot.Top, plot.Left, plot.Bottom)
                Dim right As New StringFormat With {.Alignment = StringAlignment.Far}
                For Each y As Single In steps(yMinRange, yMaxRange, yAxisTickResolution)
                    g.DrawLine(axisPen, plot.Left - 4, py(y), plot.Left, py(y))
                    g.DrawString(y.ToString("F" & yAxisDigits), Font, textBrush, New RectangleF(0, py(y) - lineHeight / 2, plot.Left - 5, lineHeight), right)
                Next
            End If

            g.SetClip(plot)
            For i As Integer = 0 To Math.Min(lineCount, lines.Count) - 1
                Dim data() As PointF = lines(i).getPoints()
                If lines(i).enabled And data.Length > 1 Then
                    For k As Integer = 0 To data.Length - 1
                        data(k) = New PointF(px(data(k).X), py(data(k).Y))
                    Next
                    Using linePen As New Pen(lines(i).color)
                        g.DrawLines(linePen, data)
                    End Using
                End If
            Next
            g.ResetClip()
            textBrush.Dispose()
            gridPen.Dispose()
            axisPen.Dispose()
        End Sub
    End Class
End Namespace
