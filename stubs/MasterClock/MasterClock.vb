''' <summary>
''' Stand-in for the master clock, a device this machine lacks. It reads the program's frames on
''' standard input and answers on standard output; socat joins it to a pseudo-terminal that Mono
''' lists as a serial port. Every reply comes from its state. Arguments, all optional:
'''   name=Bahnhof firmware=1.0 fault=2026-12-01T07:05:00 faultslaves=7:05
''' (fault and faultslaves record a power fault; without them none is recorded).
''' </summary>
Module MasterClock
    Private sName As String = "Mutteruhr"
    Private sFirmware As String = "1.0"
    Private bPowerFault As Boolean = False
    Private oPowerFault As Date
    Private sPowerFaultSlaves As String = "0,255"
    ''' <summary>
    ''' Positions in seconds of the day: what the slaves show, and where a move takes them.
    ''' </summary>
    Private dSlaves As Double = Now.TimeOfDay.TotalSeconds
    Private dTarget As Double = dSlaves
    Private oLastAdvance As Date = Now
    Private bRunning As Boolean = True
    Private bSyncing As Boolean = False
    Private bForward As Boolean = False
    Private bTargetRuns As Boolean = False
    Private bSyncMode24h As Boolean = False
    Private iPulseWidthIn100ms As Integer = 4
    Private bDCF77Enabled As Boolean = False
    Private oDCF77Since As Date
    Private oDCF77LastReceived As Date = Nothing

    Sub Main(ByVal aArgs As String())
        Dim oIn As IO.Stream = Console.OpenStandardInput()
        Dim oOut As IO.Stream = Console.OpenStandardOutput()
        Dim sLine As String = ""
        Dim iByte As Integer

        For Each sArg As String In aArgs
            Dim aPair As String() = sArg.Split("="c)
            Select Case aPair(0)
                Case "name" : sName = aPair(1)
                Case "firmware" : sFirmware = aPair(1)
                Case "fault"
                    bPowerFault = True
                    oPowerFault = Date.Parse(aPair(1), Globalization.CultureInfo.InvariantCulture)
                Case "faultslaves" : sPowerFaultSlaves = aPair(1).Replace(":", ",")
            End Select
        Next
        Do
            iByte = oIn.ReadByte()
            If iByte = -1 Then Exit Do
            If iByte = 3 Then
                ' ETX wakes the clock up and starts a new frame.
                sLine = ""
            ElseIf iByte = 13 Then
                ' First the echo of the frame, then the reply, each ended by CR.
                Dim aBytes As Byte() = Text.Encoding.ASCII.GetBytes(sLine & Chr(13) & fExecute(sLine) & Chr(13))
                oOut.Write(aBytes, 0, aBytes.Length)
                oOut.Flush()
                sLine = ""
            ElseIf iByte <> 10 Then
                sLine = sLine & Chr(iByte)
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Answers one frame "command;parameter;": a status reply "values;OK", or OK or ERR for a
    ''' command.
    ''' </summary>
    Private Function fExecute(ByVal sFrame As String) As String
        Dim aParts As String() = (sFrame & ";").Split(";"c)
        Dim sParameter As String = aParts(1)
        Dim aTime As String() = sParameter.Split(":"c)
        Dim iHour As Integer = -1
        Dim iMinute As Integer = -1

        fAdvance()
        If Not (aTime.Length = 2 AndAlso Integer.TryParse(aTime(0), iHour) AndAlso Integer.TryParse(aTime(1), iMinute) _
                AndAlso iHour >= 0 AndAlso iHour <= 23 AndAlso iMinute >= 0 AndAlso iMinute <= 59) Then iHour = -1
        Select Case aParts(0)
            Case "_stat"
                Dim sValues As String = fGetStatus(sParameter)
                If sValues Is Nothing Then Return "ERR"
                Return sValues & ";OK"
            Case "_smt"
                If iHour < 0 Then Return "ERR"
                ' The slaves show this time: it becomes their position.
                dSlaves = iHour * 3600 + iMinute * 60
                bSyncing = False
            Case "_nst"
                If iHour < 0 Then Return "ERR"
                fStartMove(iHour * 3600 + iMinute * 60, False)
            Case "_ast"
                If iHour < 0 Then Return "ERR"
                fStartMove(iHour * 3600 + iMinute * 60, True)
            Case "_pst"
                If sParameter <> "0" And sParameter <> "1" Then Return "ERR"
                bRunning = (sParameter = "0")
            Case "_dcf"
                If sParameter <> "0" And sParameter <> "1" Then Return "ERR"
                bDCF77Enabled = (sParameter = "1")
                If bDCF77Enabled Then
                    ' The receiver takes this machine's clock, and the slaves are moved to it.
                    oDCF77Since = Now
                    oDCF77LastReceived = Now
                    fStartMove(Now.TimeOfDay.TotalSeconds, True)
                End If
            Case "_ssm"
                If sParameter <> "0" And sParameter <> "1" Then Return "ERR"
                bSyncMode24h = (sParameter = "1")
            Case "_spw"
                Dim iWidth As Integer
                If Not Integer.TryParse(sParameter, iWidth) OrElse iWidth < 2 OrElse iWidth > 8 Then Return "ERR"
                iPulseWidthIn100ms = iWidth
            Case Else
                Return "ERR"
        End Select
        Return "OK"
    End Function

    Private Function fGetStatus(ByVal sStatus As String) As String
        Select Case sStatus
            Case "gv"
                Return sName & "," & sFirmware
            Case "gst"
                Return fGetTimeFields(dSlaves)
            Case "gnt"
                Return fGetTimeFields(dTarget)
            Case "ggs"
                Dim iMinutesLeft As Integer = 0
                If bSyncing And bForward Then iMinutesLeft = Math.Ceiling(Math.Floor(fGetAhead()) / 60)
                If bSyncing And Not bForward Then iMinutesLeft = -Math.Ceiling(Math.Floor(fGetDial() - fGetAhead()) / 60)
                Return fGetFlag(bRunning) & "," & fGetFlag(bSyncing And bForward) & "," & fGetFlag(bSyncing) & "," & iMinutesLeft _
                       & "," & fGetFlag(bDCF77Enabled) & "," & fGetFlag(bSyncMode24h) & "," & iPulseWidthIn100ms
            Case "glp"
                ' Field 2 (the day) is 255 when no power fault is recorded.
                If Not bPowerFault Then Return "0,0,255,0,0,0,0"
                Return fGetDateFields(oPowerFault)
            Case "gls"
                Return sPowerFaultSlaves
            Case "gd7"
                Dim iLastResult As Integer = 6 'No status yet
                Dim iCurrentState As Integer = 0 'Init
                Dim iValid As Integer = 0
                Dim iLastReceived As Integer = 0
                Dim sDate As String = "0,0,0,0,0,0,0"
                If bDCF77Enabled Then
                    oDCF77LastReceived = Now
                    iCurrentState = 1 'Receiving
                    iValid = (Now - oDCF77Since).TotalSeconds
                End If
                If oDCF77LastReceived <> Nothing Then
                    iLastResult = 0
                    sDate = fGetDateFields(oDCF77LastReceived)
                    iLastReceived = (Now - oDCF77LastReceived).TotalSeconds
                End If
                Return sDate & "," & iValid & "," & iLastResult & "," & iCurrentState & "," & iLastReceived _
                       & "," & fGetFlag(Not TimeZoneInfo.Local.IsDaylightSavingTime(oDCF77LastReceived))
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Brings the slaves and a running target up to now: the slaves run with the real clock, or a
    ''' minute a second while moved forward, or stand while halted or waiting for the target.
    ''' </summary>
    Private Sub fAdvance()
        Dim dElapsed As Double = (Now - oLastAdvance).TotalSeconds
        Dim dAhead As Double = fGetAhead()
        Dim dTargetStep As Double = 0
        oLastAdvance = Now
        If bTargetRuns Then dTargetStep = dElapsed
        dTarget = (dTarget + dTargetStep) Mod 86400
        If Not bRunning Then Return
        If Not bSyncing Then
            dSlaves = (dSlaves + dElapsed) Mod 86400
        ElseIf bForward And 60 * dElapsed - dTargetStep < dAhead Then
            dSlaves = (dSlaves + 60 * dElapsed) Mod 86400
        ElseIf bForward Or fGetDial() - dAhead <= dTargetStep Then
            ' The target is reached.
            dSlaves = dTarget
            bSyncing = False
        End If
    End Sub

    ''' <summary>
    ''' A fixed target is reached forward. A running one that lies behind the slaves by less than
    ''' it lies ahead of them is waited for.
    ''' </summary>
    Private Sub fStartMove(ByVal dNewTarget As Double, ByVal bRuns As Boolean)
        dTarget = dNewTarget
        bTargetRuns = bRuns
        bForward = (Not bRuns) OrElse fGetAhead() <= fGetDial() - fGetAhead()
        bSyncing = (fGetAhead() > 0)
    End Sub

    ''' <summary>
    ''' How far the target lies ahead of the slaves on the dial, in seconds.
    ''' </summary>
    Private Function fGetAhead() As Double
        Return ((dTarget - dSlaves) Mod fGetDial() + fGetDial()) Mod fGetDial()
    End Function

    Private Function fGetDial() As Double
        If bSyncMode24h Then Return 86400
        Return 43200
    End Function

    Private Function fGetTimeFields(ByVal dSeconds As Double) As String
        Dim iSeconds As Integer = Math.Floor(dSeconds)
        Return (iSeconds \ 3600) & "," & ((iSeconds Mod 3600) \ 60) & "," & (iSeconds Mod 60)
    End Function

    Private Function fGetDateFields(ByVal oDate As Date) As String
        Return oDate.Year & "," & oDate.Month & "," & oDate.Day & "," & CInt(oDate.DayOfWeek) & "," _
               & oDate.Hour & "," & oDate.Minute & "," & oDate.Second
    End Function

    Private Function fGetFlag(ByVal bFlag As Boolean) As String
        If bFlag Then Return "1"
        Return "0"
    End Function
End Module
