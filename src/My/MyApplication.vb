Option Strict On
Option Explicit On

Imports TRCPlus.mConstants

Namespace My

    Partial Friend Class MyApplication

#Region " Member variables "
        ' Resource strings
        Private ReadOnly _myResources As Reflection.Assembly = Reflection.Assembly.Load("TRCPlus")
        ''' <summary>
        ''' Both fields are set when MyApplication is constructed, so if the TRCPlus assembly cannot
        ''' be loaded, construction fails before any form opens.
        ''' </summary>
        Private _locStringResource As New System.Resources.ResourceManager("TRCPlus.TRCStrings", _myResources)
#End Region

#Region " Member event handlers "

        ' Regardless of whether "IsSingleInstance" is true or false,
        ' at startup we need to determine whether we have been started with command-line
        ' arguments
        ' Note: The Startup and StartupNextInstance events are processed in the current thread
        ' (ie the GUI thread).
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' NOTE: Currently my application does not support command line switches passed
            ' to it at startup time, it only handles startup params passed to it by
            ' subsequent instances.
        End Sub

        ' Detects whether the argument version is the one dating from 2020/04/20 (v1)
        ' or the new one introd. 2020/08/05 (v2)
        Private Function DetectCommandLineArgumentVersion( _
            ByVal argCount As Int32 _
            ) As Int32

            ' Counts below 7, including 0, also give 1, so the v1 path must cope with short or
            ' empty lists.
            Dim result As Int32 = 1 ' assume v1

            ' If there are 7 args, it is the v1,
            ' If there are more, then presume v2 (will throw errors later if invalid)
            ' If there are less then assume v1 (will throw errors later if invalid)
            If argCount = 7 Then
                result = 1
            ElseIf argCount > 7 Then
                result = 2
            End If

            Return result

        End Function

        ' Deals with minor differences between the two command line arguments
        ' strings when the form is already running when we want to launch TRCPlus with command line params
        Public Sub Me_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            ' Any count of 7 or less is handled as v1 and any larger count as v2. Only 6, 7, 8 and
            ' 9 arguments are then recognised, and every other count is ignored without a message.
            If DetectCommandLineArgumentVersion(e.CommandLine.Count) = 1 Then
                ProcessCommandLineArguments_V1(e)
            ElseIf DetectCommandLineArgumentVersion(e.CommandLine.Count) = 2 Then
                ProcessCommandLineArguments_V2(e)
            End If
        End Sub
#End Region

