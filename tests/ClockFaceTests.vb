''' <summary>
''' The clock face of the StationClockControl library, drawn as the program's windows draw it.
''' </summary>
Public Class ClockFaceTests
    Private Const SIZE As Integer = 200

    <Fact>
    Public Sub J17_FaceShowsTheScaleAndTheHandsAtTheirAngles()
        fOnUiThread(Sub()
                        Dim oFace As Bitmap = fDraw(New StationClockControl.StationClockControl With {.ClockDisabled = False})
                        ' The quarter mark at twelve reaches further in than the minute mark beside it.
                        Assert.True(fIsDark(fPixel(oFace, 0, 75)))
                        Assert.True(fIsDark(fPixel(oFace, 6, 95)))
                        Assert.False(fIsDark(fPixel(oFace, 6, 75)))
                        ' The five-minute mark at 30 degrees lies between the two.
                        Assert.True(fIsDark(fPixel(oFace, 30, 80)))
                        Assert.False(fIsDark(fPixel(oFace, 36, 80)))
                        ' 4:40:20: hour hand at 140, minute hand at 240, red second hand at 120 degrees.
                        Assert.True(fIsDark(fPixel(oFace, 140, 30)))
                        Assert.True(fIsDark(fPixel(oFace, 240, 60)))
                        Assert.True(fIsRed(fPixel(oFace, 120, 70)))
                        Assert.False(fIsDark(fPixel(oFace, 200, 50)))
                    End Sub)
    End Sub

    <Fact>
    Public Sub Rules_DisabledFaceIsGreyAndSecondHandAndCentreDotCanBeLeftOut()
        fOnUiThread(Sub()
                        ' Disabled: grey, all hands at twelve.
                        Dim oFace As Bitmap = fDraw(New StationClockControl.StationClockControl With {.ClockDisabled = True})
                        Assert.False(fIsDark(fPixel(oFace, 240, 60)))
                        Assert.False(fIsRed(fPixel(oFace, 120, 70)))
                        Assert.True(fIsGrey(fPixel(oFace, 0, 40)))
                        Assert.True(fIsGrey(fPixel(oFace, 90, 95)))
                        ' Without the second hand, and without the centre dot.
                        Dim oWith As Bitmap = fDraw(New StationClockControl.StationClockControl With {.ClockDisabled = False})
                        Assert.False(fIsRed(fPixel(fDraw(New StationClockControl.StationClockControl With {.ClockDisabled = False, .ShowSecond = False}), 120, 70)))
                        Assert.Equal(0, fCountDifferentAroundCentre(oWith, fDraw(New StationClockControl.StationClockControl With {.ClockDisabled = False})))
                        Assert.True(fCountDifferentAroundCentre(oWith, fDraw(New StationClockControl.StationClockControl With {.ClockDisabled = False, .ShowCenterCircle = False})) > 0)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Draws the control at 4:40:20 on a white background.
    ''' </summary>
    Private Function fDraw(ByVal oClock As StationClockControl.StationClockControl) As Bitmap
        Dim oBitmap As New Bitmap(SIZE, SIZE)
        Graphics.FromImage(oBitmap).Clear(Color.White)
        oClock.BackColor = Color.White
        oClock.Size = New Size(SIZE, SIZE)
        oClock.Time = New Date(2026, 12, 15, 4, 40, 20)
        oClock.DrawToBitmap(oBitmap, New Rectangle(0, 0, SIZE, SIZE))
        Return oBitmap
    End Function

    ''' <summary>
    ''' The pixel at iAngle degrees clockwise from twelve and dRadius pixels from the centre.
    ''' </summary>
    Private Function fPixel(ByVal oBitmap As Bitmap, ByVal iAngle As Integer, ByVal dRadius As Double) As Color
        Return oBitmap.GetPixel(SIZE / 2 + dRadius * Math.Sin(iAngle * Math.PI / 180), SIZE / 2 - dRadius * Math.Cos(iAngle * Math.PI / 180))
    End Function

    Private Function fIsDark(ByVal oColor As Color) As Boolean
        Return oColor.R < 60 And oColor.G < 60 And oColor.B < 60
    End Function

    Private Function fIsGrey(ByVal oColor As Color) As Boolean
        Return oColor.R > 90 And oColor.R < 180 And Math.Abs(CInt(oColor.R) - oColor.G) < 10
    End Function

    Private Function fIsRed(ByVal oColor As Color) As Boolean
        Return oColor.R > 180 And oColor.G < 80
    End Function

    Private Function fCountDifferentAroundCentre(ByVal oBitmap As Bitmap, ByVal oOther As Bitmap) As Integer
        Dim iCount As Integer = 0
        For iX As Integer = SIZE \ 2 - 8 To SIZE \ 2 + 8
            For iY As Integer = SIZE \ 2 - 8 To SIZE \ 2 + 8
                If oBitmap.GetPixel(iX, iY) <> oOther.GetPixel(iX, iY) Then iCount += 1
            Next
        Next
        Return iCount
    End Function
End Class
