Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Class Level Forms "

    Private _frmPUChart As New frmPopupChart
    Private _TRCPlusEngine As New CTRCPlus_Engine
    Private _blnDisplaySplash As Boolean = True
    Private _blnCancelStartUp As Boolean = False
    Private _structuresList As New CStructuresMain

    ''' <summary>
    ''' Light green marks fields the user edits, and the results colour below marks calculated
    ''' fields.
    ''' </summary>
    Private _clrUserInputFieldBGColor As Color = Color.FromArgb(230, 252, 230)
    Private _clrResultsFieldBGColor As Color = Color.FromArgb(240, 255, 255) 'Pale cyan

    Private _polyW2(3) As Point
    Private _polyW1(3) As Point
    Private _polyT1(3) As Point
    Private _polyLL(3) As Point

    Private _intSelectedMaterialIndex As Integer = 0

    Private _blnDeleteSettingsFileOnAppExit As Boolean = False

    Private _dblCurrentResistanceResult_SingleTrace As Double = 0.0

    Private ReadOnly _myResources As System.Reflection.Assembly = System.Reflection.Assembly.Load("TRCPlus")
    ''' <summary>
    ''' Strings are looked up under the base name TRCPlus.TRCStrings in the assembly loaded by name
    ''' above.
    ''' </summary>
    Private _locStringResource As System.Resources.ResourceManager = New System.Resources.ResourceManager("TRCPlus.TRCStrings", _myResources)

    Private _blnFormLoaded As Boolean = False

    Private _sngYScalingMultiplier As Single = 1.0F

#End Region

#Region " Controls "

#End Region

