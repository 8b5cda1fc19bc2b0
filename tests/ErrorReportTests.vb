Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' The diagnostics report and unexpected errors: ErrorDialog's two modes, and the report server's
''' stand-in reached through the proxy setting.
''' </summary>
Public Class ErrorReportTests

    ''' <summary>
    ''' Starts the report server in-process on a free loopback port and points http_proxy at it. It
    ''' then sends a diagnostics report through the menu and checks the report twice: in the
    ''' dialog's text and in what the server wrote to its file.
    ''' </summary>
    <Fact>
    Public Sub J19_SendReportReachesTheReportServerWithAllFourFields()
        OnUiThread(Sub()
                       ' Binding port 0 makes the system pick a free port. The listener is stopped
                       ' at once so the server can bind the same port; nothing holds it in the
                       ' short gap between.
                       Dim Probe As New TcpListener(IPAddress.Loopback, 0)
                       Probe.Start()
                       Dim Port As Integer = CType(Probe.LocalEndpoint, IPEndPoint).Port
                       Probe.Stop()
                       Dim ReportsFile As String = Path.GetTempFileName()
                       ' A background thread lets the test process end even though the server's
                       ' Main keeps listening. Main takes the port as text and the file that
                       ' receives the reports.
                       Dim Server As New Thread(Sub() Global.ReportServer.ReportServer.Main({CStr(Port), ReportsFile})) With {.IsBackground = True}
                       Server.Start()
                       ' Connects repeatedly until the server accepts, with the 20 as the limit
                       ' passed to PumpUntil. This keeps the report from being sent before the
                       ' server listens. The probe connection carries no data.
                       PumpUntil(Function()
                                     Try
                                         Using Client As New TcpClient("127.0.0.1", Port)
                                         End Using
                                         Return True
                                     Catch
                                         Return False
                                     End Try
                                 End Function, 20)
                       ' The send has to pass through the proxy named here, so the request reaches
                       ' the local server and lands in ReportsFile.
                       Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port)

                       Dim Form As MainForm = StartMainForm()
                       Dim Report As ErrorDialog = Nothing
                       ' The first dialog is the ErrorDialog: it is filled in, sent and continued.
                       ' Any other dialog, such as the confirmation the send raises, is closed
                       ' with OK. The expected captions fix that order.
                       Dim Captions = WithDialogs(Sub() Form.SendDiagnosticsReportToolStripMenuItem.PerformClick(),
                                                  Sub(Dialog)
                                                      If TypeOf Dialog IsNot ErrorDialog Then
                                                          Dialog.DialogResult = DialogResult.OK
                                                          Return
                                                      End If
                                                      Report = CType(Dialog, ErrorDialog)
                                                      Report.NameTextBox.Text = "Grace Tester"
                                                      Report.EmailTextBox.Text = "grace@example.org"
                                                      ' The ampersand is in the notes so the assertion
                                                      ' below can show it arrives unchanged in the
                                                      ' server's file.
                                                      Report.NotesTextBox.Text = "Sent by a test & checked"
                                                      Report.ReportButton.PerformClick()
                                                      Report.ContinueButton.PerformClick()
                                                  End Sub)
                       Assert.Equal({"Diagnostics Report", "Report Sent"}, Captions)
                       ' Opened from the menu, the dialog keeps Exit hidden. J20 shows the
                       ' unexpected-error path, where Exit is visible.
                       Assert.False(Report.ExitButton.Visible)
                       Dim Received As String = File.ReadAllText(ReportsFile)
                       ' The server's file holds name, email and notes, each on its own LF-ended
                       ' line in that order, then the report body after "REPORT: ".
                       Assert.Contains("Name: Grace Tester" & vbLf & "Email: grace@example.org" & vbLf & "Notes: Sent by a test & checked" & vbLf & "REPORT: ", Received)
                       ' Each heading must appear in both the dialog and the received text, which
                       ' ties what was sent to what was shown.
                       For Each Section As String In {"Application Info:", "Files:", "Computer Info:"}
                           Assert.Contains(Section, Report.TextBox1.Text)
                           Assert.Contains(Section, Received)
                       Next
                       Form.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Runs the application's own startup and lets a timer throw once MainForm is visible. The
    ''' exception therefore goes through the program's unhandled-error path to an ErrorDialog, and
    ''' pressing Exit there must end the run.
    ''' </summary>
    <Fact>
    Public Sub J20_AnUnexpectedErrorReachesTheErrorDialogAndExitEndsTheProgram()
        OnUiThread(Sub()
                       Dim App = Global.LengthWise.My.MyProject.Application
                       ' Keeps this run from saving user settings when it exits, so later tests
                       ' see the same settings.
                       App.SaveMySettingsOnExit = False
                       ' A Windows Forms timer ticks on the UI thread inside App.Run's message
                       ' loop, so the throw happens within the running program.
                       Dim Fault As New System.Windows.Forms.Timer With {.Interval = 100}
                       AddHandler Fault.Tick, Sub()
                                                  If Application.OpenForms.OfType(Of MainForm).Any(Function(f) f.Visible) Then
                                                      ' Stopped before throwing so a later tick cannot
                                                      ' raise a second error and a second dialog.
                                                      Fault.Stop()
                                                      Throw New InvalidOperationException("Broken on purpose")
                                                  End If
                                              End Sub
                       Fault.Start()
                       Dim Shown As ErrorDialog = Nothing
                       ' App.Run blocks until the program ends. Exactly one dialog is expected,
                       ' and clicking its Exit button must let Run return.
                       Dim Captions = WithDialogs(Sub() App.Run(New String() {}),
                                                  Sub(Dialog)
                                                      Shown = CType(Dialog, ErrorDialog)
                                                      Assert.True(Shown.ExitButton.Visible)
                                                      Shown.ExitButton.PerformClick()
                                                  End Sub)
                       Assert.Equal({"Unexpected Error"}, Captions)
                       Assert.Contains("Broken on purpose", Shown.TextBox1.Text)
                       Assert.Contains("Computer Info:", Shown.TextBox1.Text)
                       ' No MainForm is left open, showing that Exit closed the program's main
                       ' window.
                       Assert.Empty(Application.OpenForms.OfType(Of MainForm))
                   End Sub, True)
    End Sub
End Class
