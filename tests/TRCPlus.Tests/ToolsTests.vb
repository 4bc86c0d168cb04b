''' <summary>
''' Drives the Tools and Help menus and the About window, and checks what they compute, copy, show
''' and launch. Links and folders the program opens are checked through Opened. Opened points an
''' environment variable at a temporary log, to which the programs in stubs/ on the PATH append one
''' line per request. The calculator is used through UseCalculator, which posts the test's work to
''' the calculator once it is shown and then closes it. MainWindowTests.Run supplies the started
''' main window to each test.
''' </summary>
Public Class ToolsTests

    ''' <summary>
    ''' Runs the action and returns what the stand-ins in stubs/ (on the PATH) were asked to open,
    ''' once count lines are there or after 10 s.
    ''' </summary>
    Private Shared Function Opened(ByVal count As Integer, ByVal action As Action) As String
        ' A new empty temporary file for each call, so lines from earlier calls are not counted.
        Dim log As String = Path.GetTempFileName()
        ' Set on this process so the programs it launches inherit the log path.
        Environment.SetEnvironmentVariable("TRCPLUS_STUB_LOG", log)
        action()
        Dim until As DateTime = DateTime.Now.AddSeconds(10)
        ' Pumps between reads and stops once count lines are logged or 10 s have passed; the text
        ' is returned either way, so a short log shows up in the caller's assertion.
        Do While File.ReadAllLines(log).Length < count AndAlso DateTime.Now < until
            Pump(100)
        Loop
        Return File.ReadAllText(log)
    End Function

    ''' <summary>
    ''' Opens Tools > Calculate TCR and lets use work the calculator once it runs; OK answers its
    ''' message boxes. Returns the texts of the windows seen.
    ''' </summary>
    Private Shared Function UseCalculator(ByVal main As frmMain, ByVal use As Action(Of frmCoefficientCalculator)) As List(Of String)
        Return AnswerDialogs(Sub() main.MenuItem_CalculateTCR.PerformClick(),
                             Sub(f)
                                 Dim c As frmCoefficientCalculator = TryCast(f, frmCoefficientCalculator)
                                 If c IsNot Nothing Then
                                     ' The work is posted rather than run inside the callback, so
                                     ' it runs after the calculator is shown; closing it at the
                                     ' end lets the menu action finish.
                                     c.BeginInvoke(Sub()
                                                       use(c)
                                                       c.Close()
                                                   End Sub)
                                 ElseIf Not TypeOf f Is frmFadeMsgBox Then
                                     Press(f, "OK")
                                 End If
                             End Sub)
    End Function

    <Fact>
    Public Sub TCR_Calculator_Computes_Copies_And_Clears()
        MainWindowTests.Run(Sub(main)
                                Dim results As String = "", copied As String = "", cleared As String = "", falling As String = "", fade As Boolean
                                UseCalculator(main, Sub(c)
                                                        ' With P1 100 at T1 20 and P2 110 at T2 70, the
                                                        ' coefficient is (110 − 100) / (100 × (70 − 20)) =
                                                        ' 0.002, shown as 0.00200, 0.200 % and 2000.0 ppm.
                                                        c.txtT1.Text = "20" : c.txtP1.Text = "100" : c.txtT2.Text = "70" : c.txtP2.Text = "110"
                                                        c.btnCalculateTCR.PerformClick()
                                                        results = c.txtCoefficientResult.Text & " " & c.txtCoefficientResult_Percentage.Text & " " & c.txtCoefficientResult_PartsPerMillion.Text
                                                        ' Copy puts the raw 0.002 on the clipboard and shows
                                                        ' a fade message box with text.
                                                        c.btnCopyRawValue.PerformClick()
                                                        copied = Clipboard.GetText()
                                                        fade = Application.OpenForms.OfType(Of frmFadeMsgBox).Any(Function(x) x.lblMessage.Text <> "")
                                                        ' Lowering P2 to 90 gives (90 − 100) / 5000 =
                                                        ' −0.002.
                                                        c.txtP2.Text = "90"
                                                        c.btnCalculateTCR.PerformClick()
                                                        falling = c.txtCoefficientResult.Text
                                                        c.btnClear.PerformClick()
                                                        ' After Clear all four inputs read 0 and both
                                                        ' results are empty, giving '0000|'.
                                                        cleared = c.txtT1.Text & c.txtP1.Text & c.txtT2.Text & c.txtP2.Text & "|" & c.txtCoefficientResult.Text & c.txtCoefficientResult_PartsPerMillion.Text
                                                    End Sub)
                                Assert.Equal("0.00200 0.200 2000.0", results)
                                Assert.Equal("0.002", copied)
                                Assert.True(fade)
                                Assert.Equal("-0.00200", falling)
                                Assert.Equal("0000|", cleared)
                            End Sub)
    End Sub

    <Fact>
    Public Sub TCR_Calculator_Refuses_Letters_And_Lists_Invalid_Fields()
        MainWindowTests.Run(Sub(main)
                                Dim refused As New List(Of Boolean), red As Boolean
                                Dim seen As List(Of String) = UseCalculator(main, Sub(c)
                                                                                      ' On P1 a letter is refused while 'E' and '-' are
                                                                                      ' accepted, so P values may carry an exponent or a
                                                                                      ' sign; on T1, 'E' is refused.
                                                                                      For Each k As Char In "aE-"
                                                                                          Dim e As New KeyPressEventArgs(k)
                                                                                          Raise(c.txtP1, "OnKeyPress", e)
                                                                                          refused.Add(e.Handled)
                                                                                      Next
                                                                                      Dim t As New KeyPressEventArgs("E"c)
                                                                                      Raise(c.txtT1, "OnKeyPress", t)
                                                                                      refused.Add(t.Handled)
                                                                                      ' '1x' in P1 and an empty T2 are both invalid, while
                                                                                      ' T1 is left as it was.
                                                                                      c.txtP1.Text = "1x"
                                                                                      c.txtT2.Text = ""
                                                                                      c.btnCalculateTCR.PerformClick()
                                                                                      ' Invalid fields turn pale red (255, 150, 150), and
                                                                                      ' T1 must keep a different colour.
                                                                                      red = c.txtP1.BackColor = Color.FromArgb(255, 150, 150) AndAlso c.txtT1.BackColor <> c.txtP1.BackColor
                                                                                  End Sub)
                                Assert.Equal({True, False, False, True}, refused)
                                Assert.True(red)
                                Dim message As String = seen.Single(Function(s) s.Contains("not valid"))
                                ' Exactly one message mentions 'not valid'; it lists P1 and T2 as
                                ' '- name (' lines but not T1.
                                Assert.True(message.Contains("- P1 (") AndAlso message.Contains("- T2 (") AndAlso Not message.Contains("- T1 ("))
                            End Sub)
    End Sub

    <Fact>
    Public Sub About_Shows_Name_Version_Path_Copyright_And_Opens_Its_Links()
        MainWindowTests.Run(Sub(main)
                                Dim texts As String = "", log As String = ""
                                ' All reading and link clicking happens inside the callback while
                                ' the About window is open, before Close is pressed.
                                AnswerDialogs(Sub() main.MenuItem_About.PerformClick(),
                                              Sub(f)
                                                  texts = String.Join(" ", AllTexts(f))
                                                  log = Opened(4, Sub()
                                                                   For Each link As LinkLabel In AllControls(f).OfType(Of LinkLabel)
                                                                       ' Each link is clicked through its first Link entry;
                                                                       ' four clicks are awaited.
                                                                       Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
                                                                   Next
                                                               End Sub)
                                                  Press(f, "Close")
                                              End Sub)
                                Assert.Contains("Product Name: TRCPlus", texts)
                                Assert.Contains("Product Version: 2.03.2.0", texts)
                                ' Only the executable's file name is checked, not its full path.
                                Assert.Contains("Executable: " & Path.GetFileName(Application.ExecutablePath), texts)
                                Assert.Contains("Copyright © 2026", texts)
                                ' Each opened link adds one 'browser http' line, and splitting
                                ' gives one piece more than there are matches.
                                Assert.Equal(4, log.Split({"browser http"}, StringSplitOptions.None).Length - 1)
                                Assert.Contains("browser https://www.ibiblio.org/kuphaldt/electricCircuits/DC/DC_12.html#xtocid96865", log)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Help_Opens_Application_Note_And_Application_Data_Folder()
        MainWindowTests.Run(Sub(main)
                                ' The application note produces exactly one browser line.
                                Assert.Equal("browser http://www.vendor.example/support/cits/AP144.html" & vbLf, Opened(1, Sub() main.MenuItem_ApplicationNote.PerformClick()))
                                Dim seen As List(Of String) = Nothing
                                ' The data-path item shows a message with the path; Yes opens that
                                ' folder, which must be the settings file's folder.
                                Dim log As String = Opened(1, Sub() seen = AnswerDialogs(Sub() main.MenuItem_Debug_DisplayApplicationDataPath.PerformClick(), Sub(f) Press(f, "Yes")))
                                Assert.Contains("Application Data Path: ", seen.Single())
                                Assert.Equal("explorer " & Path.GetDirectoryName(SettingsFile) & vbLf, log)
                            End Sub)
    End Sub

End Class