#Region "old arguments version (v1)"

        ' Switch processing to relevant function
        Private Sub ProcessCommandLineArguments_V1(ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs)

            ' An empty list returns here. Counts from 1 to 5 pass on, but the format check below
            ' yields Unknown for them.
            If e.CommandLine.Count <= 0 Then
                ' probably will never reach this far nested here.
                Return
            End If

            ' Unknown falls through to the empty Case Else, so an unrecognised count changes
            ' nothing in the running window.
            Select Case IsSi8000_or_Si9000String_V1(e)
                Case eSI_APPLICATION.Si9000
                    ProcessSi9000CommandLineArguments_v1(e)
                Case eSI_APPLICATION.Si8000
                    ProcessSi8000CommandLineArguments_v1(e)
                Case Else
                    ' do nothing.
            End Select
        End Sub

        ' Processes the argumenst for Si9000 app, setting app accordingly
        ' Window is assumed open by this stage
        Private Sub ProcessSi9000CommandLineArguments_v1(ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs)
            Dim bSplashScreenRequired As Boolean
            Dim iNumArgs As Int32 = e.CommandLine.Count

            Dim eUnitRequired As eUNITS = eUNITS.Thou_Mils
            Dim sW1 As String = ""
            Dim sW2 As String = ""
            Dim sT1 As String = ""
            Dim sLength As String = ""
            Dim sResistivity As String = ""
            ' v1 arguments are positional: 0 splash flag, 1 units, 2 W1, 3 W2, 4 T1, 5 length, 6
            ' resistivity. Changing the sender's order changes which field gets which value.
            For i As Int32 = 0 To (iNumArgs - 1)
                ' Parse the command line argument
                Dim sArg As String = e.CommandLine(i)

                ' The command args stored have already been tested for legality when the new instance was launched,
                ' so we don't need to test the validity of any arguments except to see if we should show the splash screen
                ' (which frmMain can do for us at Form_Load time).
                Select Case i
                    Case 0 ' Is the splash screen flag set?
                        ' The splash flag is matched case-sensitively. Any other text leaves the
                        ' flag at its Boolean default of False.
                        Select Case sArg
                            Case "NOSPLASH"
                                bSplashScreenRequired = False
                            Case "SPLASH"
                                bSplashScreenRequired = True
                        End Select
                    Case 1 ' units required
                        ' Units are matched in upper case, so "microns" works too. An unrecognised
                        ' unit keeps the Thou_Mils default.
                        Select Case sArg.ToUpper
                            Case "MILS"
                                eUnitRequired = eUNITS.Thou_Mils
                            Case "INCHES"
                                eUnitRequired = eUNITS.Inch
                            Case "MICRONS"
                                eUnitRequired = eUNITS.Micron
                            Case "MILLIMETRES"
                                eUnitRequired = eUNITS.Millimetre
                        End Select
                    Case 2 ' W1
                        sW1 = sArg
                    Case 3 ' W2
                        sW2 = sArg
                    Case 4 ' T1
                        sT1 = sArg
                    Case 5 ' Length
                        sLength = sArg
                    Case 6
                        ' Only the seven-argument Si9000 form reaches this index. The six-argument
                        ' Si8000 form has no resistivity.
                        sResistivity = sArg
                    Case Else
                        MsgBox("Unknown argument in data.")
                End Select
            Next i

            ' hardcode the remaining params for now
            Dim sStructureNumber As String = "0"
            ' v1 sends no impedance; -9999 marks it as not available, in the seventh position of
            ' the call below.
            Dim sZo_ZDiff As String = "-9999" ' Information not available until global Si8000/Si9000 communiocations class mods in V6
            ' now it is only available in TDR Feature Extraction (FD and BGA) windows, where information not available right now.
            Call frmMain.FinishProcessCommandLineArguments_AlreadyRunning( _
                bSplashScreenRequired _
                , sStructureNumber _
                , eUnitRequired, _
                sW1, sW2, sT1, _
                sZo_ZDiff, _
                sLength, _
                sResistivity _
                , eSI_APPLICATION.Si9000 _
                )

        End Sub


        ' Processes the argumenst for Si8000 app, setting app accordingly
        Private Sub ProcessSi8000CommandLineArguments_v1(ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs)
            Dim bSplashScreenRequired As Boolean
            Dim iNumArgs As Int32 = e.CommandLine.Count

            Dim eUnitRequired As eUNITS = eUNITS.Thou_Mils
            Dim sW1 As String = ""
            Dim sW2 As String = ""
            Dim sT1 As String = ""
            Dim sLength As String = ""
            For i As Int32 = 0 To (iNumArgs - 1)
                ' Parse the command line argument
                Dim sArg As String = e.CommandLine(i)

                ' The command args stored have already been tested for legality when the new instance was launched,
                ' so we don't need to test the validity of any arguments except to see if we should show the splash screen
                ' (which frmMain can do for us at Form_Load time).
                Select Case i
                    ' The splash flag is matched case-sensitively. Any other text leaves the flag
                    ' at its Boolean default of False.
                    Case 0 ' Is the splash screen flag set?
                        Select Case sArg
                            Case "NOSPLASH"
                                bSplashScreenRequired = False
                            Case "SPLASH"
                                bSplashScreenRequired = True
                        End Select
                    Case 1 ' units required
                        ' Units are matched in upper case. An unrecognised unit keeps the
                        ' Thou_Mils default.
                        Select Case sArg.ToUpper
                            Case "MILS"
                                eUnitRequired = eUNITS.Thou_Mils
                            Case "INCHES"
                                eUnitRequired = eUNITS.Inch
                            Case "MICRONS"
                                eUnitRequired = eUNITS.Micron
                            Case "MILLIMETRES"
                                eUnitRequired = eUNITS.Millimetre
                        End Select
                    Case 2 ' W1
                        sW1 = sArg
                    Case 3 ' W2
                        sW2 = sArg
                    Case 4 ' T1
                        sT1 = sArg
                    Case 5 ' Length
                        sLength = sArg
                    Case Else
                        MsgBox("Unknown argument in data.")
                End Select
            Next i

            ' hardcode the remaining params for now
            Dim sStructureNumber As String = "0"

            ' Get the resistivity
            Dim sResistivity As String = "-9999" ' Information not available until global Si8000/Si9000 communiocations class mods in V6
            ' The dialog is modal, so the GUI thread waits here until the user closes it. TopMost
            ' keeps it above other windows.
            Dim o_frmResistivity As New frmSi8000Resistivity
            With o_frmResistivity
                .StartPosition = FormStartPosition.CenterParent
                .TopMost = True
                .ShowDialog()
                ' The text box is read after ShowDialog returns. A form shown this way is hidden
                ' rather than disposed on closing, so its controls are still readable. The dialog
                ' result is not checked, so whatever text is there, empty included, is passed on.
                sResistivity = .txtResistivity.Text
                .Close()
                .Dispose()
            End With

            ' The seventh position gets the literal "-9999" and the entered resistivity goes in
            ' the ninth, where the Si9000 v1 call passes the resistivity argument.
            Call frmMain.FinishProcessCommandLineArguments_AlreadyRunning( _
                bSplashScreenRequired _
                , sStructureNumber _
                , eUnitRequired, _
                sW1, sW2, sT1, _
                "-9999", _
                sLength, _
                sResistivity _
                , eSI_APPLICATION.Si8000 _
                )
        End Sub

        ' Insptects the commandline args data structure and if has the format (oly) of either
        ' Si8000 or Si9000, return that enum representing the app we need to launch. enum is returned by value
        Private Function IsSi8000_or_Si9000String_V1(ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) As eSI_APPLICATION
            Dim eAppFound As eSI_APPLICATION = eSI_APPLICATION.Unknown

            Dim count As Int32 = e.CommandLine.Count
            ' v1 is identified by count alone: 7 arguments means Si9000, 6 means Si8000, and
            ' nothing else is recognised.
            If count = 7 Then
                eAppFound = eSI_APPLICATION.Si9000
            ElseIf count = 6 Then
                eAppFound = eSI_APPLICATION.Si8000
            End If

            Return eAppFound
        End Function
