' Draws an analog station clock as a Windows Forms user control, with sixty tick marks, hour,
' minute and second hands and a center dot. The control holds the time and the display switches,
' and each property setter repaints at once. fSetDimension runs on Load and on every Resize. It
' sizes the nested Zeiger hands, the MinuteSymbol tick and the Circle in proportion to the smaller
' side of the control. Paint then moves the origin to the clock center, sets each part's angle and
' asks the part to draw itself in its normal color, or in gray when the clock is disabled. All
' angles are whole degrees measured clockwise from twelve o'clock.
Imports System
Imports System.Drawing

Partial Public Class StationClockControl

    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Time to show. Paint reads only its hour, minute and second, and ignores it while
    ''' ClockDisabled is True.
    ''' </summary>
    Private oTime As DateTime
    <System.ComponentModel.DefaultValue("0:00:01")> _
    Public Property Time() As DateTime
        Get
            Return oTime
        End Get
        Set(ByVal Value As DateTime)
            oTime = Value
            ' Refresh repaints synchronously, so each assignment redraws the whole clock. A caller
            ' ticking once per second gets one repaint per tick.
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Starts True, so a new clock shows all hands at twelve in gray until a caller sets this to
    ''' False.
    ''' </summary>
    Private bClockDisabled As Boolean = True
    <System.ComponentModel.DefaultValue(True)> _
    Public Property ClockDisabled() As Boolean
        Get
            Return bClockDisabled
        End Get
        Set(ByVal Value As Boolean)
            bClockDisabled = Value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Only hides the second hand; Paint still computes its angle.
    ''' </summary>
    Private bShowSecondHand As Boolean = True
    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowSecond() As Boolean
        Get
            Return bShowSecondHand
        End Get
        Set(ByVal Value As Boolean)
            bShowSecondHand = Value
            Me.Refresh()
        End Set
    End Property


    Private bShowCenterCircle As Boolean = True
    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowCenterCircle() As Boolean
        Get
            Return bShowCenterCircle
        End Get
        Set(ByVal Value As Boolean)
            bShowCenterCircle = Value
            Me.Refresh()
        End Set
    End Property


    ''' <summary>
    ''' One Zeiger per hand. fSetDimension gives each hand its length, tail and width, and Paint
    ''' only changes Angle.
    ''' </summary>
    Private oMinutenZeiger As New Zeiger


    Private oStundenZeiger As New Zeiger


    ''' <summary>
    ''' A single tick object is reused for every mark. Paint moves its angle and draws it again for
    ''' each position, so after painting it holds the last angle drawn.
    ''' </summary>
    Private oSymbol As New MinuteSymbol


    Private oSekundenZeiger As New Zeiger


    Private oCenterCircle As New Circle


    Private Sub StationClockControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Sizes the parts to the loaded control. Before this or a Resize, the parts draw at the
        ' 150 pixel defaults of their own constructors.
        Me.fSetDimension()
    End Sub
    ''' <summary>
    ''' Works from the smaller side so the round face fits. For a 300 by 400 control iMin is 300,
    ''' which gives minute hand width 14, hour hand 18, second hand and minute ticks 6, five- and
    ''' fifteen-minute ticks 12, and a center radius of 10. Relative lengths are percentages of the
    ''' radius: the minute hand tip reaches 88 percent, and its tail 21 percent on the far side.
    ''' </summary>
    Public Sub fSetDimension()
        Dim iMin As Integer
        iMin = Math.Min(Me.Size.Height, Me.Size.Width)
        With oMinutenZeiger
            .Clocksize = iMin
            .RelativeLength = 88
            .RelativeBalanceLength = 21
            .Angle = 0
            .Width = Convert.ToInt16(Math.Round(iMin / 21.428, 0))
        End With
        With oStundenZeiger
            .Clocksize = iMin
            .Angle = 0
            .RelativeLength = 50
            .RelativeBalanceLength = 19
            .Width = Convert.ToInt16(Math.Round(iMin / 16.667, 0))
        End With
        With oSekundenZeiger
            .Angle = 0
            ' Longest hand: 97 percent of the radius, almost touching the rim.
            .RelativeLength = 97
            .RelativeBalanceLength = 27
            .Clocksize = iMin
            .Width = Convert.ToInt16(Math.Round(iMin / 50, 0))
            ' The only hand not black by default; Zeiger.GetPen still turns it gray when disabled.
            .PenColor = System.Drawing.Color.Red
        End With
        With oSymbol
            .angle = 0
            .Clocksize = iMin
            ' Tick lengths run inward from the rim as percentages of the radius: 10 for each
            ' minute, 25 at every five minutes and 30 at each quarter hour.
            .RelativeLengthMinutes = 10
            .RelativeLength5Minutes = 25
            .RelativeLength15Minutes = 30
            .WidthMinutes = Convert.ToInt16(Math.Round(iMin / 50, 0))
            .Width5Minutes = Convert.ToInt16(Math.Round(iMin / 25, 0))
            .Width15Minutes = Convert.ToInt16(Math.Round(iMin / 25, 0))
        End With
        With oCenterCircle
            ' The center dot radius is a thirtieth of iMin. Clocksize is stored here, but
            ' Circle.draw does not read it.
            .Radius = Convert.ToInt16(Math.Round(iMin / 30, 0))
            .Clocksize = iMin
        End With
        Me.Refresh()

    End Sub

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' User painting with double buffering draws each frame off screen and shows it whole. This
        ' keeps the repaint after every Time update from flickering.
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.DoubleBuffer, True)
    End Sub
    ''' <summary>
    ''' Draws back to front: ticks, minute hand, hour hand, the optional second hand, then the
    ''' center dot on top, so the dot covers the point where the hands meet.
    ''' </summary>
    Private Sub StationClockControl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Moves the origin to half the smaller side on both axes, so the face is centered in the
        ' top-left square of the control; every part draws around (0, 0).
        e.Graphics.TranslateTransform(Convert.ToSingle(Math.Round(Math.Min(Me.Size.Height, Me.Size.Width) / 2, 0)), Convert.ToSingle(Math.Round(Math.Min(Me.Size.Height, Me.Size.Width) / 2, 0)))
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        Dim iScaleMark As Integer
        ' Steps 0, 6, ..., 360 give 61 passes. 360 falls on the same spot as 0, and its Mod 90 is
        ' also 0, so the twelve o'clock quarter mark is stroked twice.
        For iScaleMark = 0 To 360 Step 6
            oSymbol.angle = iScaleMark
            oSymbol.Draw(e, bClockDisabled)
        Next
        If Not bClockDisabled Then
            ' The hour hand moves 30 degrees per hour plus half a degree per minute. At 10:15 that
            ' is 300 + 7.5 = 307.5, which Convert.ToInt16 rounds to the even 308. Mod 12 maps
            ' 13:00 to the same 30 degrees as 1:00.
            oStundenZeiger.Angle = Convert.ToInt16((Me.oTime.Hour Mod 12) * 30 + oTime.Minute / 2)
            ' The minute and second hands jump in 6 degree steps, so they do not creep between
            ' whole minutes or seconds.
            oMinutenZeiger.Angle = oTime.Minute * 6
            oSekundenZeiger.Angle = oTime.Second * 6
        Else
            ' When disabled, every hand points straight up at twelve.
            oStundenZeiger.Angle = 0
            oMinutenZeiger.Angle = 0
            oSekundenZeiger.Angle = 0
        End If
        oMinutenZeiger.Draw(e, bClockDisabled)
        oStundenZeiger.Draw(e, bClockDisabled)
        If bShowSecondHand Then
            oSekundenZeiger.Draw(e, bClockDisabled)
        End If
        If bShowCenterCircle Then
            oCenterCircle.draw(e, bClockDisabled)
        End If
    End Sub
    Private Sub StationClockControl_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        ' Recomputes every size on each resize. fSetDimension itself calls Refresh, so the clock
        ' redraws at the new scale.
        Me.fSetDimension()
    End Sub
    Partial Public Class MinuteSymbol

        ''' <summary>
        ''' Scratch points that every GetPoints call rewrites before copying them into the returned
        ''' array.
        ''' </summary>
        Private oPoint1 As PointF
        Private oPoint2 As PointF
        ''' <summary>
        ''' Degrees clockwise from twelve. Its remainders by 90 and by 30 decide which of the three
        ''' tick kinds is drawn.
        ''' </summary>
        Private iAngle As Integer
        Private iClocksize As Integer

        Public Property angle() As Integer
            Get
                Return iAngle
            End Get
            Set(ByVal Value As Integer)
                iAngle = Value
            End Set
        End Property

        Public Property Clocksize() As Integer
            Get
                Return iClocksize
            End Get
            Set(ByVal Value As Integer)
                iClocksize = Value
            End Set
        End Property
        ''' <summary>
        ''' These defaults make all three tick kinds identical, with width 3 and length 10;
        ''' fSetDimension then sets each kind separately.
        ''' </summary>
        Public Sub New()
            iAngle = 0
            iClocksize = 150
            iWidthMinutes = 3
            iWidth5Minutes = iWidthMinutes
            iWidth15Minutes = iWidthMinutes
            RelativeLengthMinutes = 10
            RelativeLength5Minutes = RelativeLengthMinutes
            RelativeLength15Minutes = RelativeLengthMinutes
        End Sub
        Private iRelativeLengthMinutes As Integer
        Public Property RelativeLengthMinutes() As Integer
            Get
                Return iRelativeLengthMinutes
            End Get
            Set(ByVal Value As Integer)
                iRelativeLengthMinutes = Value

            End Set
        End Property
        Private iRelativeLength5Minutes As Integer
        Public Property RelativeLength5Minutes() As Integer
            Get
                Return iRelativeLength5Minutes
            End Get
            Set(ByVal Value As Integer)
                iRelativeLength5Minutes = Value
            End Set
        End Property
        Private iRelativeLength15Minutes As Integer
        Public Property RelativeLength15Minutes() As Integer
            Get
                Return iRelativeLength15Minutes
            End Get
            Set(ByVal Value As Integer)
                iRelativeLength15Minutes = Value
            End Set
        End Property
        Private iWidthMinutes As Integer
        Public Property WidthMinutes() As Integer
            Get
                Return iWidthMinutes
            End Get
            Set(ByVal Value As Integer)
                iWidthMinutes = Value
            End Set
        End Property
        Private iWidth5Minutes As Integer
        Public Property Width5Minutes() As Integer
            Get
                Return iWidth5Minutes
            End Get
            Set(ByVal Value As Integer)
                iWidth5Minutes = Value
            End Set
        End Property
        Private iWidth15Minutes As Integer
        Public Property Width15Minutes() As Integer
            Get
                Return iWidth15Minutes
            End Get
            Set(ByVal Value As Integer)
                iWidth15Minutes = Value
            End Set
        End Property
        ''' <summary>
        ''' Picks the width by tick kind, testing quarter hours first because every multiple of 90
        ''' is also a multiple of 30. At 60 degrees it uses the five-minute width, at 180 the
        ''' fifteen-minute width and at 42 the minute width. The caller disposes the returned pen.
        ''' </summary>
        Public Function GetPen(ByVal oPenColor As System.Drawing.Color) As System.Drawing.Pen
            Dim oPen As New Pen(oPenColor)
            Dim iRelativeLength As Integer
            If iAngle Mod 90 = 0 Then
                oPen.Width = iWidth15Minutes
            ElseIf iAngle Mod 30 = 0 Then
                iRelativeLength = iRelativeLength5Minutes
                oPen.Width = iWidth5Minutes
            Else
                iRelativeLength = iRelativeLengthMinutes
                oPen.Width = iWidthMinutes
            End If

            Return oPen
        End Function
        Public Function GetPoints() As PointF()
            Dim oPoint(1) As PointF
            Dim iRelativeLength As Integer
            ' Same order as GetPen: the quarter-hour test comes first.
            If iAngle Mod 90 = 0 Then
                iRelativeLength = iRelativeLength15Minutes
            ElseIf iAngle Mod 30 = 0 Then
                iRelativeLength = iRelativeLength5Minutes
            Else
                iRelativeLength = iRelativeLengthMinutes
            End If
            ' Angles as in Zeiger.GetPoints. The mark runs from the rim (half of Clocksize) inward
            ' by its relative length, a percentage of the radius.
            oPoint1 = New PointF(Math.Cos((90 - iAngle) * Math.PI / 180) * iClocksize / 2, (-1) * (Math.Sin((90 - iAngle) * Math.PI / 180) * iClocksize / 2))
            ' Example: Clocksize 300 and a quarter mark at angle 90 give the rim point (150, 0).
            ' The inner point lies at radius 300 × 70 / 100 / 2 = 105, which is (105, 0).
            oPoint2 = New PointF(Math.Cos((90 - iAngle) * Math.PI / 180) * (iClocksize * (100 - iRelativeLength) / 100) / 2, (-1) * (Math.Sin((90 - iAngle) * Math.PI / 180) * (iClocksize * (100 - iRelativeLength) / 100) / 2))
            ' Draw relies on this order: index 0 is on the rim, 1 is the inner end.
            oPoint.SetValue(oPoint1, 0)
            oPoint.SetValue(oPoint2, 1)
            Return oPoint
        End Function
        ''' <summary>
        ''' Builds a one-segment path from the rim point inward and strokes it in black, or gray
        ''' when disabled. A new pen is created for every tick on every paint, so the pen and path
        ''' are disposed here.
        ''' </summary>
        Public Sub Draw(ByVal oGraphic As System.Windows.Forms.PaintEventArgs, ByVal bDisabled As Boolean)
            Dim oPath As New Drawing2D.GraphicsPath
            Dim oPoint() As PointF
            Dim oPen As Pen
            oPoint = Me.GetPoints
            oPath.AddLine(oPoint(0), oPoint(1))
            If Not bDisabled Then
                oPen = Me.GetPen(Drawing.Color.Black)
            Else
                oPen = Me.GetPen(Drawing.Color.Gray)
            End If
            oGraphic.Graphics.DrawPath(oPen, oPath)
            oPen.Dispose()
            oPath.Dispose()
        End Sub
    End Class
    ''' <summary>
    ''' Filled dot at the clock center, drawn over the point where the hands meet.
    ''' </summary>
    Public Class Circle
        Private iRadius As Integer
        Private iClockSize As Integer = 150
        Public Property Radius() As Integer
            Get
                Return iRadius
            End Get
            Set(ByVal Value As Integer)
                iRadius = Value
            End Set
        End Property
        Public Property Clocksize() As Integer
            Get
                Return iClockSize
            End Get
            Set(ByVal Value As Integer)
                iClockSize = Value
            End Set
        End Property
        ''' <summary>
        ''' Returns a new brush on each call; draw disposes it after filling.
        ''' </summary>
        Public Function GetBrush(ByVal bDisabled As Boolean) As System.Drawing.SolidBrush
            If Not bDisabled Then
                Return New SolidBrush(Drawing.Color.Black)
            Else
                Return New SolidBrush(Drawing.Color.Gray)
            End If
        End Function
        Public Sub New()
            ' The radius starts at 150 / 30 = 5, matching the default Clocksize, until
            ' fSetDimension sets it from the real size.
            iRadius = Convert.ToUInt16(Math.Round(iClockSize / 30, 0))
        End Sub
        Private oBrush As SolidBrush
        Public Sub draw(ByVal oGraph As System.Windows.Forms.PaintEventArgs, ByVal bDisabled As Boolean)
            Dim grafic As System.Drawing.Graphics = oGraph.Graphics
            Dim rec As System.Drawing.Rectangle
            Dim brush As SolidBrush = Me.GetBrush(bDisabled)


            ' A bounding square from (-r, -r) with side 2r keeps the ellipse centered on the
            ' translated origin. Radius 10 gives a 20 by 20 square.
            rec = New Rectangle(-1 * iRadius, -1 * iRadius, 2 * iRadius, 2 * iRadius)



            grafic.FillEllipse(brush, rec)
            brush.Dispose()

        End Sub
    End Class
    ''' <summary>
    ''' One clock hand: a line from the center to the tip plus a shorter tail on the opposite side,
    ''' both sized from Clocksize and drawn at Angle.
    ''' </summary>
    Public Class Zeiger


        Private iClocksize As Integer
        Private iWidth As Integer
        Private iAngle As Integer
        Private iRelativeLength As Integer
        Private iRelativeBalanceLength As Integer
        Private iCenterCircleAperture As Integer
        Private oPenColor As Color
        Public Property PenColor() As Color
            Get
                Return oPenColor
            End Get

            Set(ByVal Value As Color)
                oPenColor = Value
            End Set
        End Property
        Public Property Angle() As Integer
            Get
                Return iAngle
            End Get
            Set(ByVal Value As Integer)
                iAngle = Value
            End Set
        End Property
        Public Property Width() As Integer
            Get
                Return iWidth
            End Get
            Set(ByVal Value As Integer)
                iWidth = Value
            End Set
        End Property
        Public Property Clocksize() As Integer
            Get
                Return iClocksize
            End Get
            Set(ByVal Value As Integer)
                iClocksize = Value
            End Set
        End Property
        Public Property RelativeLength() As Integer
            Get
                Return iRelativeLength
            End Get
            Set(ByVal Value As Integer)
                iRelativeLength = Value
            End Set
        End Property

        Public Property RelativeBalanceLength() As Integer
            Get
                Return iRelativeBalanceLength
            End Get
            Set(ByVal Value As Integer)
                iRelativeBalanceLength = Value
            End Set
        End Property


        ''' <summary>
        ''' Returns center, tip and tail in that order, and Draw reads them by position. The tip
        ''' uses (90 - Angle) with y negated because screen y grows downward, so angle 0 points up
        ''' and 90 points right. The tail uses Angle + 90 without negation, which puts it exactly
        ''' opposite the tip. For Clocksize 200 at Angle 0, with lengths 88 and 21, the tip is (0,
        ''' -88) and the tail is (0, 21).
        ''' </summary>
        Public Function GetPoints() As PointF()
            Dim oPoint(2) As PointF
            Dim oPoint1, oPoint2, oPoint3 As PointF
            Dim er As Exception
            oPoint1 = New PointF(Math.Cos((90 - iAngle) * Math.PI / 180) * (iClocksize * iRelativeLength / 100) / 2, (-1) * (Math.Sin((90 - iAngle) * Math.PI / 180) * (iClocksize * iRelativeLength / 100) / 2))

            Try
                oPoint2 = New PointF(Math.Cos((iAngle + 90) * Math.PI / 180) * (iClocksize * iRelativeBalanceLength / 100) / 2, Math.Sin((iAngle + 90) * Math.PI / 180) * (iClocksize * iRelativeBalanceLength / 100) / 2)
            Catch er
                ' If building the tail throws, the message is shown and oPoint2 keeps its default
                ' (0, 0), so the tail draws as a zero-length line.
                MsgBox(er.Message)
            End Try
            oPoint3 = New PointF(0, 0)
            oPoint.SetValue(oPoint3, 0)
            oPoint.SetValue(oPoint1, 1)
            oPoint.SetValue(oPoint2, 2)
            Return oPoint
        End Function

        ''' <summary>
        ''' Starts from PenColor and overrides it with gray when disabled, so the red second hand
        ''' turns gray too. The caller owns and disposes the pen.
        ''' </summary>
        Public Function GetPen(ByVal bEndWithTriangle As Boolean, ByVal bDisabled As Boolean) As System.Drawing.Pen
            Dim oPen As Pen
            oPen = New Pen(oPenColor)
            If bDisabled = True Then
                oPen.Color = Drawing.Color.Gray
            End If
            oPen.Width = iWidth

            If bEndWithTriangle Then
                ' EndCap applies at the path's last point, which is the tip, because the line runs
                ' from the center outward.
                oPen.EndCap = System.Drawing.Drawing2D.LineCap.Triangle
            End If
            Return oPen
        End Function
        Public Sub Draw(ByVal oGraph As System.Windows.Forms.PaintEventArgs, ByVal bDisabled As Boolean)
            Dim oPath As New System.Drawing.Drawing2D.GraphicsPath
            Dim oPoint() As PointF
            Dim oPen As Pen
            oPoint = Me.GetPoints
            oPath.AddLine(oPoint(0), oPoint(1))

            ' The tip is stroked with a triangle end cap. The pen for the tail keeps the default
            ' flat cap, and the path is emptied first so it holds the tail alone.
            oPen = Me.GetPen(True, bDisabled)
            oGraph.Graphics.DrawPath(oPen, oPath)
            oPen.Dispose()
            oPath.Reset()
            oPath.AddLine(oPoint(0), oPoint(2))
            oPen = Me.GetPen(False, bDisabled)
            oGraph.Graphics.DrawPath(oPen, oPath)
            oPen.Dispose()
            oPath.Dispose()
        End Sub
        ''' <summary>
        ''' Defaults for a 150 pixel clock with a black 7 pixel hand. fSetDimension later sets every
        ''' value here except PenColor, which it changes only for the second hand.
        ''' </summary>
        Private Sub fSetdefault()
            iAngle = 0
            iRelativeLength = 92
            iRelativeBalanceLength = 27
            iClocksize = 150
            iWidth = 7
            oPenColor = Drawing.Color.Black
        End Sub
        Public Sub New()
            Me.fSetdefault()
        End Sub
    End Class

End Class
