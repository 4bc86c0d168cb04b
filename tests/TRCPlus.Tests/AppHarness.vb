Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Threading
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>
''' Runs the program's own start on a GUI thread of its own: My.Application gets the arguments a
''' calling application would pass, and the main window is the one My.Forms creates, as
''' MyApplication.OnCreateMainForm does.
''' </summary>
Friend Module AppHarness

    Friend Sub RunOnGuiThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim gui As New Thread(Sub()
                                  Try
                                      body()
                                  Catch ex As Exception
                                      failure = ex
                                  Finally
                                      For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          f.Dispose()
                                      Next
                                  End Try
                              End Sub)
        gui.SetApartmentState(ApartmentState.STA)
        gui.Start()
        If Not gui.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("GUI thread did not finish")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Friend Sub SetCommandLine(ByVal args() As String)
        GetType(ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .SetValue(Global.TRCPlus.My.MyProject.Application, New ReadOnlyCollection(Of String)(args))
    End Sub

    ''' <summary>Starts the main window with these arguments and lets it show and calculate.</summary>
    Friend Function StartMainWindow(ParamArray args() As String) As frmMain
        SetCommandLine(args)
        Dim main As frmMain = Global.TRCPlus.My.MyProject.Forms.frmMain
        main.Show()
        Pump()
        Return main
    End Function

    Friend Sub Pump(Optional ByVal milliseconds As Integer = 200)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub

    ''' <summary>
    ''' Answers the dialogs that open while the action runs (message boxes included): each new form
    ''' is handed to answer, which fills it in and presses its button. Returns the texts seen.
    ''' </summary>
    Friend Function AnswerDialogs(ByVal action As Action, ByVal answer As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String)
        Dim known As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim poll As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                      If f.Visible AndAlso Not TypeOf f Is frmMain AndAlso known.Add(f) Then
                                          seen.Add(String.Join(" ", AllTexts(f)))
                                          answer(f)
                                      End If
                                  Next
                              End Sub
        poll.Start()
        Try
            action()
            Pump()
        Finally
            poll.Stop()
        End Try
        Return seen
    End Function

    ''' <summary>A control's texts; Mono's message box keeps its message in a field.</summary>
    Friend Function AllTexts(ByVal c As Control) As IEnumerable(Of String)
        Dim message As FieldInfo = c.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim own As String = If(message Is Nothing, c.Text, c.Text & " " & CStr(message.GetValue(c)))
        Return {own}.Concat(c.Controls.Cast(Of Control).SelectMany(Function(x) AllTexts(x)))
    End Function

    ''' <summary>Presses the button whose caption is given (a message box's Yes, No or OK).</summary>
    Friend Sub Press(ByVal f As Form, ByVal caption As String)
        Dim b As Button = AllControls(f).OfType(Of Button).First(Function(x) x.Text.Replace("&", "") = caption)
        b.PerformClick()
    End Sub

    Friend Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>Raises a control's protected event method, such as OnClick, as a user's action would.</summary>
    Friend Sub Raise(ByVal c As Control, ByVal method As String, ByVal args As EventArgs)
        c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(c, {args})
    End Sub

    ''' <summary>
    ''' Runs body with the settings folder (Mono's ApplicationData, read from XDG_CONFIG_HOME) moved to
    ''' a new empty folder, which body receives; the previous folder is restored afterwards.
    ''' </summary>
    Friend Sub WithNewSettingsFolder(ByVal body As Action(Of String))
        Dim before As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", folder)
        Try
            body(folder)
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", before)
        End Try
    End Sub

    Friend ReadOnly Property SettingsFile As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "/Contoso/TRCPlus/trcplussconfig.cfg"
        End Get
    End Property

End Module
