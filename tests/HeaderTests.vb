''' <summary>
''' The rules of the power-fault and DCF77 records (header.vb) that fill the window's labels.
''' </summary>
Public Class HeaderTests

    ''' <summary>
    ''' Each record reads the shared language object whenever it builds a text, so switching its
    ''' Language later changes what the same record gives next.
    ''' </summary>
    <Fact>
    Public Sub PowerFaultRecord_GivesDateAndTimeInTheSharedLanguage()
        Dim oLanguage As New header.TranslatedString("DE")
        Dim oPowerFault As New header.PowerFaultDateTime(oLanguage)
        ' The fields are year, month, day, weekday number, hour, minute and second, all as
        ' strings; weekday 2 gives Dienstag, and day and time are zero-padded.
        oPowerFault.inall = {"2026", "12", "1", "2", "7", "5", "0"}
        Assert.Equal("Dienstag 01.12.2026 07:05:00", oPowerFault.datetimestring)
        Assert.Equal(New Date(2026, 12, 1, 7, 5, 0), oPowerFault.datetime)
        oLanguage.Language = "EN"
        ' Weekday 0 is Sunday, and second 9 is padded to 09.
        oPowerFault.inall = {"2026", "11", "29", "0", "23", "59", "9"}
        Assert.Equal("Sunday 29.11.2026 23:59:09", oPowerFault.datetimestring)
    End Sub

    <Fact>
    Public Sub DCF77Record_GivesDateMEZOrMESZResultAndState()
        Dim oLanguage As New header.TranslatedString("DE")
        Dim oDCF77 As New header.DCF77DateTime(oLanguage)
        ' The twelve fields are the seven date fields, then seconds valid, last result, current
        ' state, seconds since the last reception, and a flag that gives MEZ for 1 and MESZ for 0.
        oDCF77.inall = {"2026", "3", "7", "6", "9", "8", "7", "120", "0", "1", "0", "1"}
        Assert.Equal("Samstag 07.03.2026 09:08:07 MEZ", oDCF77.datetimestring)
        Assert.Equal(New Date(2026, 3, 7, 9, 8, 7), oDCF77.datetime)
        Assert.Equal("Ok", oDCF77.lastresultstring)
        Assert.Equal("Empfange Daten", oDCF77.currentstatestring)
        oDCF77.inall = {"2026", "7", "14", "2", "12", "30", "0", "0", "0", "0", "0", "0"}
        Assert.Equal("Dienstag 14.07.2026 12:30:00 MESZ", oDCF77.datetimestring)
    End Sub

    <Fact>
    Public Sub DCF77Record_MapsEveryResultAndStateNumberAndUnknownOnes()
        Dim oLanguage As New header.TranslatedString("EN")
        Dim oDCF77 As New header.DCF77DateTime(oLanguage)
        Dim aResults As String() = {"ok", "Parity error hour", "Parity error minute", "Parity error date", "Receive cycle out of range.",
                                    "Received pulse out of range", "No status available.", "Unknown state"}
        Dim aStates As String() = {"initstate", "receiving data", "waiting for data", "Unknown state"}
        For iNumber As Integer = 0 To aResults.Length - 1
            ' Number 7 for the result and 3 for the state lie past the known ones, so both must
            ' give the unknown text.
            oDCF77.inall = {"2026", "12", "15", "2", "0", "0", "0", "0", iNumber.ToString, Math.Min(iNumber, 3).ToString, "0", "1"}
            Assert.Equal(aResults(iNumber), oDCF77.lastresultstring)
            Assert.Equal(aStates(Math.Min(iNumber, 3)), oDCF77.currentstatestring)
        Next
    End Sub

    <Fact>
    Public Sub DCF77Record_WithNoDateYetSaysSoInsteadOfThrowing()
        Dim oDCF77 As New header.DCF77DateTime(New header.TranslatedString("DE"))
        oDCF77.inall = {"0", "0", "0", "0", "0", "0", "0", "0", "6", "0", "0", "1"}
        Assert.Equal("Noch keine DCF77 Daten empfangen", oDCF77.datetimestring)
        Assert.Equal("Kein Status verfügbar", oDCF77.lastresultstring)
        Assert.Equal("Initialisierung läuft", oDCF77.currentstatestring)
    End Sub
End Class
