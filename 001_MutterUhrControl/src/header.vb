' Turns the clock's text replies into display text and lets the user interface show German or
' English wording. TranslatedString holds a language code, and each of its read-only properties
' picks its German or English text when it is read. PowerFaultDateTime and DCF77DateTime each take
' a TranslatedString reference in their constructor. They then receive a string array through
' their inall setter, parse it into integer fields, and build a Date and a formatted text. The
' order of use is: construct with a TranslatedString, assign inall, then read datetime,
' datetimestring or the status texts. The formatted texts are built once per inall assignment, so
' changing the language afterwards does not change texts that were already built.
Option Explicit On 

Imports StationClockControl
Module header
    ''' <summary>
    ''' Every text property below makes the same test: it returns the German text only when the
    ''' stored code equals "DE", and returns the English text for any other value, including an
    ''' empty or unset code.
    ''' </summary>
    Public Class TranslatedString
        ''' <summary>
        ''' Language code that every property getter compares against on each read; no value is
        ''' validated or normalised.
        ''' </summary>
        Private sLanguage As String
        ''' <summary>
        ''' Setting a new code changes the results of later property reads at once. Texts already
        ''' copied into PowerFaultDateTime or DCF77DateTime keep the old language until their inall
        ''' is assigned again.
        ''' </summary>
        Public Property Language As String

            Get
                Return sLanguage

            End Get
            Set(value As String)
                Me.sLanguage = value
            End Set
        End Property

        ''' <summary>
        ''' The starting language is taken as given; a code other than "DE" simply selects English.
        ''' </summary>
        Public Sub New(sDefaultLanguage As String)
            sLanguage = sDefaultLanguage
        End Sub

        Public ReadOnly Property Connect As String
            Get
                If sLanguage = "DE" Then Return "Verbinden" Else Return "Connect"
            End Get
        End Property
        Public ReadOnly Property Disconnect As String
            Get
                If sLanguage = "DE" Then Return "Verbindung trennen" Else Return "Disconnect"
            End Get
        End Property
        Public ReadOnly Property IsDisconnected As String
            Get
                If sLanguage = "DE" Then Return "Nicht verbunden" Else Return "Not connected"
            End Get
        End Property
        Public ReadOnly Property DCF77Currently As String
            Get
                ' Ends with a colon, so the caller can add a state word after it.
                If sLanguage = "DE" Then Return "DCF77 synchronisation ist momentan:" Else Return "DCF77 sync is currently:"
            End Get
        End Property
        Public ReadOnly Property DCF77Enable2Disable As String
            Get
                ' Starts with a space, so it can be joined straight after another word with no
                ' extra separator; the same holds for DCF77Disable2Enable.
                If sLanguage = "DE" Then Return " aktiviert. Deaktivieren?" Else Return " enabled. Disable clock control with DCF77?"
            End Get
        End Property
        Public ReadOnly Property DCF77Disable2Enable As String
            Get
                If sLanguage = "DE" Then Return " deaktiviert. Aktivieren?" Else Return " disabled. Enable clock control with DCF77?"
            End Get
        End Property
        Public ReadOnly Property DCF77SuccessEnabled As String
            Get
                If sLanguage = "DE" Then Return "DCF77 Synchronisierung erfolgreich aktiviert" Else Return "Clock controlling with DCF77 successfully enabled"
            End Get
        End Property
        Public ReadOnly Property DCF77SuccessDisabled As String
            Get
                If sLanguage = "DE" Then Return "DCF77 Synchronisierung erfolgreich deaktiviert" Else Return "Clock controlling with DCF77 successfully disabled"
            End Get
        End Property
        Public ReadOnly Property DCF77ErrorEnabling As String
            Get
                If sLanguage = "DE" Then Return "Fehler beim aktivieren der DCF77 Synchronisierung aufgetreten" Else Return "Cannot enable DCF77 Mode!"
            End Get
        End Property
        Public ReadOnly Property DCF77ErrorDisabling As String
            Get
                If sLanguage = "DE" Then Return "Fehler beim deaktivieren der DCF77 Synchronisierung aufgetreten" Else Return "Cannot disable DCF77 Mode!"
            End Get
        End Property
        Public ReadOnly Property DCF77EnableClock As String
            Get
                If sLanguage = "DE" Then Return "DCF77 Sychronisation aktivieren" Else Return "Enable Clock control with DCF77"
            End Get
        End Property
        Public ReadOnly Property DCF77DisableClock As String
            Get
                If sLanguage = "DE" Then Return "DCF77 Sychronisation deaktivieren" Else Return "Disable Clock control with DCF77"
            End Get
        End Property
        Public ReadOnly Property COMPortNotSelected As String
            Get
                If sLanguage = "DE" Then Return "Noch nicht gewählt" Else Return "Not selected yet"
            End Get
        End Property
        Public ReadOnly Property Open As String
            Get
                If sLanguage = "DE" Then Return "Verbunden" Else Return "Open"
            End Get
        End Property
        Public ReadOnly Property Closed As String
            Get
                If sLanguage = "DE" Then Return "Getrennt" Else Return "Closed"
            End Get
        End Property
        Public ReadOnly Property Enabled As String
            Get
                If sLanguage = "DE" Then Return "Aktiv" Else Return "Enabled"
            End Get
        End Property
        Public ReadOnly Property Disabled As String
            Get
                If sLanguage = "DE" Then Return "Deaktiviert" Else Return "Disabled"
            End Get
        End Property
        Public ReadOnly Property Halted As String
            Get
                If sLanguage = "DE" Then Return "gestoppt" Else Return "Halted"
            End Get
        End Property
        Public ReadOnly Property Running As String
            Get
                If sLanguage = "DE" Then Return "in Betrieb" Else Return "running"
            End Get
        End Property
        Public ReadOnly Property SyncActiveForward As String
            Get
                If sLanguage = "DE" Then Return "Synchronisation aktiv (Vorwärts)" Else Return "Syncing active (forward)"
            End Get
        End Property
        Public ReadOnly Property SyncActiveWaiting As String
            Get
                If sLanguage = "DE" Then Return "Synchronisation aktiv (Wartenend)" Else Return "Syncing active (waiting)"
            End Get
        End Property
        Public ReadOnly Property HaltSlaveClocks As String
            Get
                If sLanguage = "DE" Then Return "Nebenuhren anhalten" Else Return "Halt slave clock(s)"
            End Get
        End Property
        Public ReadOnly Property ContinueSlaveClocks As String
            Get
                If sLanguage = "DE" Then Return "Nebenuhren starten" Else Return "Continue slave clock(s)"
            End Get
        End Property
        Public ReadOnly Property StateConnecting As String
            Get
                If sLanguage = "DE" Then Return "Status: Verbinde..." Else Return "State: connecting... "
            End Get
        End Property
        Public ReadOnly Property StateTimeout As String
            Get
                If sLanguage = "DE" Then Return "Status: Zeitüberschreitung" Else Return "State: Timeout "
            End Get
        End Property
        Public ReadOnly Property StateConnected As String
            Get
                If sLanguage = "DE" Then Return "Status: Verbunden" Else Return "State: Connected "
            End Get
        End Property
        Public ReadOnly Property StateProtokollError As String
            Get
                If sLanguage = "DE" Then Return "Status: Protokollfehler " Else Return "State: Protocol error "
            End Get
        End Property
        Public ReadOnly Property StateUnknownCommand As String
            Get
                If sLanguage = "DE" Then Return "Status: Unbekanntes Kommando " Else Return "State: Command unknown "
            End Get
        End Property
        Public ReadOnly Property Firmwareversion As String
            Get
                ' Both branches return the same text, so the language check makes no difference
                ' here.
                If sLanguage = "DE" Then Return "Firmwareversion: " Else Return "Firmwareversion: "
            End Get
        End Property

        Public ReadOnly Property NoPowerfaultDetected As String
            Get
                If sLanguage = "DE" Then Return "Es wurde noch kein Spannungsausfall erfasst" Else Return "No powerfault detected yet"
            End Get
        End Property
        Public ReadOnly Property ProgramName As String

            Get
                If sLanguage = "DE" Then Return "Steuerprogramm für Mutteruhr" Else Return "Masterclock Controlprogram"

            End Get
        End Property

        Public ReadOnly Property SuccessMaster2Slave As String

            Get
                If sLanguage = "DE" Then Return "Mutteruhr erfolgreich auf Zeit der Nebenuhr(en) gesetzt" Else Return "Successfully set masterclock to slaveclock(s)"

            End Get
        End Property

        Public ReadOnly Property ErrorMaster2Slave As String

            Get
                ' Ends with "Fehler: " or "Errorcode: ", so a code can be appended; SetFailed,
                ' SetHaltFailed and SetContinueFailed end the same way.
                If sLanguage = "DE" Then Return "Fehler beim setzen der Mutteruhr auf die Zeit der Nebenuhr(en). Fehler: " Else Return "Failed set masterclock to slaveclock(s). Errorcode: "

            End Get
        End Property

        Public ReadOnly Property ErrorMaster2SlaveTimeout As String

            Get
                ' Used for the timeout case, in contrast to ErrorMaster2Slave, which expects an
                ' appended code.
                If sLanguage = "DE" Then Return "Fehler beim setzen der Mutteruhr auf die Zeit der Nebenuhr(en). Zeitüberschreitung" Else Return "Failed set masterclock to slaveclock(s): Serialtimeout"

            End Get
        End Property

        Public ReadOnly Property SuccessFullySet As String

            Get
                If sLanguage = "DE" Then Return "Erfolgreich gesetzt" Else Return "Successfully set"

            End Get
        End Property

        Public ReadOnly Property SetFailed As String

            Get
                If sLanguage = "DE" Then Return "Fehler beim setzen. Fehlercode: " Else Return "Set failed: "

            End Get
        End Property

        Public ReadOnly Property SetFailedTimeout As String

            Get
                If sLanguage = "DE" Then Return "Fehler beim setzen. Zeitüberschreitung" Else Return "Set failed: Serialtimeout"

            End Get
        End Property

        Public ReadOnly Property ErrorMessage As String

            Get
                If sLanguage = "DE" Then Return "Fehler" Else Return "Error"

            End Get
        End Property


        Public ReadOnly Property About As String

            Get
                If sLanguage = "DE" Then Return "Mutteruhr Verwaltungsprogramm Version 0.27 " & vbCrLf & vbCrLf & "Max Mustermann" Else Return "Masterclock control program Version 0.27 by " & vbCrLf & vbCrLf & "Max Mustermann"

            End Get
        End Property

        Public ReadOnly Property Info As String

            Get
                If sLanguage = "DE" Then Return "Info" Else Return "Info"

            End Get
        End Property


        Public ReadOnly Property SlaveClockCurrently As String

            Get
                If sLanguage = "DE" Then Return "Nebenuhren:" Else Return "Slave clocks are currently:"

            End Get
        End Property

        Public ReadOnly Property SlaveClocksHaltedContinueQuestion As String

            Get
                ' Starts with a space, like SlaveClocksRunningHaltQuestion, so it can follow
                ' SlaveClockCurrently and a state word directly.
                If sLanguage = "DE" Then Return " angehalten. Starten?" Else Return " Halted. Continue clock(s)?"

            End Get
        End Property
        Public ReadOnly Property SlaveClocksRunningHaltQuestion As String

            Get
                If sLanguage = "DE" Then Return " gestartet. Anhalten?" Else Return " Running. Halt clock(s)?"

            End Get
        End Property
        Public ReadOnly Property SetHaltFailed As String

            Get
                If sLanguage = "DE" Then Return "Anhalten fehlgeschlagen, Fehler: " Else Return "Set halt failed: "

            End Get
        End Property
        Public ReadOnly Property SetContinueFailed As String

            Get
                If sLanguage = "DE" Then Return "Starten fehlgeschlagen, Fehler: " Else Return "Set continue failed: "

            End Get
        End Property
        Public ReadOnly Property Command As String

            Get
                If sLanguage = "DE" Then Return "Befehl" Else Return "Command"

            End Get
        End Property

        ''' <summary>
        ''' M24h and M12h are labels for the 24-hour and 12-hour modes, matching the SetSyncMode24
        ''' and SetSyncMode12 result texts below.
        ''' </summary>
        Public ReadOnly Property M24h() As String
            Get
                If sLanguage = "DE" Then Return "24 Stunden" Else Return "24 Hours"
            End Get
        End Property
        Public ReadOnly Property M12h() As String
            Get
                If sLanguage = "DE" Then Return "12 Stunden" Else Return "12 Hours"
            End Get
        End Property
        Public ReadOnly Property SetSyncMode24Successfully() As String
            Get
                If sLanguage = "DE" Then Return "24 Stunden Synchronisationsmodus erfolgreich aktiviert" Else Return "Set 24h syncronisationmode successfully."
            End Get
        End Property
        Public ReadOnly Property SetSyncMode24Failed() As String
            Get
                If sLanguage = "DE" Then Return "Fehler beim aktivieren des 24 Stunden Synchronisationsmodus" Else Return "Set 24h syncorisationmode failed."
            End Get
        End Property
        Public ReadOnly Property SetSyncMode12Successfully() As String
            Get
                If sLanguage = "DE" Then Return "12 Stunden Synchronistaionsmodus erfolgreich aktiviert" Else Return "Set 12h syncronisationmode successfully."
            End Get
        End Property
        Public ReadOnly Property SetSyncMode12Failed() As String
            Get
                If sLanguage = "DE" Then Return "Fehler beim aktivieren des 12 Stunden Synchronisationsmodus" Else Return "Set 12h syncronisationmode failed"
            End Get
        End Property
        Public ReadOnly Property SetPulseWidthFailed() As String
            Get
                If sLanguage = "DE" Then Return "Fehler beim setzen der Ausgangspulsweite" Else Return "SSet pulsewidth failed"
            End Get
        End Property
        Public ReadOnly Property SetPulseWidthSuccessfully() As String
            Get
                If sLanguage = "DE" Then Return "Ausgangspulsweite erfolgreich gesetzt" Else Return "Set pulsewidth successfully"
            End Get
        End Property
        Public ReadOnly Property DCF77SyncDisableQuestion() As String
            Get
                If sLanguage = "DE" Then Return "DCF77 Synchronisation deaktivieren?" Else Return "Disable clock controlling with DCF77 ?"
            End Get
        End Property
        Public ReadOnly Property DCF77SyncEnableQuestion() As String
            Get
                If sLanguage = "DE" Then Return "DCF77 Synchronisation aktivieren?" Else Return "Enable clock controlling with DCF77 ?"
            End Get
        End Property

        'DCF77 Strings
        Public ReadOnly Property DCF77_PARITY_ERROR_MINUTE() As String
            Get
                ' This property and the DCF77 error texts that follow are what
                ' DCF77DateTime.fGetLastResultText returns for each eDCFLastResult value.
                If sLanguage = "DE" Then Return "Paritäts Fehler Minute" Else Return "Parity error minute"
            End Get

        End Property
        Public ReadOnly Property DCF77_PARITY_ERROR_HOUR() As String
            Get
                If sLanguage = "DE" Then Return "Paritäts Fehler Stunde" Else Return "Parity error hour"
            End Get

        End Property
        Public ReadOnly Property DCF77_CYCLE_ERROR() As String
            Get
                If sLanguage = "DE" Then Return "Empfangene Signal Periode außerhalb des gültigen Bereichs" Else Return "Receive cycle out of range."
            End Get

        End Property
        Public ReadOnly Property DCF77_NO_STATUS() As String
            Get
                If sLanguage = "DE" Then Return "Kein Status verfügbar" Else Return "No status available."
            End Get

        End Property
        Public ReadOnly Property DCF77_PULSE_RANGE_ERROR() As String
            Get
                If sLanguage = "DE" Then Return "Empfangener Signal Puls außerhalb des gültigen Bereichs" Else Return "Received pulse out of range"
            End Get

        End Property
        Public ReadOnly Property DCF77_PARITY_ERROR_DATE() As String
            Get
                If sLanguage = "DE" Then Return "Paritäts Fehler Datum" Else Return "Parity error date"
            End Get

        End Property
        Public ReadOnly Property NoDCF77DataReceived() As String
            Get
                If sLanguage = "DE" Then Return "Noch keine DCF77 Daten empfangen" Else Return "No dcf77 data received yet"
            End Get

        End Property
        Public ReadOnly Property UNKNOWN_STATE() As String
            Get
                If sLanguage = "DE" Then Return "Unbekannter Status" Else Return "Unknown state"
            End Get

        End Property

        Public ReadOnly Property cancel() As String
            Get
                If sLanguage = "DE" Then Return "Abbrechen" Else Return "Cancel"
            End Get

        End Property
        Public ReadOnly Property ok() As String
            Get
                ' DCF77DateTime shows this text as the last result when the receive completed
                ' successfully.
                If sLanguage = "DE" Then Return "Ok" Else Return "ok"
            End Get

        End Property

        ''' <summary>
        ''' DCF77_WAIT_FOR_SYNCING, DCF77_SYNCING and DCF77_INIT are the texts that
        ''' fGetCurrentStatusText returns for the eDCF77StatusCodes values of the same names.
        ''' </summary>
        Public ReadOnly Property DCF77_WAIT_FOR_SYNCING() As String
            Get
                If sLanguage = "DE" Then Return "Warte auf Daten" Else Return "waiting for data"
            End Get

        End Property

        Public ReadOnly Property DCF77_SYNCING() As String
            Get
                If sLanguage = "DE" Then Return "Empfange Daten" Else Return "receiving data"
            End Get

        End Property

        Public ReadOnly Property DCF77_INIT() As String
            Get
                If sLanguage = "DE" Then Return "Initialisierung läuft" Else Return "initstate"
            End Get

        End Property

        ''' <summary>
        ''' The seven weekday names are reached through fGetWeekdayString in both parser classes, by
        ''' index 0 for Sunday through 6 for Saturday.
        ''' </summary>
        Public ReadOnly Property Sunday() As String
            Get
                If sLanguage = "DE" Then Return "Sonntag" Else Return "Sunday"
            End Get

        End Property

        Public ReadOnly Property Monday() As String
            Get
                If sLanguage = "DE" Then Return "Montag" Else Return "Monday"
            End Get

        End Property

        Public ReadOnly Property Tuesday() As String
            Get
                If sLanguage = "DE" Then Return "Dienstag" Else Return "Tuesday"
            End Get

        End Property

        Public ReadOnly Property Wednesday() As String
            Get
                If sLanguage = "DE" Then Return "Mittwoch" Else Return "Wednesday"
            End Get

        End Property

        Public ReadOnly Property Thursday() As String
            Get
                If sLanguage = "DE" Then Return "Donnerstag" Else Return "Thursday"
            End Get

        End Property

        Public ReadOnly Property Friday() As String
            Get
                If sLanguage = "DE" Then Return "Freitag" Else Return "Friday"
            End Get

        End Property

        Public ReadOnly Property Saturday() As String
            Get
                If sLanguage = "DE" Then Return "Samstag" Else Return "Saturday"
            End Get

        End Property

    End Class
    ''' <summary>
    ''' Parses a powerfault time reply into fields, a Date and a localized text of the form weekday,
    ''' day.month.year, hour:minute:second.
    ''' </summary>
    Public Class PowerFaultDateTime
        Private iYear As Integer = 0
        Private iMonth As Integer = 0
        Private iDay As Integer = 0
        Private iWeekday As DayOfWeek = DayOfWeek.Sunday
        Private iHour As Integer = 0
        Private iMinute As Integer = 0
        Private iSecond As Integer = 0
        ''' <summary>
        ''' Starts as an eight-element array of Nothing. The inall setter replaces it with the
        ''' caller's array and reads only indexes 0 to 6.
        ''' </summary>
        Private aInDataArray(0 To 7) As String


        ''' <summary>
        ''' Holds the default Date value until inall is assigned successfully for the first time.
        ''' </summary>
        Private oPowerfaultDateTime As Date
        ''' <summary>
        ''' Stays Nothing until inall is assigned, so reading datetimestring first returns Nothing.
        ''' </summary>
        Private sPowerfaultDateTimetext As String

        ''' <summary>
        ''' Shared reference to the caller's TranslatedString; its Language at the moment inall is
        ''' assigned decides the weekday name.
        ''' </summary>
        Private oTranslatedStrings As TranslatedString
        Public ReadOnly Property datetime As Date

            Get
                Return oPowerfaultDateTime
            End Get
        End Property
        Public ReadOnly Property datetimestring As String

            Get
                Return sPowerfaultDateTimetext
            End Get
        End Property
        ''' <summary>
        ''' This setter and the other field setters below change only their own field. Neither
        ''' datetime nor datetimestring is rebuilt, because only inall rebuilds them.
        ''' </summary>
        Public Property weekday As DayOfWeek
            Get
                Return iWeekday
            End Get
            Set(value As DayOfWeek)
                iWeekday = value
            End Set
        End Property
        Public Property year As Integer
            Get
                Return iYear
            End Get
            Set(value As Integer)
                iYear = value
            End Set
        End Property
        Public Property month As Integer
            Get
                Return iMonth
            End Get
            Set(value As Integer)
                iMonth = value
            End Set
        End Property
        Public Property day As Integer
            Get
                Return iDay
            End Get
            Set(value As Integer)
                iDay = value
            End Set
        End Property
        Public Property hour As Integer
            Get
                Return iHour
            End Get
            Set(value As Integer)
                iHour = value
            End Set
        End Property
        Public Property minute As Integer
            Get
                Return iMinute
            End Get
            Set(value As Integer)
                iMinute = value
            End Set
        End Property
        Public Property second As Integer
            Get
                Return iSecond
            End Get
            Set(value As Integer)
                iSecond = value
            End Set
        End Property
        ''' <summary>
        ''' Pads only 0 to 9 with a leading zero, so 7 becomes "07" and 12 stays "12". A negative
        ''' value such as -3 is returned as "-3", unpadded.
        ''' </summary>
        Private Function fGetIntAS2DigitString(ByVal iIn As Integer) As String

            If (iIn <= 9 And iIn >= 0) Then
                Return ("0" + iIn.ToString())
            Else

                Return iIn.ToString()
            End If
        End Function
        ''' <summary>
        ''' The numbering 0 = Sunday to 6 = Saturday matches the .NET DayOfWeek enum. Any other
        ''' number yields "---" instead of failing.
        ''' </summary>
        Private Function fGetWeekdayString(ByVal iWeekday As Integer)

            Select Case iWeekday
                Case Is = 0
                    Return oTranslatedStrings.Sunday
                Case Is = 1
                    Return oTranslatedStrings.Monday
                Case Is = 2
                    Return oTranslatedStrings.Tuesday
                Case Is = 3
                    Return oTranslatedStrings.Wednesday
                Case Is = 4
                    Return oTranslatedStrings.Thursday
                Case Is = 5
                    Return oTranslatedStrings.Friday
                Case Is = 6
                    Return oTranslatedStrings.Saturday
                Case Else
                    Return "---"
            End Select
        End Function

        ''' <summary>
        ''' Keeps the reference rather than a copy of the language, so later Language changes apply
        ''' to the next inall assignment.
        ''' </summary>
        Public Sub New(ByRef oTransString As TranslatedString)
            oTranslatedStrings = oTransString

        End Sub
        Public Property inall As String()
            Get
                Return aInDataArray
            End Get
            ' The glp reply: year, month, day, weekday (0 = Sunday), hour, minute, second.
            Set(value As String())
                ' Stores the caller's array itself, so inall's getter returns that same array
                ' object.
                aInDataArray = value
                ' Convert.ToInt32 throws FormatException for non-numeric text and returns 0 for
                ' Nothing. An array with fewer than seven elements throws
                ' IndexOutOfRangeException. In both cases the fields assigned before the failure
                ' keep their new values.
                iYear = Convert.ToInt32(value(0))
                iMonth = Convert.ToInt32(value(1))
                iDay = Convert.ToInt32(value(2))
                ' The raw number is stored as DayOfWeek without a range check; fGetWeekdayString
                ' later turns values outside 0 to 6 into "---".
                iWeekday = Convert.ToInt32(value(3))
                iHour = Convert.ToInt32(value(4))
                iMinute = Convert.ToInt32(value(5))
                iSecond = Convert.ToInt32(value(6))
                ' The Date constructor throws ArgumentOutOfRangeException for an impossible date,
                ' such as month 0 or hour 24. When it throws, the integer fields are already
                ' updated but datetime and datetimestring keep their previous values.
                oPowerfaultDateTime = New Date(iYear, iMonth, iDay, iHour, iMinute, iSecond)
                ' For example, weekday "0", day "7", month "3", hour "9", minute "5" and second
                ' "30" give the Sunday text followed by "07.03.", the year, and then "09:05:30".
                ' The year is printed as received, without padding.
                sPowerfaultDateTimetext = fGetWeekdayString(iWeekday) & " " & fGetIntAS2DigitString(iDay) & "." & fGetIntAS2DigitString(iMonth) _
                                          & "." & iYear.ToString & " " & fGetIntAS2DigitString(iHour) & ":" & fGetIntAS2DigitString(iMinute) _
                                          & ":" & fGetIntAS2DigitString(iSecond)
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Parses a DCF77 receiver reply into date fields, receive status codes and localized texts. It
    ''' covers the state before any time has been received.
    ''' </summary>
    Public Class DCF77DateTime
        Private iYear As Integer = 0
        Private iMonth As Integer = 0
        Private iDay As Integer = 0
        Private iWeekday As DayOfWeek = DayOfWeek.Sunday
        Private iHour As Integer = 0
        Private iMinute As Integer = 0
        Private iSecond As Integer = 0
        ''' <summary>
        ''' Holds index 7 of the reply as received; nothing in this class uses it beyond returning
        ''' it through valid4seconds.
        ''' </summary>
        Private iValid4Seconds As Integer = 0
        ''' <summary>
        ''' The initial status values are numeric only. The matching texts lastresultstring and
        ''' currentstatestring stay Nothing until inall is assigned.
        ''' </summary>
        Private iLastStatus As Integer = eDCFLastResult.DCF77_RECEIVE_COMPLETE_SUCCESSFULLY
        Private iCurrentStatus As Integer = eDCF77StatusCodes.DCF77_INIT
        ''' <summary>
        ''' Stored unsigned but exposed as Integer through lastreceivedinseconds, so each get and
        ''' set converts between the two types.
        ''' </summary>
        Private iLastReceivedInSeconds As UInteger
        ''' <summary>
        ''' The default of False means a fresh instance would be labelled MESZ by fGetMEZString.
        ''' </summary>
        Private bMEZ As Boolean = False 'Mitteleuropäische Zeit or Mitteleuropäische Sommerzeit
        ''' <summary>
        ''' Twelve elements; the inall setter reads every index from 0 to 11.
        ''' </summary>
        Private aInDataArray(0 To 11) As String
        ''' <summary>
        ''' Keeps its previous value, or the default Date, whenever a reply reports month or day 0.
        ''' </summary>
        Private oDCF77DateTime As Date
        Private sDCF77Date As String = ""

        Private sLastResultText As String
        Private sCurrentStateText As String
        Private oTranslatedStrings As TranslatedString

        ''' <summary>
        ''' The device's raw number is compared with the implicit enum values: 0 is DCF77_INIT, 1 is
        ''' DCF77_SYNCING and 2 is DCF77_WAIT_FOR_SYNCING. For example, "1" gives "receiving data"
        ''' in English. Any other number gives the unknown-state text.
        ''' </summary>
        Private Function fGetCurrentStatusText(ByVal iCurrentstate As Integer) As String

            Select Case iCurrentstate
                Case eDCF77StatusCodes.DCF77_INIT
                    Return oTranslatedStrings.DCF77_INIT
                Case eDCF77StatusCodes.DCF77_SYNCING
                    Return oTranslatedStrings.DCF77_SYNCING
                Case eDCF77StatusCodes.DCF77_WAIT_FOR_SYNCING
                    Return oTranslatedStrings.DCF77_WAIT_FOR_SYNCING
                Case Else
                    Return oTranslatedStrings.UNKNOWN_STATE
            End Select
        End Function
        ''' <summary>
        ''' The enum values run from 0 for success to 6 for DCF77_NO_STATUS in declaration order.
        ''' For example, a raw 2 selects the parity-error-minute text and a raw 4 the cycle-error
        ''' text. Unlisted numbers fall to UNKNOWN_STATE.
        ''' </summary>
        Private Function fGetLastResultText(ByVal iLastResult As Integer) As String

            Select Case iLastResult
                Case eDCFLastResult.DCF77_RECEIVE_COMPLETE_SUCCESSFULLY
                    Return oTranslatedStrings.ok


                Case eDCFLastResult.DCF77_PULSE_RANGE_ERROR
                    Return oTranslatedStrings.DCF77_PULSE_RANGE_ERROR


                Case eDCFLastResult.DCF77_NO_STATUS
                    Return oTranslatedStrings.DCF77_NO_STATUS


                Case eDCFLastResult.DCF77_CYCLE_ERROR
                    Return oTranslatedStrings.DCF77_CYCLE_ERROR


                Case eDCFLastResult.DCF77_PARITY_ERROR_HOUR
                    Return oTranslatedStrings.DCF77_PARITY_ERROR_HOUR


                Case eDCFLastResult.DCF77_PARITY_ERROR_MINUTE
                    Return oTranslatedStrings.DCF77_PARITY_ERROR_MINUTE
                Case eDCFLastResult.DCF77_PARITY_ERROR_DATE
                    Return oTranslatedStrings.DCF77_PARITY_ERROR_DATE
                Case Else
                    Return oTranslatedStrings.UNKNOWN_STATE

            End Select
        End Function


        ''' <summary>
        ''' Returns the text cached by the last inall assignment, not a fresh lookup, so it does not
        ''' follow later Language changes.
        ''' </summary>
        Public ReadOnly Property currentstatestring() As String

            Get
                Return sCurrentStateText
            End Get
        End Property


        Public ReadOnly Property lastresultstring() As String

            Get
                Return sLastResultText
            End Get
        End Property
        ''' <summary>
        ''' Holds either the formatted time or the no-data text, depending on whether the last reply
        ''' had a month and day.
        ''' </summary>
        Public ReadOnly Property datetimestring As String

            Get
                Return sDCF77Date
            End Get
        End Property
        ''' <summary>
        ''' After a reply with month or day 0 this still returns the earlier Date, so check
        ''' datetimestring or month before trusting it.
        ''' </summary>
        Public ReadOnly Property datetime As DateTime


            Get
                Return oDCF77DateTime
            End Get
        End Property

        ''' <summary>
        ''' Like the other field setters, this setter does not rebuild datetime or the display
        ''' strings; only inall does that.
        ''' </summary>
        Public Property weekday As DayOfWeek

            Get
                Return iWeekday
            End Get
            Set(value As DayOfWeek)
                iWeekday = value
            End Set
        End Property
        Public Property year As Integer

            Get
                Return iYear
            End Get
            Set(value As Integer)
                iYear = value
            End Set
        End Property
        Public Property month As Integer

            Get
                Return iMonth
            End Get
            Set(value As Integer)
                iMonth = value
            End Set
        End Property
        Public Property day As Integer

            Get
                Return iDay
            End Get
            Set(value As Integer)
                iDay = value
            End Set
        End Property
        Public Property hour As Integer

            Get
                Return iHour
            End Get
            Set(value As Integer)
                iHour = value
            End Set
        End Property
        Public Property minute As Integer

            Get
                Return iMinute
            End Get
            Set(value As Integer)
                iMinute = value
            End Set
        End Property
        Public Property second As Integer

            Get
                Return iSecond
            End Get
            Set(value As Integer)
                iSecond = value
            End Set
        End Property
        Public Property valid4seconds As Integer

            Get
                Return iValid4Seconds
            End Get
            Set(value As Integer)
                iValid4Seconds = value
            End Set
        End Property
        ''' <summary>
        ''' Setting laststatus or currentstatus directly does not update lastresultstring or
        ''' currentstatestring.
        ''' </summary>
        Public Property laststatus As Integer

            Get
                Return iLastStatus
            End Get
            Set(value As Integer)
                iLastStatus = value
            End Set
        End Property
        Public Property currentstatus As Integer

            Get
                Return iCurrentStatus
            End Get
            Set(value As Integer)
                iCurrentStatus = value
            End Set
        End Property
        ''' <summary>
        ''' The Integer value is converted to and from the unsigned field on every access.
        ''' </summary>
        Public Property lastreceivedinseconds As Integer

            Get
                Return iLastReceivedInSeconds
            End Get
            Set(value As Integer)
                iLastReceivedInSeconds = value
            End Set
        End Property
        ''' <summary>
        ''' True selects the winter-time label "MEZ" and false selects "MESZ". These two labels are
        ''' the same in both languages.
        ''' </summary>
        Private Function fGetMEZString(ByVal bMEZ As Boolean) As String
            If bMEZ Then
                Return "MEZ"
            Else
                Return "MESZ"
            End If
        End Function
        ''' <summary>
        ''' Same padding rule as in PowerFaultDateTime: only 0 to 9 get a leading zero.
        ''' </summary>
        Private Function fGetIntAS2DigitString(ByVal iIn As Integer) As String

            If (iIn <= 9 And iIn >= 0) Then
                Return ("0" + iIn.ToString())
            Else

                Return iIn.ToString()
            End If
        End Function
        ''' <summary>
        ''' Same mapping as in PowerFaultDateTime: 0 to 6 map to Sunday to Saturday, and anything
        ''' else maps to "---".
        ''' </summary>
        Private Function fGetWeekdayString(ByVal iWeekday As Integer)

            Select Case iWeekday
                Case Is = 0
                    Return oTranslatedStrings.Sunday
                Case Is = 1
                    Return oTranslatedStrings.Monday
                Case Is = 2
                    Return oTranslatedStrings.Tuesday
                Case Is = 3
                    Return oTranslatedStrings.Wednesday
                Case Is = 4
                    Return oTranslatedStrings.Thursday
                Case Is = 5
                    Return oTranslatedStrings.Friday
                Case Is = 6
                    Return oTranslatedStrings.Saturday
                Case Else
                    Return "---"
            End Select
        End Function
        Public Property inall As String()

            Get
                Return aInDataArray
            End Get
            ' The gd7 reply: year, month, day, weekday, hour, minute, second, valid4seconds,
            ' laststatus, currentstatus, lastreceivedinseconds, MEZ flag (1 = MEZ, 0 = MESZ).
            Set(value As String())
                ' The caller's array itself is kept and returned by the getter. An array shorter
                ' than twelve elements throws IndexOutOfRangeException partway through parsing.
                aInDataArray = value
                iYear = Convert.ToInt32(value(0))
                iMonth = Convert.ToInt32(value(1))
                iDay = Convert.ToInt32(value(2))
                iWeekday = Convert.ToInt32(value(3))
                iHour = Convert.ToInt32(value(4))
                iMinute = Convert.ToInt32(value(5))
                iSecond = Convert.ToInt32(value(6))
                iValid4Seconds = Convert.ToInt32(value(7))
                iLastStatus = Convert.ToInt32(value(8))
                iCurrentStatus = Convert.ToInt32(value(9))
                ' Convert.ToUInt32 throws OverflowException for negative text such as "-1", and
                ' FormatException for non-numeric text.
                iLastReceivedInSeconds = Convert.ToUInt32(value(10))
                ' Only the exact text "1" counts as MEZ; "01", " 1" or any other text is treated
                ' as MESZ.
                bMEZ = (value(11) = "1")
                ' Before the first reception the clock reports month and day 0, which is no date.
                If (iMonth = 0) Or (iDay = 0) Then
                    ' The Date is not touched on this branch, so datetime keeps whatever it held
                    ' before.
                    sDCF77Date = oTranslatedStrings.NoDCF77DataReceived
                Else
                    ' Throws ArgumentOutOfRangeException for values such as day 31 in month 4 or
                    ' hour 24. If it throws, the status texts below are not refreshed.
                    oDCF77DateTime = New Date(iYear, iMonth, iDay, iHour, iMinute, iSecond)
                    ' For example, day 7, month 3, hour 9, minute 5, second 30 and MEZ flag "1"
                    ' give the weekday text followed by "07.03.", the year, then "09:05:30 MEZ".
                    sDCF77Date = fGetWeekdayString(iWeekday) & " " & fGetIntAS2DigitString(iDay) & "." & fGetIntAS2DigitString(iMonth) _
                                 & "." & iYear.ToString & " " & fGetIntAS2DigitString(iHour) & ":" & fGetIntAS2DigitString(iMinute) _
                                 & ":" & fGetIntAS2DigitString(iSecond) & " " & fGetMEZString(bMEZ)
                End If
                ' Runs on both branches, so receive status and state texts are shown even before
                ' the first date arrives.
                sLastResultText = fGetLastResultText(iLastStatus)
                sCurrentStateText = fGetCurrentStatusText(iCurrentStatus)
            End Set
        End Property
        ''' <summary>
        ''' Stores the shared TranslatedString; its Language at each inall assignment decides every
        ''' text this class builds.
        ''' </summary>
        Public Sub New(ByRef oTransString As TranslatedString)
            oTranslatedStrings = oTransString

        End Sub
        ''' <summary>
        ''' Without explicit values these members are numbered 0, 1 and 2, and the device's raw
        ''' state numbers must follow that order.
        ''' </summary>
        Public Enum eDCF77StatusCodes
            DCF77_INIT
            DCF77_SYNCING
            DCF77_WAIT_FOR_SYNCING
        End Enum
        ''' <summary>
        ''' Numbered 0 to 6 in declaration order; reordering the members would change which text
        ''' each raw device code selects.
        ''' </summary>
        Public Enum eDCFLastResult
            DCF77_RECEIVE_COMPLETE_SUCCESSFULLY
            DCF77_PARITY_ERROR_HOUR
            DCF77_PARITY_ERROR_MINUTE
            DCF77_PARITY_ERROR_DATE
            DCF77_CYCLE_ERROR
            DCF77_PULSE_RANGE_ERROR
            DCF77_NO_STATUS
        End Enum
    End Class
End Module