#End Region

#Region "new arguments version (v2)"

        Private Sub ProcessCommandLineArguments_V2(ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs)

            If e.CommandLine.Count <= 0 Then
                ' probably will never reach this far nested here.
                Return
            End If

            Select Case IsSi8000_or_Si9000String_V2(e)
                Case eSI_APPLICATION.Si9000
                    ProcessSi9000CommandLineArguments_v2(e)
                Case eSI_APPLICATION.Si8000
                    ProcessSi8000CommandLineArguments_V2(e)
                Case Else
                    ' do nothing.
            End Select
        End Sub

        ' Processes the argumenst for Si9000 app, setting app accordingly
        ' This is the v2 version using |PARAM_NAME=value| pairs
        ' Window is assumed open by this stage
        Private Sub ProcessSi9000CommandLineArguments_v2(ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs)
            Dim bSplashScreenRequired As Boolean = False
            Dim sStructureNumber As String = ""

            Dim eUnitRequired As eUNITS = eUNITS.Thou_Mils
            Dim sW1 As String = ""
            Dim sW2 As String = ""
            Dim sT1 As String = ""
            Dim sZo_ZDiff As String = ""
            Dim sLength As String = ""
            Dim sResistivity As String = ""

            Dim sSeparators As String = "="
            Dim sParts() As String
            ' v2 arguments are NAME=value pairs in any order. A name given twice keeps its last
            ' value, and names not sent keep their defaults.
            For Each arg As String In e.CommandLine
                ' Parse the command line argument
                sParts = Split(arg, sSeparators)

                ' The command args stored have already been tested for legality when the new instance was launched,
                ' so we don't need to test the validity of any arguments except to see if we should show the splash screen
                ' (which frmMain can do for us at Form_Load time).
                Select Case sParts(0)
                    ' Split cuts at every "=", so "W1=5=6" gives W1 the value 5. A recognised name
                    ' with no "=" has no sParts(1) and raises IndexOutOfRangeException when it is
                    ' read. Names are compared case-sensitively, so "w1=5" reaches Case Else.
                    Case "SPLASHSCREEN"
                        ' TRUE and FALSE are accepted in any case. Other values keep the False
                        ' default.
                        If sParts(1).ToUpper = "TRUE" Then
                            bSplashScreenRequired = True
                        ElseIf sParts(1).ToUpper = "FALSE" Then
                            bSplashScreenRequired = False
                        End If
                    Case "STRUCTURENUMBER"
                        sStructureNumber = sParts(1)
                    Case "CURRENTUNITS"
                        ' Unlike v1, units are compared without ToUpper, so only upper-case names
                        ' are recognised.
                        Select Case sParts(1) ' units required
                            Case "MILS" : eUnitRequired = eUNITS.Thou_Mils
                            Case "INCHES" : eUnitRequired = eUNITS.Inch
                            Case "MICRONS" : eUnitRequired = eUNITS.Micron
                            Case "MILLIMETRES" : eUnitRequired = eUNITS.Millimetre
                        End Select
                    Case "W1" ' W1
                        sW1 = sParts(1)
                    Case "W2" ' W2
                        sW2 = sParts(1)
                    Case "T1" ' T1
                        sT1 = sParts(1)
                    ' ZO and ZDIFF fill the same field. If both are given, the later one wins.
                    Case "ZO", "ZDIFF" ' ZO/ZEven
                        sZo_ZDiff = sParts(1)
                    Case "FD_LENGTHOFLINE"
                        sLength = sParts(1)
                    Case "FD_TRACERESISTIVITY" ' Resistivity
                        sResistivity = sParts(1)
                    Case Else
                        MsgBox("Unknown argument in data.")
                End Select
            Next

            ' v2 passes the structure number where v1 passes "0". The impedance, length of line
            ' and resistivity go in positions seven to nine.
            Call frmMain.FinishProcessCommandLineArguments_AlreadyRunning( _
                bSplashScreenRequired _
                , sStructureNumber _
                , eUnitRequired, _
                sW1, sW2, sT1, _
                sZo_ZDiff, _
                sLength, _
                sResistivity _
                , eSI_APPLICATION.Si9000 _
                )
        End Sub

        ' Processes the argumenst for Si8000 app, setting app accordingly
        Private Sub ProcessSi8000CommandLineArguments_V2(ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs)
            Dim bSplashScreenRequired As Boolean = False
            Dim sStructureNumber As String = ""

            Dim eUnitRequired As eUNITS = eUNITS.Thou_Mils
            Dim sW1 As String = ""
            Dim sW2 As String = ""
            Dim sT1 As String = ""
            Dim sZo_ZDiff As String = ""
            Dim sLength As String = ""

            Dim sSeparators As String = "="
            Dim sParts() As String
            For Each arg As String In e.CommandLine
                ' Parse the command line argument
                sParts = Split(arg, sSeparators)

                ' The command args stored have already been tested for legality when the new instance was launched,
                ' so we don't need to test the validity of any arguments except to see if we should show the splash screen
                ' (which frmMain can do for us at Form_Load time).
                Select Case sParts(0)
                    Case "SPLASHSCREEN"
                        ' TRUE and FALSE are accepted in any case. Other values keep the False
                        ' default.
                        If sParts(1).ToUpper = "TRUE" Then
                            bSplashScreenRequired = True
                        ElseIf sParts(1).ToUpper = "FALSE" Then
                            bSplashScreenRequired = False
                        End If
                    Case "STRUCTURENUMBER"
                        sStructureNumber = sParts(1)
                    Case "CURRENTUNITS"
                        ' Units are compared without ToUpper, so only upper-case names are
                        ' recognised.
                        Select Case sParts(1) ' units required
                            Case "MILS" : eUnitRequired = eUNITS.Thou_Mils
                            Case "INCHES" : eUnitRequired = eUNITS.Inch
                            Case "MICRONS" : eUnitRequired = eUNITS.Micron
                            Case "MILLIMETRES" : eUnitRequired = eUNITS.Millimetre
                        End Select
                    Case "W1" ' W1
                        sW1 = sParts(1)
                    Case "W2" ' W2
                        sW2 = sParts(1)
                    Case "T1" ' T1
                        sT1 = sParts(1)
                    ' ZO and ZDIFF fill the same field. If both are given, the later one wins.
                    Case "ZO", "ZDIFF" ' Zdiff
                        sZo_ZDiff = sParts(1)
                    Case "FD_LENGTHOFLINE"
                        sLength = sParts(1)
                    Case Else
                        MsgBox("Unknown argument in data.")
                End Select
            Next

            ' Get the resistivity
            Dim sResistivity As String
            ' Same modal dialog as in v1. The text is taken as typed, empty included, whatever
            ' button closed the dialog.
            Dim o_frmResistivity As New frmSi8000Resistivity
            With o_frmResistivity
                .StartPosition = FormStartPosition.CenterParent
                .TopMost = True
                .ShowDialog()
                sResistivity = .txtResistivity.Text
                .Close()
                .Dispose()
            End With

            ' The resistivity entered in the dialog goes in the ninth position, matching the
            ' Si9000 v2 call.
            Call frmMain.FinishProcessCommandLineArguments_AlreadyRunning( _
                bSplashScreenRequired _
                , sStructureNumber _
                , eUnitRequired, _
                sW1, sW2, sT1, _
                sZo_ZDiff, _
                sLength, _
                sResistivity _
                , eSI_APPLICATION.Si8000 _
                )
        End Sub

        ' Insptects the commandline args data structure and if has the format (oly) of either
        ' Si8000 or Si9000, return that enum representing the app we need to launch. enum is returned by value
        Private Function IsSi8000_or_Si9000String_V2(ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) As eSI_APPLICATION
            Dim eAppFound As eSI_APPLICATION = eSI_APPLICATION.Unknown
            ' The last argument is inspected directly, since the argument list may have been shortened
            ' (9 args for Si9000, 8 for Si8000).

            Dim count As Int32 = e.CommandLine.Count
            ' The identifying key must be in the last argument. 9 arguments ending in
            ' FD_TRACERESISTIVITY mean Si9000, and 8 ending in FD_LENGTHOFLINE mean Si8000. Any
            ' other shape gives Unknown. InStr matches anywhere in the argument, so the name
            ' appearing inside a value also counts.
            If count = 9 Then
                ' does it contain Resistivity line?
                If InStr(e.CommandLine(count - 1), "FD_TRACERESISTIVITY") > 0 Then
                    ' it also has resistivity field, this requires the the Si9000BGA feature extraction.
                    eAppFound = eSI_APPLICATION.Si9000
                End If
            ElseIf count = 8 Then
                ' Si8000 string ends with the length of line field.
                If InStr(e.CommandLine(count - 1), "FD_LENGTHOFLINE") > 0 Then
                    eAppFound = eSI_APPLICATION.Si8000
                End If
            End If

            Return eAppFound
        End Function
#End Region

    End Class

End Namespace
