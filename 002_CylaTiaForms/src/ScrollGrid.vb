' A scrolling line graph that keeps the most recent values in a ring buffer and draws them from
' oldest at the left to newest at the right. AddValue stores each value, can rescale the vertical
' maximum, and then calls Redraw. A one-second timer also calls Redraw, so drawing made through
' CreateGraphics is restored after the control repaints. Redraw draws either a plain line
' (DrawGraph) or a filled area with grid lines and the line on top (DrawGraph2). The ring is sized
' from MaxPoints on the first AddValue, so MaxPoints and MaxValue must be set before values
' arrive.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D


Public Class ScrollGrid

    Private _MinValue As Integer
    Private _MaxValue As Integer
    ''' <summary>
    ''' Floor for automatic shrinking, set along with _MaxValue by the MaxValue property, so
    ''' rescaling never drops below the configured maximum.
    ''' </summary>
    Private _MinimumMaxValue As Integer
    ''' <summary>
    ''' Highest buffer index, so the ring holds MaxPoints + 1 values.
    ''' </summary>
    Private _MaxPoints As Integer

    ''' <summary>
    ''' _CurrentPoint is the slot of the newest value and _StartPoint the slot of the oldest; both
    ''' advance and wrap together, so _StartPoint stays one past _CurrentPoint modulo MaxPoints + 1.
    ''' </summary>
    Private _CurrentPoint As Integer
    Private _StartPoint As Integer

    Private PointBuffer() As Single
    ''' <summary>
    ''' Set by the first AddValue, after which the buffer is never recreated.
    ''' </summary>
    Private _Started As Boolean = False


    Private _DrawGrid As Boolean = True
    Private _FillGraph As Boolean = True
    Private _AutoScale As Boolean = True

    Private RedrawTimer As New Timer

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        RedrawTimer.Interval = 1000
        ' At design time the timer stays off, so the designer does no graph drawing; at run time
        ' each tick calls Redraw.
        If (LicenseManager.UsageMode = LicenseUsageMode.Designtime) Then
            RedrawTimer.Enabled = False
        Else
            AddHandler RedrawTimer.Tick, AddressOf Redraw
            RedrawTimer.Enabled = True
        End If

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property Title() As String
        Get
            Return GraphTitle.Text
        End Get
        Set(ByVal value As String)
            GraphTitle.Text = value
        End Set
    End Property

    Public Property MinValue() As Integer
        Get
            Return _MinValue
        End Get
        Set(ByVal value As Integer)
            _MinValue = value
        End Set
    End Property
    Public Property MaxValue() As Integer
        Get
            Return _MaxValue
        End Get
        Set(ByVal value As Integer)
            _MaxValue = value
            ' The configured maximum also becomes the floor for autoscale shrinking, and the label
            ' shows it.
            _MinimumMaxValue = value
            GraphMaxValue.Text = _MaxValue
        End Set
    End Property

    Public Property MaxPoints() As Integer
        Get
            Return _MaxPoints
        End Get
        Set(ByVal value As Integer)
            ' CreatePointBuffer reads this only on the first AddValue, so it must be set before
            ' any value is added.
            _MaxPoints = value
        End Set
    End Property

    Public Property DrawGrid() As Boolean
        Get
            Return _DrawGrid
        End Get
        Set(ByVal value As Boolean)
            _DrawGrid = value
        End Set
    End Property
    Public Property FillGraph() As Boolean
        Get
            Return _FillGraph
        End Get
        Set(ByVal value As Boolean)
            _FillGraph = value
        End Set
    End Property
    Public Property AutoScale() As Boolean
        Get
            Return _AutoScale
        End Get
        Set(ByVal value As Boolean)
            _AutoScale = value
        End Set
    End Property

    ''' <summary>
    ''' Advances both ring indices, rescales or clips the value, writes it over the oldest slot, and
    ''' redraws.
    ''' </summary>
    Public Sub AddValue(ByVal Point As Integer)
        If Not _Started Then
            CreatePointBuffer()
            _Started = True
        End If
        ' With MaxPoints 4 the buffer starts with current 3 and start 4, so the first call moves
        ' current to 4 and wraps start to 0; the value lands in slot 4 and drawing begins at slot
        ' 0.
        _CurrentPoint += 1
        If _CurrentPoint > _MaxPoints Then
            _CurrentPoint = 0
        End If

        _StartPoint += 1
        If _StartPoint > _MaxPoints Then
            _StartPoint = 0
        End If

        If _AutoScale = True Then
            ' Growth leaves 25% headroom: a value of 80 against a maximum of 60 gives 100.
            If Point > _MaxValue Then
                _MaxValue = Point * 1.25
                GraphMaxValue.Text = _MaxValue
            Else
                ' Shrinks only when no stored value exceeds 75% of the maximum: with maximum 100
                ' and largest stored value 40, the new maximum is 50, raised to the floor if that
                ' is lower. The scan runs before the new value is stored.
                Dim i As Integer
                Dim TempMax As Integer = 0
                Dim Shrink As Boolean = True
                For i = 0 To _MaxPoints
                    If PointBuffer(i) > 0.75 * _MaxValue Then
                        Shrink = False
                    End If
                    If PointBuffer(i) > TempMax Then
                        TempMax = PointBuffer(i)
                    End If
                Next
                If Shrink Then
                    _MaxValue = 1.25 * TempMax
                    If _MaxValue < _MinimumMaxValue Then
                        _MaxValue = _MinimumMaxValue
                    End If
                    GraphMaxValue.Text = _MaxValue
                End If
            End If
            ' A zero maximum, such as an empty buffer with a zero floor, becomes 100, so the
            ' drawing code never divides by zero in autoscale mode.
            If _MaxValue = 0 Then
                _MaxValue = 100
                GraphMaxValue.Text = _MaxValue
            End If
            PointBuffer(_CurrentPoint) = Point
        Else
            ' Without autoscale, only values above the fixed maximum are clipped.
            If Point > _MaxValue Then
                Point = _MaxValue
            End If
            PointBuffer(_CurrentPoint) = Point
        End If
        ' Redraw the graph


        Redraw()
    End Sub

    Public Sub Redraw()
        ' Nothing is drawn while the control is hidden; FillGraph chooses the filled drawing over
        ' the plain line.
        If Me.Visible Then
            If _FillGraph Then
                DrawGraph2()
            Else
                DrawGraph()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws only the yellow line, with no fill or grid, after clearing to black; before the first
    ''' AddValue the buffer is Nothing and only the clear happens.
    ''' </summary>
    Private Sub DrawGraph()
        Using Canvas As Graphics = GraphDisplay.CreateGraphics
            Canvas.Clear(Color.Black)
            If _MaxPoints = 0 Or PointBuffer Is Nothing Then
                Exit Sub
            End If

            ' Now draw the graph

            Dim i As Integer
            For i = 0 To _MaxPoints

                ' The walk starts at the oldest slot and wraps past the end: with MaxPoints 4 and
                ' start 2, i = 3 gives 5, which becomes 0.
                Dim PointIndex As Integer = _StartPoint + i


                If PointIndex > _MaxPoints Then
                    PointIndex = PointIndex - _MaxPoints - 1
                End If

                ' X uses floating division, so with MaxPoints 4 and width 200, i = 1 gives 50. Y
                ' is scaled to the maximum and flipped when drawn, because screen y grows
                ' downward: with height 100, maximum 200 and value 50, PointY is 25, drawn at y
                ' 75.
                Dim PointX As Integer = (i / _MaxPoints) * GraphDisplay.ClientSize.Width
                Dim PointY As Integer = (PointBuffer(PointIndex) / _MaxValue) * GraphDisplay.ClientSize.Height

                PointIndex += 1
                If PointIndex > _MaxPoints Then
                    PointIndex = 0
                End If

                Dim PointXNext As Integer = ((i + 1) / _MaxPoints) * GraphDisplay.ClientSize.Width
                Dim PointYNext As Integer = (PointBuffer(PointIndex) / _MaxValue) * GraphDisplay.ClientSize.Height

                Canvas.DrawLine(Pens.Yellow, PointX, GraphDisplay.ClientSize.Height - PointY, PointXNext, GraphDisplay.ClientSize.Height - PointYNext)

            Next

        End Using
    End Sub

    ''' <summary>
    ''' Draws in three passes (fill, grid, then line), so the grid and line stay visible over the
    ''' fill; any exception while drawing is swallowed.
    ''' </summary>
    Private Sub DrawGraph2()

        Try
            Using GraphPen As New Pen(Color.YellowGreen, 1), Canvas As Graphics = GraphDisplay.CreateGraphics

                Canvas.Clear(Color.Black)

                If _MaxPoints = 0 Or PointBuffer Is Nothing Then
                    Exit Sub
                End If
                Dim c As Integer
                For c = 0 To _MaxPoints

                    Dim PointIndex As Integer = _StartPoint + c

                    If PointIndex > _MaxPoints Then
                        PointIndex = PointIndex - _MaxPoints - 1
                    End If
                    Dim PointX As Integer = (c / _MaxPoints) * GraphDisplay.ClientSize.Width
                    Dim PointY As Integer = (PointBuffer(PointIndex) / _MaxValue) * GraphDisplay.ClientSize.Height

                    PointIndex += 1
                    If PointIndex > _MaxPoints Then
                        PointIndex = 0
                    End If

                    Dim PointXNext As Integer = ((c + 1) / _MaxPoints) * GraphDisplay.ClientSize.Width
                    Dim PointYNext As Integer = (PointBuffer(PointIndex) / _MaxValue) * GraphDisplay.ClientSize.Height
                    ' Five corners close the quadrilateral under one segment down to the bottom
                    ' edge, and the last point repeats the first.
                    Dim GraphPoints(4) As Point
                    GraphPoints(0) = New Point(PointX, GraphDisplay.ClientSize.Height - PointY)
                    GraphPoints(1) = New Point(PointXNext, GraphDisplay.ClientSize.Height - PointYNext)
                    GraphPoints(2) = New Point(PointXNext, GraphDisplay.ClientSize.Height)
                    GraphPoints(3) = New Point(PointX, GraphDisplay.ClientSize.Height)
                    GraphPoints(4) = New Point(PointX, GraphDisplay.ClientSize.Height - PointY)
                    Using GraphPath As New GraphicsPath
                        GraphPath.AddPolygon(GraphPoints)
                        Using FillBrush As New SolidBrush(Color.DarkGreen)
                            Canvas.FillPath(FillBrush, GraphPath)
                        End Using
                    End Using

                Next
                If _DrawGrid Then
                    Dim q As Integer
                    ' Nine horizontal lines at tenths of the height, for example every 10 pixels
                    ' when the height is 100.
                    For q = 1 To 9
                        Canvas.DrawLine(Pens.Green, 0, CSng((q / 10) * GraphDisplay.ClientSize.Height), _
                        GraphDisplay.ClientSize.Width, _
                          CSng((q / 10) * GraphDisplay.ClientSize.Height))
                    Next
                End If

                Dim i As Integer
                ' Repeats the same walk as the fill pass so the line is drawn on top of the grid.
                For i = 0 To _MaxPoints

                    Dim PointIndex As Integer = _StartPoint + i

                    If PointIndex > _MaxPoints Then
                        PointIndex = PointIndex - _MaxPoints - 1
                    End If

                    Dim PointX As Integer = (i / _MaxPoints) * GraphDisplay.ClientSize.Width
                    Dim PointY As Integer = (PointBuffer(PointIndex) / _MaxValue) * GraphDisplay.ClientSize.Height

                    PointIndex += 1
                    If PointIndex > _MaxPoints Then
                        PointIndex = 0
                    End If

                    Dim PointXNext As Integer = ((i + 1) / _MaxPoints) * GraphDisplay.ClientSize.Width
                    Dim PointYNext As Integer = (PointBuffer(PointIndex) / _MaxValue) * GraphDisplay.ClientSize.Height
                    Canvas.DrawLine(Pens.Yellow, PointX, GraphDisplay.ClientSize.Height - PointY, PointXNext, GraphDisplay.ClientSize.Height - PointYNext)


                Next

            End Using
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DetermineMaxScale()

    End Sub

    Private Sub CreatePointBuffer()
        ' An upper bound of MaxPoints gives MaxPoints + 1 zeroed slots. The indices start one step
        ' behind, so the first AddValue writes the last slot and starts drawing at slot 0.
        ReDim PointBuffer(_MaxPoints)
        _CurrentPoint = _MaxPoints - 1
        _StartPoint = _MaxPoints

    End Sub

    Private Sub ScrollGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Turns on double-buffered user painting for the control's own surface, which the Paint
        ' handler below draws on.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or _
                 ControlStyles.DoubleBuffer, True)


    End Sub

    ''' <summary>
    ''' Draws a bracket 8 pixels wide just right of the graph area, joining the vertical centres of
    ''' the max and min labels; exceptions are swallowed.
    ''' </summary>
    Private Sub ScrollGrid_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            Dim StartY As Integer
            Dim EndY As Integer

            Dim StartX As Integer = GraphDisplay.Left + GraphDisplay.Width
            StartY = GraphMaxValue.Top + CInt(GraphMaxValue.Height / 2)
            EndY = GraphMinValue.Top + CInt(GraphMinValue.Height / 2)
            e.Graphics.DrawLine(Pens.Black, StartX, StartY, StartX + 8, StartY)
            e.Graphics.DrawLine(Pens.Black, StartX + 8, StartY, StartX + 8, EndY)
            e.Graphics.DrawLine(Pens.Black, StartX, EndY, StartX + 8, EndY)
        Catch ex As Exception

        End Try


    End Sub

    Private Sub ScrollGrid_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub ScrollGrid_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' The graph area is 10 pixels narrower than the control, and its height leaves room for
        ' two label heights plus 5 (height 150 with 13-pixel labels gives 119). Both labels are
        ' right-aligned to the graph's right edge, with the min label placed 2 pixels below the
        ' graph.
        GraphDisplay.Width = Width - 10
        GraphDisplay.Height = Height - (GraphMaxValue.Height * 2) - 5
        GraphMaxValue.Left = GraphDisplay.Left + GraphDisplay.Width - GraphMaxValue.Width
        GraphMinValue.Top = GraphDisplay.Top + GraphDisplay.Height + 2
        GraphMinValue.Left = GraphDisplay.Left + GraphDisplay.Width - GraphMinValue.Width
    End Sub
End Class