#Region " Form Initialization and Accessory procedures "

    Public Sub New()

        Me.InitializeComponent()

        _blnDeleteSettingsFileOnAppExit = False

        Me.txtOperatingTempVal.BackColor = _clrUserInputFieldBGColor
        Me.txtW1.BackColor = _clrUserInputFieldBGColor
        Me.txtW2.BackColor = _clrUserInputFieldBGColor
        Me.txtT1.BackColor = _clrUserInputFieldBGColor
        Me.txtLength.BackColor = _clrUserInputFieldBGColor
        Me.txtCurrent.BackColor = _clrUserInputFieldBGColor

        Me.txtCalculatedImpedance.BackColor = _clrResultsFieldBGColor
        Me.txtResistanceResult_SingleTrack.BackColor = _clrResultsFieldBGColor
        Me.txtVoltageDrop.BackColor = _clrResultsFieldBGColor

        ' Single-ended regions by default; a differential start replaces them with its image below.
        Call CreateClickableLabelRegions_SingleEnded()

        'Is this application being called from Si8000 or Si9000?
        If My.Application.CommandLineArgs.Count = 0 Then
            ' With no arguments the startup is cancelled, and frmMain_Load then closes the form,
            ' so the program only stays open when launched with command-line arguments.
            _blnCancelStartUp = True
        Else
            _blnCancelStartUp = False
        End If

        'If called from Si8000 or Si9000, we need to use the command line arguments in place of any settings in
        'the file. Do not look at the file...
        If _blnCancelStartUp = False Then

            ' The current field is filled from the engine before the materials list and arguments
            ' are processed.
            txtCurrent.Text = CStr(_TRCPlusEngine.Current)

            Call PopulateMaterialsComboBox(mConstants.eDT_TYPE.eDT_Weight)

            'We need to set the accuracy of results menu items now so that the calculation routine uses the desired level of accuracy
            Call SetResistanceAccuracyMenuItem()
            ' These menu settings must be applied before the argument processing below. That
            ' processing ends in CalculateResistance, and its loops branch on ParameterEntry.
            Call SetParameterEntryMenuItem()

            'Separate processing for command line arguments V1 and V2
            If Me.DetectCommandLineArgumentVersion = 1 Then

                'In V1, this occurs when one of many TRC materials can be loaded into the program, different procedure...Processes command line arguments from Si application
                Call ProcessCommandLineArguments_Startup_V1()
            ElseIf Me.DetectCommandLineArgumentVersion = 2 Then

                'Now in version 2, only a single material will be loadable...
                Call ProcessCommandLineArguments_Startup_V2()
            End If

            ' The splash decision comes after argument parsing, because an argument can turn it
            ' off.
            If _blnDisplaySplash = True Then
                Call DisplaySplashScreen()
            End If
        End If

        ' Setting these check states may raise their CheckedChanged handlers during construction.
        chkShowGrid.Checked = True
        chkTracking.Checked = False

        Call Graph_SetBorderLeft()
        Call Graph_SetBorderBottom()
    End Sub

    Private Sub CreateClickableLabelRegions_SingleEnded()

        'Defines clickable area of each parameter on the display (W1, W2, etc...)
        'Rather than using the Location and Height/Width properties of a label - it is necessary to create a label+textbox
        'in one image so that the product images can be stored nicely in SQL tables and displayed in the software package
        '- I do not want to create a custom control just for this software so I will not over-engineer the solution by
        'using individual picture-boxes, labels and textboxes

        'Create the 4-sided polygon that defines the desired clickable area around each variable on the image for W2
        Dim gp_W2 As Drawing2D.GraphicsPath
        gp_W2 = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)

        ' The points are fixed to the layout of the single-ended image and are listed around the
        ' quadrilateral. Editing that image means editing these. For example, the W2 edges at
        ' x=380 and x=445 are each 47 high, and the right edge sits 22 higher, so the area slants
        ' with the drawing.
        _polyW2(0) = New Point(380, 141)
        _polyW2(1) = New Point(380, 94)
        _polyW2(2) = New Point(445, 72)
        _polyW2(3) = New Point(445, 119)

        gp_W2.AddPolygon(_polyW2)
        _region_W2 = New Region(gp_W2)

        'Create the 4-sided polygon that defines the desired clickable area around each variable on the image for W1
        Dim gp_W1 As Drawing2D.GraphicsPath
        gp_W1 = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)

        _polyW1(0) = New Point(363, 241)
        _polyW1(1) = New Point(363, 202)
        _polyW1(2) = New Point(455, 169)
        _polyW1(3) = New Point(455, 209)

        gp_W1.AddPolygon(_polyW1)
        _region_W1 = New Region(gp_W1)

        'Create the 4-sided polygon that defines the desired clickable area around each variable on the image for T1
        Dim gp_T1 As Drawing2D.GraphicsPath
        gp_T1 = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)

        _polyT1(0) = New Point(456, 169)
        _polyT1(1) = New Point(456, 112)
        _polyT1(2) = New Point(500, 97)
        _polyT1(3) = New Point(500, 154)

        gp_T1.AddPolygon(_polyT1)
        _region_T1 = New Region(gp_T1)

        'Create the 4-sided polygon that defines the desired clickable area around each variable on the image for Length (LL)
        Dim gp_LL As Drawing2D.GraphicsPath
        gp_LL = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)

        _polyLL(0) = New Point(210, 164)
        _polyLL(1) = New Point(210, 132)
        _polyLL(2) = New Point(264, 160)
        _polyLL(3) = New Point(264, 192)

        gp_LL.AddPolygon(_polyLL)
        _region_LL = New Region(gp_LL)
    End Sub

    Private Sub CreateClickableLabelRegions_Differential()

        'Defines clickable area of each parameter on the display (W1, W2, etc...)
        'Rather than using the Location and Height/Width properties of a label - it is necessary to create a label+textbox
        'in one image so that the product images can be stored nicely in SQL tables and displayed in the software package
        '- I do not want to create a custom control just for this software so I will not over-engineer the solution by
        'using individual picture-boxes, labels and textboxes

        'Create the 4-sided polygon that defines the desired clickable area around each variable on the image for W2
        Dim gp_W2 As Drawing2D.GraphicsPath
        gp_W2 = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)

        ' Both region builders overwrite the same polygon arrays and Region fields. Whichever one
        ' ran last decides which layout is hit-tested.
        _polyW2(0) = New Point(296, 168)
        _polyW2(1) = New Point(296, 122)
        _polyW2(2) = New Point(362, 98)
        _polyW2(3) = New Point(362, 146)

        gp_W2.AddPolygon(_polyW2)
        _region_W2 = New Region(gp_W2)

        'Create the 4-sided polygon that defines the desired clickable area around each variable on the image for W1
        Dim gp_W1 As Drawing2D.GraphicsPath
        gp_W1 = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)

        _polyW1(0) = New Point(281, 271)
        _polyW1(1) = New Point(281, 232)
        _polyW1(2) = New Point(373, 199)
        _polyW1(3) = New Point(373, 239)

        gp_W1.AddPolygon(_polyW1)
        _region_W1 = New Region(gp_W1)

        'Create the 4-sided polygon that defines the desired clickable area around each variable on the image for T1
        Dim gp_T1 As Drawing2D.GraphicsPath
        gp_T1 = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)

        _polyT1(0) = New Point(376, 199)
        _polyT1(1) = New Point(376, 140)
        _polyT1(2) = New Point(420, 125)
        _polyT1(3) = New Point(420, 183)

        gp_T1.AddPolygon(_polyT1)
        _region_T1 = New Region(gp_T1)

        'Create the 4-sided polygon that defines the desired clickable area around each variable on the image for Length (LL)
        Dim gp_LL As Drawing2D.GraphicsPath
        gp_LL = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)

        _polyLL(0) = New Point(122, 191)
        _polyLL(1) = New Point(122, 160)
        _polyLL(2) = New Point(184, 191)
        _polyLL(3) = New Point(184, 224)

        gp_LL.AddPolygon(_polyLL)
        _region_LL = New Region(gp_LL)
    End Sub

    Private Shared Sub DisplaySplashScreen()
        Dim splashForm As New frmSplashScreen
        splashForm.StartPosition = FormStartPosition.CenterScreen
        splashForm.ShowInTaskbar = False
        ' ShowDialog blocks the constructor until the splash form is closed. The short sleep then
        ' delays the main form a little further.
        splashForm.ShowDialog()
        splashForm.Dispose()
        System.Threading.Thread.Sleep(250)
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If _blnCancelStartUp = True Then
            ' Closing inside Load ends startup before the form is ever shown, so frmMain_Shown and
            ' its calculation do not run.
            Me.Close()

            Return
        End If
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' Mono still raises Shown after the Close in frmMain_Load; a cancelled start calculates nothing.
        If _blnCancelStartUp = True Then Return
        ' The flag is set before the first calculation so that any code checking it treats the
        ' form as loaded from this point on.
        _blnFormLoaded = True
        Call CalculateResistance()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'If using Si9000 or Si8000, save settings in a file for Windows XP to Windows 7 or (in folder - Roaming) for Windows Vista and later
        If _TRCPlusEngine.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _strTRCPlusAppDataFolder) = False Then
            ' The folder is created first so that SaveTRCData is given a path whose directory
            ' exists.
            _TRCPlusEngine.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _strTRCPlusAppDataFolder)
        End If

        ' Settings are written on every close, into the user's application data folder.
        _TRCPlusEngine.SaveTRCData(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & _strTRCPlusAppDataFolder & _strDEFAULTPCONFIGFILE)

    End Sub

    Private Function DetectCommandLineArgumentVersion() As Integer

        Dim intVersion As Integer = 1

        'Just checks to see how many arguments are passed - if it is seven, then it is the older version (version 1).
        'Version 2 is detected if the number of arguments is MORE than 7.
        'Arguments are handled differently in versions 1 and 2. Version 1 handles possibly loading one of many
        'TRC materials - each of these has a number. Version 2 handles a single material from either Si8000 or Si9000

        If My.Application.CommandLineArgs.Count = 7 Then
            intVersion = 1
        ElseIf My.Application.CommandLineArgs.Count > 7 Then
            intVersion = 2
        End If

        Return intVersion
    End Function

    Private Sub ProcessCommandLineArguments_Startup_V1()

        If My.Application.CommandLineArgs.Count > 0 Then

            ' A result that matches neither case leaves the engine's values as loaded, but they
            ' are still recalculated below.
            Select Case Me.IsSi8000_or_Si9000String_V1()

                Case mConstants.eSI_APPLICATION.Si9000
                    Call ProcessSi9000CommandLineArguments_V1()

                Case mConstants.eSI_APPLICATION.Si8000
                    Call ProcessSi8000CommandLineArguments_V1()

            End Select

        Else

            ' Without arguments, only the unit selector is synced to the engine's stored units.
            Call SetUnitsRadioButtons(_TRCPlusEngine.Units)

        End If

        Call CalculateResistance()

    End Sub

    Private Sub ProcessSi9000CommandLineArguments_V1()

        Dim intArgNumber As Integer = My.Application.CommandLineArgs.Count
        Dim NewUnits As mConstants.eUNITS = mConstants.eUNITS.Thou_Mils

        Dim strW1 As String = ""
        Dim strW2 As String = ""
        Dim strT1 As String = ""
        Dim strL As String = ""
        Dim strRho As String = ""

        ' Arguments are positional. 0 is the splash flag, 1 is units, and 2 to 6 are W1, W2, T1,
        ' length and resistivity. For example, "NOSPLASH MILS 5 4.5 1.4 1000 r" is 7 arguments.
        For i As Integer = 0 To intArgNumber - 1

            'After the first argument (splash flag) - arguments 1-6 define current units, W1, W2, T1, length and resistivity
            If i = 0 Then

                'This determines whether the splash screen is shown at startup - it is a pain to see so many times... =:) This can be
                'used during debug. It is effectively a flag to the application which(if present) will cause the
                'Splash screen not to be displayed.
                Select Case My.Application.CommandLineArgs(i)
                    Case Is = "NOSPLASH"
                        _blnDisplaySplash = False

                    Case Is = "SPLASH"
                        _blnDisplaySplash = True
                End Select

            ElseIf i = 1 Then

                ' An unrecognised units word leaves NewUnits at Thou_Mils.
                Select Case My.Application.CommandLineArgs(i).ToUpper
                    Case Is = "MILS"
                        NewUnits = mConstants.eUNITS.Thou_Mils

                    Case Is = "INCHES"
                        NewUnits = mConstants.eUNITS.Inch

                    Case Is = "MICRONS"
                        NewUnits = mConstants.eUNITS.Micron

                    Case Is = "MILLIMETRES"
                        NewUnits = mConstants.eUNITS.Millimetre
                End Select

            ElseIf i = 2 Then
                strW1 = My.Application.CommandLineArgs(i)

            ElseIf i = 3 Then
                strW2 = My.Application.CommandLineArgs(i)

            ElseIf i = 4 Then
                strT1 = My.Application.CommandLineArgs(i)

            ElseIf i = 5 Then
                strL = My.Application.CommandLineArgs(i)

            ElseIf i = 6 Then
                strRho = My.Application.CommandLineArgs(i)

            Else
                MsgBox("Unknown argument in data.")
            End If

        Next

        'Set the current loaded material's ID and name
        Dim objStructure As CStructure = _structuresList.GetStructureObjByNumber(0)

        _TRCPlusEngine.MaterialCollection(0).StructureNumber = objStructure.Structure_Number
        _TRCPlusEngine.MaterialCollection(0).StructureName = objStructure.Structure_Name
        _TRCPlusEngine.MaterialCollection(0).StructureType = objStructure.Structure_MainType
        _TRCPlusEngine.MaterialCollection(0).FromSiApplication = mConstants.eSI_APPLICATION.Si9000
        'Convert the units that the calculation engine uses to units from the calling application
        Dim origUnits As mConstants.eUNITS = _TRCPlusEngine.Units
        'Future plans may include this ability, only for metric units, to convert to Imperial units...
        _TRCPlusEngine.Units = NewUnits
        ' origUnits is read before Units is reassigned, so ConvertUnits gets the old and new units
        ' in that order. The dimensions from the arguments are written only after this call, so
        ' the conversion never touches them and they are stored as the caller sent them.
        _TRCPlusEngine.ConvertUnits(origUnits, _TRCPlusEngine.Units)
        ' CDbl parses with the current culture's number format, as do the other CDbl calls on
        ' argument strings.
        _TRCPlusEngine.MaterialCollection(0).Resistivity = CDbl(strRho)


        For i As Integer = 0 To _TRCPlusEngine.MaterialCollection.Count - 1
            If _TRCPlusEngine.ParameterEntry = mConstants.ePARAM_ENTRY.GLOBAL_ALL_MATERIALS Then
                _TRCPlusEngine.MaterialCollection(i).W1 = CDbl(strW1)
                _TRCPlusEngine.MaterialCollection(i).W2 = CDbl(strW2)
                _TRCPlusEngine.MaterialCollection(i).T1 = CDbl(strT1)
                _TRCPlusEngine.MaterialCollection(i).Length = CDbl(strL)

            ElseIf _TRCPlusEngine.ParameterEntry = mConstants.ePARAM_ENTRY.INDIVIDUAL_CURRENT_MATERIAL Then
                'The selected material index is zero in this case...
                If ComboBox_Materials_Resistivity.Items(0).ToString = _TRCPlusEngine.MaterialCollection(i).MaterialName Then
                    _TRCPlusEngine.MaterialCollection(i).W1 = CDbl(strW1)
                    _TRCPlusEngine.MaterialCollection(i).W2 = CDbl(strW2)
                    _TRCPlusEngine.MaterialCollection(i).T1 = CDbl(strT1)
                    _TRCPlusEngine.MaterialCollection(i).Length = CDbl(strL)
                    Exit For
                End If
            End If
        Next

        PopulateMaterialsComboBox(0)

        Call SetUnitsRadioButtons(NewUnits)

    End Sub

    Private Sub ProcessSi8000CommandLineArguments_V1()

        Dim NewUnits As mConstants.eUNITS = mConstants.eUNITS.Thou_Mils

        Dim strW1 As String = ""
        Dim strW2 As String = ""
        Dim strT1 As String = ""
        Dim strL As String = ""

        ' The layout is the same as the other version 1 parser, but argument 6 is ignored. The
        ' materials keep whatever resistivity they already hold.
        For i As Integer = 0 To My.Application.CommandLineArgs.Count - 1

            'After the first argument (splash flag) - arguments 1-5 define current units, W1, W2, T1 and length
            If i = 0 Then

                'This determines whether the splash screen is shown at startup - it is a pain to see so many times... =:) This can be
                'used during debug. It is effectively a flag to the application which(if present) will cause the
                'Splash screen not to be displayed.
                Select Case My.Application.CommandLineArgs(i)
                    Case Is = "NOSPLASH"
                        _blnDisplaySplash = False

                    Case Is = "SPLASH"
                        _blnDisplaySplash = True
                End Select

            ElseIf i = 1 Then

                Select Case My.Application.CommandLineArgs(i).ToUpper
                    Case Is = "MILS"
                        NewUnits = mConstants.eUNITS.Thou_Mils

                    Case Is = "INCHES"
                        NewUnits = mConstants.eUNITS.Inch

                    Case Is = "MICRONS"
                        NewUnits = mConstants.eUNITS.Micron

                    Case Is = "MILLIMETRES"
                        NewUnits = mConstants.eUNITS.Millimetre
                End Select

            ElseIf i = 2 Then
                strW1 = My.Application.CommandLineArgs(i)

            ElseIf i = 3 Then
                strW2 = My.Application.CommandLineArgs(i)

            ElseIf i = 4 Then
                strT1 = My.Application.CommandLineArgs(i)

            ElseIf i = 5 Then
                strL = My.Application.CommandLineArgs(i)

            ElseIf i = 6 Then
                'Argument 6 is not used for Si8000

            Else
                MsgBox("Unknown argument in data.")
            End If

        Next

        'Set the current loaded material's ID and name
        Dim objStructure As CStructure = _structuresList.GetStructureObjByNumber(0)

        _TRCPlusEngine.MaterialCollection(0).StructureNumber = objStructure.Structure_Number
        _TRCPlusEngine.MaterialCollection(0).StructureName = objStructure.Structure_Name
        _TRCPlusEngine.MaterialCollection(0).StructureType = objStructure.Structure_MainType
        _TRCPlusEngine.MaterialCollection(0).FromSiApplication = mConstants.eSI_APPLICATION.Si8000
        'Convert the units that the calculation engine uses to units from the calling application
        Dim origUnits As mConstants.eUNITS = _TRCPlusEngine.Units
        'Future plans may include this ability, only for metric units, to convert to Imperial units...
        _TRCPlusEngine.Units = NewUnits
        _TRCPlusEngine.ConvertUnits(origUnits, _TRCPlusEngine.Units)


        For i As Integer = 0 To _TRCPlusEngine.MaterialCollection.Count - 1
            If _TRCPlusEngine.ParameterEntry = mConstants.ePARAM_ENTRY.GLOBAL_ALL_MATERIALS Then
                _TRCPlusEngine.MaterialCollection(i).W1 = CDbl(strW1)
                _TRCPlusEngine.MaterialCollection(i).W2 = CDbl(strW2)
                _TRCPlusEngine.MaterialCollection(i).T1 = CDbl(strT1)
                _TRCPlusEngine.MaterialCollection(i).Length = CDbl(strL)

            ElseIf _TRCPlusEngine.ParameterEntry = mConstants.ePARAM_ENTRY.INDIVIDUAL_CURRENT_MATERIAL Then
                'The selected material index is zero in this case...
                If ComboBox_Materials_Resistivity.Items(0).ToString = _TRCPlusEngine.MaterialCollection(i).MaterialName Then
                    _TRCPlusEngine.MaterialCollection(i).W1 = CDbl(strW1)
                    _TRCPlusEngine.MaterialCollection(i).W2 = CDbl(strW2)
                    _TRCPlusEngine.MaterialCollection(i).T1 = CDbl(strT1)
                    _TRCPlusEngine.MaterialCollection(i).Length = CDbl(strL)
                    Exit For
                End If
            End If
        Next

        PopulateMaterialsComboBox(0)

        Call SetUnitsRadioButtons(NewUnits)

    End Sub

    Public Sub ProcessCommandLineArguments_Startup_V2()

        'Is this calculation being called from a seperate application?  If so, parse the command line argument. 
        '   It will contain all of the information needed to load the image, set units (if they are not different
        '   between applications), and populate the material parameters. The command line is prepared by the external
        '   software in a specific fashion.

        If My.Application.CommandLineArgs.Count > 0 Then

            ' A result that matches neither case loads no structure or image from the arguments.
            ' The image and parameter display below still runs.
            Select Case Me.IsSi8000_or_Si9000String_V2()

                Case mConstants.eSI_APPLICATION.Si9000
                    Call ProcessSi9000CommandLineArguments_V2()

                Case mConstants.eSI_APPLICATION.Si8000
                    Call ProcessSi8000CommandLineArguments_V2()

            End Select
        Else
            Call SetUnitsRadioButtons(_TRCPlusEngine.Units)
        End If

        'This is here since the image needs to be updated before the next service (drawing of traces on the image) - 
        'and loading of the key settings needs to come first in order to know which variable to highlight...
        Call DisplayMaterialImage_And_Parameters()

        ' The calculation runs again when the form is shown, so the results are refreshed once the
        ' display exists.
        Call CalculateResistance()
    End Sub

    Private Sub ProcessSi9000CommandLineArguments_V2()

        Dim strStructureNumber As String = ""
        Dim newUnits As mConstants.eUNITS = mConstants.eUNITS.Thou_Mils
        Dim strW1 As String = ""
        Dim strW2 As String = ""
        Dim strT1 As String = ""
        Dim strZo As String = ""
        Dim strLengthOfLine_L As String = ""
        Dim strTraceResistivity_Rho As String = ""

        For Each argument As String In My.Application.CommandLineArgs

            ' Only argSplit(1) is read, so any text after a second "=" is dropped. For example,
            ' "W1=5=6" stores "5".
            Dim argSplit() As String = Split(argument, "=")

            'This selects whether or not to launch the welcome screen
            Select Case argSplit(0)
                Case Is = "SPLASHSCREEN"
                    If argSplit(1).ToUpper = "TRUE" Then
                        _blnDisplaySplash = True
                    ElseIf argSplit(1).ToUpper = "FALSE" Then
                        _blnDisplaySplash = False
                    End If

                Case Is = "STRUCTURENUMBER"
                    strStructureNumber = argSplit(1)

                Case Is = "CURRENTUNITS"
                    Select Case argSplit(1)
                        Case Is = "MILS"
                            newUnits = mConstants.eUNITS.Thou_Mils

                        Case Is = "INCHES"
                            newUnits = mConstants.eUNITS.Inch

                        Case Is = "MICRONS"
                            newUnits = mConstants.eUNITS.Micron

                        Case Is = "MILLIMETRES"
                            newUnits = mConstants.eUNITS.Millimetre
                    End Select

                Case Is = "W1"
                    strW1 = argSplit(1)

                Case Is = "W2"
                    strW2 = argSplit(1)

                Case Is = "T1"
                    strT1 = argSplit(1)

                ' ZO and ZDIFF fill the same field. When a key repeats, the last occurrence wins.
                Case Is = "ZO", "ZDIFF"
                    strZo = argSplit(1)

                Case Is = "FD_LENGTHOFLINE"
                    strLengthOfLine_L = argSplit(1)

                Case Is = "FD_TRACERESISTIVITY"
                    strTraceResistivity_Rho = argSplit(1)

                Case Else
                    ' An unrecognised key shows a message for each such argument, and parsing
                    ' continues with the next one.
                    MsgBox("Unknown argument in data.")

            End Select
        Next

        'Set the current loaded material's ID, name, and picture
        Dim intStructureNumber As Integer = CInt(strStructureNumber)
        ' The structure number comes from STRUCTURENUMBER and is converted with CInt before
        ' lookup.
        Dim objStructure As CStructure = _structuresList.GetStructureObjByNumber(intStructureNumber)

        _TRCPlusEngine.MaterialCollection(0).StructureNumber = objStructure.Structure_Number
        _TRCPlusEngine.MaterialCollection(0).StructureName = objStructure.Structure_Name
        _TRCPlusEngine.MaterialCollection(0).StructureType = objStructure.Structure_MainType
        _TRCPlusEngine.MaterialCollection(0).FromSiApplication = mConstants.eSI_APPLICATION.Si9000

        ' Differential structures use the differential image and its clickable regions, and every
        ' other main type uses the single-ended pair. The image and its regions must be switched
        ' together, or clicks will land on the wrong parameter.
        If objStructure.Structure_MainType = mConstants.eSTRUCTURE_MAINTYPE.Differential Then
            Dim filename As String = _strSI_MATERIAL_DIFF_IMAGE_NAME
            Dim newImage As Bitmap = _TRCPlusEngine.MaterialImages.GetImage_From_ImageName(filename, False)
            _TRCPlusEngine.MaterialCollection(0).MaterialImage = newImage
            _TRCPlusEngine.MaterialCollection(0).MaterialImageFileName = filename
            Me.CreateClickableLabelRegions_Differential()
        Else
            Dim filename As String = _strSI_MATERIAL_IMAGE_NAME
            Dim newImage As Bitmap = _TRCPlusEngine.MaterialImages.GetImage_From_ImageName(filename, False)
            _TRCPlusEngine.MaterialCollection(0).MaterialImage = newImage
            _TRCPlusEngine.MaterialCollection(0).MaterialImageFileName = filename
            Me.CreateClickableLabelRegions_SingleEnded()
        End If

        'Convert the units that the calculation engine uses to units from the calling application
        Dim origUnits As mConstants.eUNITS = _TRCPlusEngine.Units
        'Future plans may include this ability, only for metric units, to convert to Imperial units...
        _TRCPlusEngine.Units = newUnits
        _TRCPlusEngine.ConvertUnits(origUnits, _TRCPlusEngine.Units)

        'Set the resistivity for the selected material  
        _TRCPlusEngine.MaterialCollection(0).Resistivity = CDbl(strTraceResistivity_Rho)
        _TRCPlusEngine.MaterialCollection(0).CalculatedImpedance_ZoZDiff = CDbl(strZo)

        'Puts the current Data from the File (now passed in by the external application) into the Traces
        For i As Integer = 0 To _TRCPlusEngine.MaterialCollection.Count - 1
            ' With GLOBAL_ALL_MATERIALS every material gets the same W1, W2, T1 and length. With
            ' INDIVIDUAL_CURRENT_MATERIAL only the first material whose name equals combo item 0
            ' is updated. If no name matches, no material is updated.
            If _TRCPlusEngine.ParameterEntry = mConstants.ePARAM_ENTRY.GLOBAL_ALL_MATERIALS Then
                _TRCPlusEngine.MaterialCollection(i).W1 = CDbl(strW1)
                _TRCPlusEngine.MaterialCollection(i).W2 = CDbl(strW2)
                _TRCPlusEngine.MaterialCollection(i).T1 = CDbl(strT1)
                _TRCPlusEngine.MaterialCollection(i).Length = CDbl(strLengthOfLine_L)

            ElseIf _TRCPlusEngine.ParameterEntry = mConstants.ePARAM_ENTRY.INDIVIDUAL_CURRENT_MATERIAL Then
                'The selected material index is zero in this case...
                If ComboBox_Materials_Resistivity.Items(0).ToString = _TRCPlusEngine.MaterialCollection(i).MaterialName Then
                    _TRCPlusEngine.MaterialCollection(i).W1 = CDbl(strW1)
                    _TRCPlusEngine.MaterialCollection(i).W2 = CDbl(strW2)
                    _TRCPlusEngine.MaterialCollection(i).T1 = CDbl(strT1)
                    _TRCPlusEngine.MaterialCollection(i).Length = CDbl(strLengthOfLine_L)
                    Exit For
                End If
            End If

        Next


        ' Index 0 is the entry the INDIVIDUAL_CURRENT_MATERIAL branch compared against, so the
        ' selection shown is the material that received the dimensions.
        PopulateMaterialsComboBox(0)

        'Sets the unit selector to match the units that were passed in from Si-9000
        Call SetUnitsRadioButtons(newUnits)
    End Sub

#End Region

End Class
