Imports System.Collections.Concurrent
Imports System.Threading
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's main window against the master clock stand-in (stubs/MasterClock), on one
''' UI thread as the program itself runs, and answers its dialogs and message boxes.
''' </summary>
Module ProgramRun
    Public Const STANDIN_PORT As String = "/dev/ttyUSB0"
    ''' <summary>
    ''' The texts of the message boxes the program showed, closed as soon as they appear.
    ''' </summary>
    Public aMessages As New List(Of String)
    ''' <summary>
    ''' What the program's event handlers threw; Mono would show it in a dialog of its own.
    ''' </summary>
    Public aErrors As New List(Of Exception)
    ''' <summary>
    ''' The stand-in that the running test's window talks to.
    ''' </summary>
    Public oStandIn As Process
    Private oWork As New BlockingCollection(Of Action)
    Private oUiThread As Thread

    ''' <summary>
    ''' Runs oAction on the UI thread and hands back what it threw.
    ''' </summary>
    Public Sub fOnUiThread(ByVal oAction As Action)
        Dim oError As Exception = Nothing
        Dim oDone As New ManualResetEvent(False)
        SyncLock oWork
            If oUiThread Is Nothing Then
                oUiThread = New Thread(AddressOf fUiLoop)
                oUiThread.SetApartmentState(ApartmentState.STA)
                oUiThread.IsBackground = True
                oUiThread.Start()
            End If
        End SyncLock
        oWork.Add(Sub()
                      Try
                          oAction()
                      Catch ex As Exception
                          oError = ex
                      End Try
                      oDone.Set()
                  End Sub)
        oDone.WaitOne()
        If oError IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(oError).Throw()
    End Sub

    Private Sub fUiLoop()
        Dim oMessageTimer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler oMessageTimer.Tick, AddressOf fCloseMessageBoxes
        AddHandler Application.ThreadException, Sub(sender, e) aErrors.Add(e.Exception)
        oMessageTimer.Start()
        For Each oAction As Action In oWork.GetConsumingEnumerable()
            oAction()
        Next
    End Sub

    Private Sub fCloseMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If oForm.GetType().Name = "MessageBoxForm" Then
                aMessages.Add(oForm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(oForm))
                oForm.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Starts the stand-in on a pseudo-terminal linked as sPort; Mono lists it as a serial port.
    ''' socat reads a colon in its address as a separator unless it is escaped.
    ''' </summary>
    Public Function fStartStandIn(ByVal sPort As String, ByVal sArguments As String) As Process
        Dim sStandIn As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MasterClock.exe")
        Dim oProcess As Process = Process.Start(New ProcessStartInfo("socat", "PTY,link=" & sPort & ",raw,echo=0 ""EXEC:mono " _
                                                                     & sStandIn & " " & sArguments.Replace(":", "\:") & """") With {.UseShellExecute = False})
        fWaitFor(Function() IO.File.Exists(sPort))
        Return oProcess
    End Function

    Public Sub fStopStandIn(ByVal oProcess As Process)
        fSignal(oProcess, "TERM")
        oProcess.WaitForExit()
    End Sub

    Public Sub fSignal(ByVal oProcess As Process, ByVal sSignal As String)
        Process.Start("kill", "-" & sSignal & " " & oProcess.Id).WaitForExit()
    End Sub

    Public Function fGetRegistry() As RegistryKey
        Return Registry.CurrentUser.CreateSubKey("Software\ZalbeRex\Motherclock")
    End Function

    ''' <summary>
    ''' Starts the stand-in with sArguments, stores its port (and German) in the registry, shows a
    ''' new main window and hands it to oTest; closes both afterwards.
    ''' </summary>
    Public Sub fRunProgram(ByVal sArguments As String, ByVal oTest As Action(Of MutterUhrControlMain), Optional ByVal bPortStored As Boolean = True)
        fOnUiThread(Sub()
                        oStandIn = fStartStandIn(STANDIN_PORT, sArguments)
                        Try
                            If bPortStored Then
                                fGetRegistry().SetValue(MutterUhrControlMain.REGISTRY_KEY_COMPORT, STANDIN_PORT)
                            Else
                                ' A first start: the COM port dialog is answered with the stand-in's port.
                                fGetRegistry().DeleteValue(MutterUhrControlMain.REGISTRY_KEY_COMPORT, False)
                                Dim oComSettings As ComSettings = Global.MutterUhrControl.My.MyProject.Forms.MutterUhrControl_ComSettings
                                fAnswer(oComSettings, Sub()
                                                          oComSettings.ComboBoxComPorts.SelectedItem = STANDIN_PORT
                                                          oComSettings.OK_Button.PerformClick()
                                                      End Sub)
                            End If
                            fGetRegistry().SetValue(MutterUhrControlMain.REGISTRY_KEY_LANGUAGE, "DE")
                            aMessages.Clear()
                            aErrors.Clear()
                            oTest(fShowMain())
                            Assert.Empty(aErrors)
                        Finally
                            fCloseMain()
                            fStopStandIn(oStandIn)
                        End Try
                    End Sub)
    End Sub

    Public Function fShowMain() As MutterUhrControlMain
        Dim oMain As MutterUhrControlMain = Global.MutterUhrControl.My.MyProject.Forms.MutterUhrControlMain
        oMain.Show()
        Application.DoEvents()
        Return oMain
    End Function

    Public Sub fCloseMain()
        Dim oMain As MutterUhrControlMain = Global.MutterUhrControl.My.MyProject.Forms.MutterUhrControlMain
        If oMain.oCOMPort IsNot Nothing Then oMain.oCOMPort.Close()
        Global.MutterUhrControl.My.MyProject.Forms.MutterUhrControlMain = Nothing
    End Sub

    ''' <summary>
    ''' Answers the next showing of oDialog: oAnswer sets its controls and presses a button, once
    ''' the dialog's own loop runs. (Mono raises Shown only at a form's first showing.)
    ''' </summary>
    Public Sub fAnswer(ByVal oDialog As Form, ByVal oAnswer As Action)
        Dim oHandler As EventHandler = Nothing
        oHandler = Sub(sender, e)
                       If oDialog.Visible Then
                           RemoveHandler oDialog.VisibleChanged, oHandler
                           oDialog.BeginInvoke(Sub()
                                                   Try
                                                       oAnswer()
                                                   Catch ex As Exception
                                                       ' A fault while answering fails the test, not hangs it.
                                                       aErrors.Add(ex)
                                                       oDialog.DialogResult = DialogResult.Cancel
                                                   End Try
                                               End Sub)
                       End If
                   End Sub
        AddHandler oDialog.VisibleChanged, oHandler
    End Sub

    ''' <summary>
    ''' Lets the window work (polling, painting) until bCondition holds or iSeconds have passed.
    ''' </summary>
    Public Function fWaitFor(ByVal bCondition As Func(Of Boolean), Optional ByVal iSeconds As Integer = 6) As Boolean
        Dim oEnd As Date = Now.AddSeconds(iSeconds)
        Do Until bCondition() OrElse Now > oEnd
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return bCondition()
    End Function
End Module
