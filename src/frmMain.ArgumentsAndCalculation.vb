' Takes launch arguments, or values handed over while the program is already running, into the
' engine's first material and its units, then keeps the form's boxes, menus and radio buttons in
' step with the engine's material collection. Selecting a material in the combo box runs
' DisplayMaterialImage_And_Parameters to fill the text boxes and picture, then
' CalculateResistance, which validates and stores the boxes back into the materials, asks the
' engine for the resistance and then the voltage drop, and refreshes the graph. The state they
' share is _TRCPlusEngine, the selected combo index (equal to the collection index),
' _blnFillingParameterTextBoxes and _dblCurrentResistanceResult_SingleTrace. Materials must hold
' their new values before PopulateMaterialsComboBox runs, because its selection raises the display
' and calculation.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "V2.3.2"
    ''' <summary>
    ''' Reads KEY=VALUE launch arguments and applies them to material 0, and to one or all materials
    ''' depending on ParameterEntry. The steps run in a fixed order: collect the strings, set the
    ''' structure and its image, switch units, ask for resistivity in a modal dialog, store the
    ''' values, then refill the combo box. Keys are compared case-sensitively; only the SPLASHSCREEN
    ''' value is upper-cased first.
    ''' </summary>
    Private Sub ProcessSi8000CommandLineArguments_V2()


        ' Every value stays a string until the loop ends, and a key that appears twice keeps its
        ' last value.
        Dim strTempStructureNumber As String = ""
        ' Mils is the fallback when CURRENTUNITS is missing or names none of the four known units.
        Dim enNewUnits As eUNITS = eUNITS.Thou_Mils
        Dim strW1 As String = ""
        Dim strW2 As String = ""
        Dim strT1 As String = ""
        Dim strZo_ZDiff As String = ""
        Dim strLL As String = ""

        For Each item As String In My.Application.CommandLineArgs
            Dim strvar() As String
            ' Split cuts at every "=", so strvar(1) holds only the text between the first and
            ' second "=", e.g. "W1=5=6" gives {"W1", "5", "6"}.
            strvar = Split(item, "=")
            If strvar(0) = "SPLASHSCREEN" Then
                If strvar(1).ToUpper = "TRUE" Then
                    ' A SPLASHSCREEN value other than TRUE or FALSE, in any letter case, leaves
                    ' the flag as it was.
                    _blnDisplaySplash = True
                ElseIf strvar(1).ToUpper = "FALSE" Then
                    _blnDisplaySplash = False
                End If
            ElseIf strvar(0) = "STRUCTURENUMBER" Then
                strTempStructureNumber = strvar(1)
            ElseIf strvar(0) = "CURRENTUNITS" Then
                Select Case strvar(1)
                    Case "MILS"
                        enNewUnits = eUNITS.Thou_Mils
                    Case "INCHES"
                        enNewUnits = eUNITS.Inch
                    Case "MICRONS"
                        enNewUnits = eUNITS.Micron
                    Case "MILLIMETRES"
                        enNewUnits = eUNITS.Millimetre
                    Case Else

                End Select
            ElseIf strvar(0) = "W1" Then
                strW1 = strvar(1)
            ElseIf strvar(0) = "W2" Then
                strW2 = strvar(1)
            ElseIf strvar(0) = "T1" Then
                strT1 = strvar(1)
            ElseIf strvar(0) = "ZO" OrElse strvar(0) = "ZDIFF" Then
                ' ZO and ZDIFF share one slot, so whichever comes last among the arguments wins.
                strZo_ZDiff = strvar(1)
            ElseIf strvar(0) = "FD_LENGTHOFLINE" Then
                strLL = strvar(1)
            Else
                ' An unrecognised key only raises a message box; the loop goes on with the next
                ' argument.
                MsgBox("Unknown argument in data.")
            End If
        Next

        ' Conversion happens after the loop, so STRUCTURENUMBER may appear anywhere among the
        ' arguments; it picks the CStructure whose number, name and main type are copied into
        ' material 0.
        Dim intStructureNumber As Integer = CInt(strTempStructureNumber)
        Dim theStructure As CStructure = _structuresList.GetStructureObjByNumber(intStructureNumber)
        Dim strFileName As String

        ' Only material 0 gets the structure identity and the Si8000 origin; the other materials
        ' keep their own.
        _TRCPlusEngine.MaterialCollection(0).StructureNumber = theStructure.Structure_Number
        _TRCPlusEngine.MaterialCollection(0).StructureName = theStructure.Structure_Name
        _TRCPlusEngine.MaterialCollection(0).StructureType = theStructure.Structure_MainType
        _TRCPlusEngine.MaterialCollection(0).FromSiApplication = eSI_APPLICATION.Si8000

        ' Only a main type equal to Differential takes the differential image and clickable
        ' regions; every other main type, the coplanar differential ones included, takes the
        ' single-ended image and regions.
        If theStructure.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential Then
            strFileName = _strSI_MATERIAL_DIFF_IMAGE_NAME
            Dim BM As Bitmap = _TRCPlusEngine.MaterialImages.GetImage_From_ImageName(strFileName, False)
            _TRCPlusEngine.MaterialCollection(0).MaterialImage = BM
            _TRCPlusEngine.MaterialCollection(0).MaterialImageFileName = strFileName
            CreateClickableLabelRegions_Differential()
        Else
            strFileName = _strSI_MATERIAL_IMAGE_NAME
            Dim BM As Bitmap = _TRCPlusEngine.MaterialImages.GetImage_From_ImageName(strFileName, False)
            _TRCPlusEngine.MaterialCollection(0).MaterialImage = BM
            _TRCPlusEngine.MaterialCollection(0).MaterialImageFileName = strFileName
            CreateClickableLabelRegions_SingleEnded()
        End If

        'Here we need a form to ask for Material Resistivity 

        Dim enOrigUnits As eUNITS = _TRCPlusEngine.Units
        ' The original units are read first because ConvertUnits receives both the old and the new
        ' units; W1, W2, T1 and length are stored after the conversion, so they are not converted
        ' themselves.
        _TRCPlusEngine.Units = enNewUnits
        _TRCPlusEngine.ConvertUnits(enOrigUnits, _TRCPlusEngine.Units)

        Dim frmSi8000Resistivity_1 As New frmSi8000Resistivity
        frmSi8000Resistivity_1.StartPosition = FormStartPosition.CenterParent
        ' ShowDialog blocks until the dialog closes, so the resistivity box is read only after the
        ' user is done with it; its text goes through CDbl and must hold a number.
        frmSi8000Resistivity_1.ShowDialog()
        Dim dblResistivity As Double = CDbl(frmSi8000Resistivity_1.txtResistivity.Text)
        ' The text was copied into dblResistivity before Close and Dispose release the dialog.
        frmSi8000Resistivity_1.Close()
        frmSi8000Resistivity_1.Dispose()

        _TRCPlusEngine.MaterialCollection(0).Resistivity = dblResistivity
        ' This value later decides whether DisplayMaterialImage_And_Parameters shows a number or
        ' N/A, and whether the TDR mode check box is enabled.
        _TRCPlusEngine.MaterialCollection(0).CalculatedImpedance_ZoZDiff = CDbl(strZo_ZDiff)

        'Apply to Current Material
        Dim intEntry As Integer = _TRCPlusEngine.MaterialCollection.Count - 1
        ' In global mode every material gets the same dimensions and length; in individual mode
        ' the loop stops at the first match; any other ParameterEntry changes no material.
        For intc As Integer = 0 To intEntry
            If _TRCPlusEngine.ParameterEntry = ePARAM_ENTRY.GLOBAL_ALL_MATERIALS Then
                'Make global change
                _TRCPlusEngine.MaterialCollection(intc).W1 = CDbl(strW1)
                _TRCPlusEngine.MaterialCollection(intc).W2 = CDbl(strW2)
                _TRCPlusEngine.MaterialCollection(intc).T1 = CDbl(strT1)
                _TRCPlusEngine.MaterialCollection(intc).Length = CDbl(strLL)
            ElseIf _TRCPlusEngine.ParameterEntry = ePARAM_ENTRY.INDIVIDUAL_CURRENT_MATERIAL Then
                'only change the selected current one (find the right entry)
                If ComboBox_Materials_Resistivity.Items(0).ToString = _TRCPlusEngine.MaterialCollection(intc).MaterialName Then
                    _TRCPlusEngine.MaterialCollection(intc).W1 = CDbl(strW1)
                    _TRCPlusEngine.MaterialCollection(intc).W2 = CDbl(strW2)
                    _TRCPlusEngine.MaterialCollection(intc).T1 = CDbl(strT1)
                    _TRCPlusEngine.MaterialCollection(intc).Length = CDbl(strLL)
                    Exit For
                End If
            End If
        Next

        ' Refilling the list and selecting entry 0 raises SelectedIndexChanged, which shows the
        ' values just set before the unit buttons store the text boxes back.
        PopulateMaterialsComboBox(0)

        SetUnitsRadioButtons(enNewUnits)


    End Sub

    ''' <summary>
    ''' Runs the same sequence as ProcessSi8000CommandLineArguments_V2, but the values arrive
    ''' already separated and no dialog is shown: resistivity comes in as text, the units as an
    ''' enum, and the caller names the source application. After the radio buttons are set it calls
    ''' DisplayMaterialImage_And_Parameters once more, so the boxes show the selected material after
    ''' the units are set.
    ''' </summary>
    Public Sub FinishProcessCommandLineArguments_AlreadyRunning(pblnSplashScreen As Boolean, pstrStructureNumber As String, penUnits As eUNITS, _
                                                  pstrW1 As String, pstrW2 As String, pstrT1 As String, pstrZo_ZDiff As String, _
                                                  pstrLL As String, pstrResistivity As String, peSiApp As eSI_APPLICATION)

        ' Only the flag is stored here; nothing in this method shows or hides a splash screen.
        _blnDisplaySplash = pblnSplashScreen

        Dim intStructureNumber As Integer = CInt(pstrStructureNumber)
        Dim theStructure As CStructure = _structuresList.GetStructureObjByNumber(intStructureNumber)
        Dim strFileName As String

        _TRCPlusEngine.MaterialCollection(0).StructureNumber = theStructure.Structure_Number
        _TRCPlusEngine.MaterialCollection(0).StructureName = theStructure.Structure_Name
        _TRCPlusEngine.MaterialCollection(0).StructureType = theStructure.Structure_MainType
        ' Unlike the launch path, the origin comes from the caller, so material 0 can be tagged
        ' Si9000 here as well.
        _TRCPlusEngine.MaterialCollection(0).FromSiApplication = peSiApp

        If theStructure.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential Then
            strFileName = _strSI_MATERIAL_DIFF_IMAGE_NAME
            Dim BM As Bitmap = _TRCPlusEngine.MaterialImages.GetImage_From_ImageName(strFileName, False)
            _TRCPlusEngine.MaterialCollection(0).MaterialImage = BM
            _TRCPlusEngine.MaterialCollection(0).MaterialImageFileName = strFileName
            CreateClickableLabelRegions_Differential()
        Else
            strFileName = _strSI_MATERIAL_IMAGE_NAME
            Dim BM As Bitmap = _TRCPlusEngine.MaterialImages.GetImage_From_ImageName(strFileName, False)
            _TRCPlusEngine.MaterialCollection(0).MaterialImage = BM
            _TRCPlusEngine.MaterialCollection(0).MaterialImageFileName = strFileName
            CreateClickableLabelRegions_SingleEnded()
        End If

        Dim enOrigUnits As eUNITS = _TRCPlusEngine.Units
        _TRCPlusEngine.Units = penUnits
        _TRCPlusEngine.ConvertUnits(enOrigUnits, _TRCPlusEngine.Units)

        ' Resistivity arrives as text and goes through CDbl, which parses it with the current
        ' culture, like the other values here.
        _TRCPlusEngine.MaterialCollection(0).Resistivity = CDbl(pstrResistivity)

        _TRCPlusEngine.MaterialCollection(0).CalculatedImpedance_ZoZDiff = CDbl(pstrZo_ZDiff)

        'Apply values to Current Material
        Dim intEntry As Integer = _TRCPlusEngine.MaterialCollection.Count - 1
        For intc As Integer = 0 To intEntry
            If _TRCPlusEngine.ParameterEntry = ePARAM_ENTRY.GLOBAL_ALL_MATERIALS Then
                'Make global change
                _TRCPlusEngine.MaterialCollection(intc).W1 = CDbl(pstrW1)
                _TRCPlusEngine.MaterialCollection(intc).W2 = CDbl(pstrW2)
                _TRCPlusEngine.MaterialCollection(intc).T1 = CDbl(pstrT1)
                _TRCPlusEngine.MaterialCollection(intc).Length = CDbl(pstrLL)
            ElseIf _TRCPlusEngine.ParameterEntry = ePARAM_ENTRY.INDIVIDUAL_CURRENT_MATERIAL Then
                'only change the selected current one (find the right entry)
                If ComboBox_Materials_Resistivity.Items(0).ToString = _TRCPlusEngine.MaterialCollection(intc).MaterialName Then
                    _TRCPlusEngine.MaterialCollection(intc).W1 = CDbl(pstrW1)
                    _TRCPlusEngine.MaterialCollection(intc).W2 = CDbl(pstrW2)
                    _TRCPlusEngine.MaterialCollection(intc).T1 = CDbl(pstrT1)
                    _TRCPlusEngine.MaterialCollection(intc).Length = CDbl(pstrLL)
                    Exit For
                End If
            End If
        Next

        PopulateMaterialsComboBox(0)

        SetUnitsRadioButtons(penUnits)


        DisplayMaterialImage_And_Parameters()

    End Sub


    ''' <summary>
    ''' Identify source of the program launch argument string whether from Si8000 or Si9000
    ''' </summary>
    ''' <remarks></remarks>
    Private Function IsSi8000_or_Si9000String_V1() As eSI_APPLICATION

        ' Decides by argument count alone: seven arguments give Si9000, six give Si8000, and any
        ' other count stays Unknown; the arguments' contents are not inspected.
        Dim enReturnedValue As eSI_APPLICATION = eSI_APPLICATION.Unknown

        Dim intCount As Integer = My.Application.CommandLineArgs.Count
        Select Case intCount
            Case 7
                'Si9000
                enReturnedValue = eSI_APPLICATION.Si9000
            Case 6
                'Si8000
                enReturnedValue = eSI_APPLICATION.Si8000
            Case Else

        End Select

        Return enReturnedValue
    End Function

    ''' <summary>
    ''' Checks both the count and the last argument: nine arguments whose last contains
    ''' FD_TRACERESISTIVITY give Si9000, eight whose last contains FD_LENGTHOFLINE give Si8000, and
    ''' anything else stays Unknown. InStr with Binary is case-sensitive and matches anywhere in the
    ''' argument, e.g. "FD_LENGTHOFLINE=100" matches. The eight-argument case lines up with the
    ''' eight keys ProcessSi8000CommandLineArguments_V2 reads.
    ''' </summary>
    Private Function IsSi8000_or_Si9000String_V2() As eSI_APPLICATION

        Dim enReturnedValue As eSI_APPLICATION = eSI_APPLICATION.Unknown

        Dim intCount As Integer = My.Application.CommandLineArgs.Count
        'Si9000 
        If intCount = 9 Then
            'Check last argument
            If InStr(My.Application.CommandLineArgs(intCount - 1), "FD_TRACERESISTIVITY", CompareMethod.Binary) > 0 Then

                enReturnedValue = eSI_APPLICATION.Si9000
            End If

        ElseIf intCount = 8 Then
            'Si8000
            If InStr(My.Application.CommandLineArgs(intCount - 1), "FD_LENGTHOFLINE", CompareMethod.Binary) > 0 Then

                enReturnedValue = eSI_APPLICATION.Si8000
            End If

        End If


        Return enReturnedValue

    End Function

#End Region
    ''' <summary>
    ''' Clears both parameter-entry items, then checks the one that matches the engine's mode; an
    ''' unlisted mode leaves both unchecked.
    ''' </summary>
    Private Sub SetParameterEntryMenuItem()
        UncheckAll_ParameterEntry_MenuItems()
        Select Case _TRCPlusEngine.ParameterEntry
            Case ePARAM_ENTRY.GLOBAL_ALL_MATERIALS
                MenuItem_ParameterEntry_Global.Checked = True
            Case ePARAM_ENTRY.INDIVIDUAL_CURRENT_MATERIAL
                MenuItem_ParameterEntry_Individual.Checked = True
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Same pattern for decimal places: every item is unchecked first, so at most one ends up
    ''' checked, and an unlisted accuracy leaves none checked.
    ''' </summary>
    Private Sub SetResistanceAccuracyMenuItem()
        UncheckAll_DecimalPlaces_MenuItems()
        Select Case _TRCPlusEngine.ResistanceNumberAccuracy
            Case eACCURACY.THREE_DEC_PLACES
                MenuItem_3_DP.Checked = True

            Case eACCURACY.FOUR_DEC_PLACES
                MenuItem_4_DP.Checked = True

            Case eACCURACY.FIVE_DEC_PLACES
                MenuItem_5_DP.Checked = True
            Case eACCURACY.SIX_DEC_PLACES
                MenuItem_6_DP.Checked = True
            Case eACCURACY.SEVEN_DEC_PLACES
                MenuItem_7_DP.Checked = True
            Case eACCURACY.EIGHT_DEC_PLACES
                MenuItem_8_DP.Checked = True
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' An unlisted unit leaves all four buttons as they were.
    ''' </summary>
    Private Sub SetUnitsRadioButtons(ByVal eu As eUNITS)
        Select Case eu
            Case eUNITS.Thou_Mils
                RadioButton_Unit_Thou.Checked = True
            Case eUNITS.Inch
                RadioButton_Unit_Inch.Checked = True
            Case eUNITS.Micron
                RadioButton_Unit_Micron.Checked = True
            Case eUNITS.Millimetre
                RadioButton_Unit_Millimetre.Checked = True
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the list from each material's MaterialName in collection order, so a combo index
    ''' equals the material's collection index, which CalculateResistance relies on when it passes
    ''' SelectedIndex to the engine. Clear resets the selection, so setting the index afterwards
    ''' raises SelectedIndexChanged, which displays and recalculates; an index outside the list
    ''' throws.
    ''' </summary>
    Private Sub PopulateMaterialsComboBox(ByVal pintIndexHighlight As Integer)
        ComboBox_Materials_Resistivity.Items.Clear()
        For intC As Integer = 0 To _TRCPlusEngine.MaterialCollection.Count - 1
            ComboBox_Materials_Resistivity.Items.Add(_TRCPlusEngine.MaterialCollection(intC).MaterialName)
        Next
        ComboBox_Materials_Resistivity.SelectedIndex = pintIndexHighlight
    End Sub


    ''' <summary>
    ''' The TDR mode check box can be used only for material 0 and only when its calculated
    ''' impedance is not -9999; in every other case it is unchecked and disabled. The old result is
    ''' cleared and the highlights removed before the display, and the display runs before the
    ''' calculation so that CalculateResistance reads boxes already filled for the new material.
    ''' </summary>
    Private Sub ComboBox_Materials_Resistivity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Materials_Resistivity.SelectedIndexChanged

        If ComboBox_Materials_Resistivity.SelectedIndex = 0 Then
            If _TRCPlusEngine.MaterialCollection(0).CalculatedImpedance_ZoZDiff = -9999 Then
                chkTDRMode.Checked = False
                chkTDRMode.Enabled = False
            Else
                chkTDRMode.Enabled = True
            End If
        Else
            chkTDRMode.Checked = False
            chkTDRMode.Enabled = False
        End If

        ClearResistanceTextBox()
        UnHighlightAllRegions()
        DisplayMaterialImage_And_Parameters()
        CalculateResistance()
    End Sub

    ''' <summary>
    ''' True while DisplayMaterialImage_And_Parameters writes a material into the text boxes.
    ''' </summary>
    Private _blnFillingParameterTextBoxes As Boolean = False

    ''' <summary>
    ''' Any change of the length or the operating temperature, a paste included, recalculates as
    ''' their KeyUp handlers do. Changes made while DisplayMaterialImage_And_Parameters fills the
    ''' boxes are skipped: the other boxes still hold the previous material's values then, and
    ''' CalculateResistance would store them into the material just selected.
    ''' </summary>
    Private Sub ParamTextField_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLength.TextChanged, txtOperatingTempVal.TextChanged
        If _blnFillingParameterTextBoxes = True Then
            Exit Sub
        End If
        ' Validation comes first because it can rewrite a box, turning a non-number into "0" or
        ' capping the length, before the values are stored.
        ValidateParameterValues()
        CalculateResistance()
    End Sub

    ''' <summary>
    ''' Finds the selected material by name, fills the parameter boxes from it, validates them, and
    ''' builds the picture from a copy of the material's bitmap with its origin, structure type and
    ''' name written at the right edge. The first material whose name matches is used and its index
    ''' goes into _intSelectedMaterialIndex. The guard flag stays raised for the whole loop.
    ''' </summary>
    Private Sub DisplayMaterialImage_And_Parameters()
        'Material Image

        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        ' The previous picture is disposed and detached first, so if no name matches, the box is
        ' left showing only the background color.
        PictureBox1.Image = Nothing
        PictureBox1.BackColor = _TRCPlusEngine.MaterialImages.BgColor
        PictureBox1.Invalidate()

        ' A selected item is required; callers reach this after PopulateMaterialsComboBox has set
        ' the selection, or from the selection handler.
        Dim strSelMaterial As String = ComboBox_Materials_Resistivity.SelectedItem.ToString

        _blnFillingParameterTextBoxes = True
        For intC As Integer = 0 To _TRCPlusEngine.MaterialCollection.Count - 1
            If strSelMaterial = _TRCPlusEngine.MaterialCollection(intC).MaterialName Then
                'Display Material Parameters in textboxes
                'CALCULATED IMPEDANCE
                If _TRCPlusEngine.MaterialCollection(intC).CalculatedImpedance_ZoZDiff = -9999 Then
                    txtCalculatedImpedance.Text = "N/A"
                    lblCalculatedImpedance2.Text = ""
                Else
                    txtCalculatedImpedance.Text = CStr(_TRCPlusEngine.MaterialCollection(intC).CalculatedImpedance_ZoZDiff)
                    If StructureIsSingleEnded(_TRCPlusEngine.MaterialCollection(intC).StructureType) Then
                        lblCalculatedImpedance2.Text = "(Zo)"
                    ElseIf StructureIsDifferential(_TRCPlusEngine.MaterialCollection(intC).StructureType) Then
                        lblCalculatedImpedance2.Text = "(ZDiff)"
                    End If
                End If
                'RESISTIVITY
                _TRCPlusEngine.MaterialCollection(intC).Conductivity = 1 / _TRCPlusEngine.MaterialCollection(intC).Resistivity
                ' Conductivity was just set to 1 / Resistivity, e.g. 1.72E-8 Ωm gives 5.814E+07
                ' S/m. A zero resistivity yields Infinity rather than an exception.
                Dim dblConductivity As Double = _TRCPlusEngine.MaterialCollection(intC).Conductivity
                Dim T As Double = _TRCPlusEngine.MaterialCollection(intC).OperatingTemperature
                Dim dblRefTemperature As Double = _TRCPlusEngine.MaterialCollection(intC).ReferenceTemperature
                Dim alpha As Double = _TRCPlusEngine.MaterialCollection(intC).TemperatureCoefficient
                ' Resistivity and conductivity get fixed format strings and unit suffixes; the
                ' temperatures and the coefficient are written with plain CStr in the current
                ' culture.
                txtResistivityVal.Text = Format(_TRCPlusEngine.MaterialCollection(intC).Resistivity, _strRESISTIVITYFORMAT) & " Ωm"
                txtConductivityVal.Text = Format(dblConductivity, _strCONDUCTIVITYFORMAT) & " S/m"
                txtRefTempVal.Text = CStr(dblRefTemperature)
                txtOperatingTempVal.Text = CStr(T)
                txtCoefficientVal.Text = CStr(alpha)
                'DIMENSIONS
                Dim strFormatString As String = ""
                ' The dimension format depends on the units: mils use the 4-decimal string, inches
                ' the 6, microns the 2, millimetres the 5; an unlisted unit leaves the format
                ' string empty.
                Select Case _TRCPlusEngine.Units
                    Case eUNITS.Thou_Mils
                        strFormatString = _strACCURACY_4_DEC_PLACES
                    Case eUNITS.Inch
                        strFormatString = _strACCURACY_6_DEC_PLACES
                    Case eUNITS.Micron
                        strFormatString = _strACCURACY_2_DEC_PLACES
                    Case eUNITS.Millimetre
                        strFormatString = _strACCURACY_5_DEC_PLACES
                    Case Else

                End Select
                txtW1.Text = Format(_TRCPlusEngine.MaterialCollection(intC).W1, strFormatString)
                txtW2.Text = Format(_TRCPlusEngine.MaterialCollection(intC).W2, strFormatString)
                txtT1.Text = Format(_TRCPlusEngine.MaterialCollection(intC).T1, strFormatString)
                ' Writing txtLength raises TextChanged, which the flag raised above turns into a
                ' no-op.
                txtLength.Text = Format(_TRCPlusEngine.MaterialCollection(intC).Length, strFormatString)

                ' Validation can rewrite boxes here, e.g. cap the length, but stores nothing into
                ' the material; that happens on the next CalculateResistance.
                ValidateParameterValues()

                PictureBox1.BackColor = _TRCPlusEngine.MaterialImages.BgColor
                _intSelectedMaterialIndex = intC

                ' The overlay is drawn on a clone, so the material's own MaterialImage stays
                ' without text; the clone becomes the picture box image and is disposed the next
                ' time this method runs.
                Dim bm2 As Bitmap = CType(_TRCPlusEngine.MaterialCollection(intC).MaterialImage.Clone, Bitmap)
                Dim G As Graphics = Graphics.FromImage(bm2)

                ' Text is drawn only for materials tagged with a source application. Each line is
                ' right-aligned by subtracting its measured width from the picture box width, and
                ' a background-colored rectangle is filled first to hide whatever lay there.
                ' Example: a 400-pixel box and a 60-pixel string put the text at x = 340. The name
                ' goes one text height below the type line at y 265.
                If Not _TRCPlusEngine.MaterialCollection(intC).FromSiApplication = eSI_APPLICATION.Unknown Then
                    G.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                    G.SmoothingMode = SmoothingMode.HighQuality
                    G.PixelOffsetMode = PixelOffsetMode.None
                    G.CompositingQuality = CompositingQuality.HighQuality
                    G.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit


                    Dim F1 As New Font("Arial", 11, FontStyle.Regular)
                    Dim SiF1 As SizeF = G.MeasureString(_TRCPlusEngine.MaterialCollection(intC).FromSiApplication.ToString, F1)
                    Dim ff1X As Single = PictureBox1.Width - SiF1.Width
                    Dim ff1Y As Single = 240
                    G.FillRectangle(New SolidBrush(_TRCPlusEngine.MaterialImages.BgColor), ff1X, ff1Y, SiF1.Width, SiF1.Height)
                    G.DrawString(_TRCPlusEngine.MaterialCollection(intC).FromSiApplication.ToString, F1, New SolidBrush(Color.Black), ff1X, ff1Y)


                    Dim F2 As New Font("Arial", 11, FontStyle.Regular)
                    Dim SiF2 As SizeF = G.MeasureString(_TRCPlusEngine.MaterialCollection(intC).StructureType.ToString, F2)
                    Dim ff2X As Single = PictureBox1.Width - SiF2.Width
                    Dim ff2Y As Single = 265
                    G.FillRectangle(New SolidBrush(_TRCPlusEngine.MaterialImages.BgColor), ff2X, ff2Y, SiF2.Width, SiF2.Height)
                    G.DrawString(_TRCPlusEngine.MaterialCollection(intC).StructureType.ToString, F2, New SolidBrush(Color.Black), ff2X, ff2Y)

                    Dim F3 As New Font("Arial", 11, FontStyle.Regular)
                    Dim SiF3 As SizeF = G.MeasureString(_TRCPlusEngine.MaterialCollection(intC).StructureName, F3)
                    Dim ff3X As Single = PictureBox1.Width - SiF3.Width
                    Dim ff3Y As Single = ff2Y + SiF3.Height
                    G.FillRectangle(New SolidBrush(_TRCPlusEngine.MaterialImages.BgColor), ff3X, ff3Y, SiF3.Width, SiF3.Height)
                    G.DrawString(_TRCPlusEngine.MaterialCollection(intC).StructureName, F3, New SolidBrush(Color.Black), ff3X, ff3Y)
                    F1.Dispose()
                    F2.Dispose()
                    F3.Dispose()

                End If
                G.Dispose()

                PictureBox1.Image = bm2
                PictureBox1.Invalidate()

                Exit For
            End If

        Next
        ' The flag is cleared after the loop, so it also drops when no material matched.
        _blnFillingParameterTextBoxes = False

    End Sub

    ''' <summary>
    ''' The coplanar strip and waveguide variants count as single-ended; a type in neither list
    ''' gives False from both this and StructureIsDifferential.
    ''' </summary>
    Private Function StructureIsSingleEnded(ByVal petype As eSTRUCTURE_MAINTYPE) As Boolean
        Select Case petype
            Case eSTRUCTURE_MAINTYPE.SingleEnded, eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips, eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Function StructureIsDifferential(ByVal petype As eSTRUCTURE_MAINTYPE) As Boolean
        Select Case petype
            Case eSTRUCTURE_MAINTYPE.Differential, eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips, eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Writes the boxes back into the engine. Operating temperature goes to each material whose
    ''' name matches the selection; in global mode the dimensions go to every material, while in
    ''' individual mode they go to the first name match and the loop stops there. Callers validate
    ''' first, because CDbl throws on non-numeric text.
    ''' </summary>
    Private Sub StoreParameterValues_FromTextBoxes()
        Dim strSelMaterial As String = ComboBox_Materials_Resistivity.SelectedItem.ToString

        For intC As Integer = 0 To _TRCPlusEngine.MaterialCollection.Count - 1
            If strSelMaterial = _TRCPlusEngine.MaterialCollection(intC).MaterialName Then
                _TRCPlusEngine.MaterialCollection(intC).OperatingTemperature = CDbl(txtOperatingTempVal.Text)
            End If
            If _TRCPlusEngine.ParameterEntry = ePARAM_ENTRY.GLOBAL_ALL_MATERIALS Then
                'Make global change
                _TRCPlusEngine.MaterialCollection(intC).W1 = CDbl(txtW1.Text)
                _TRCPlusEngine.MaterialCollection(intC).W2 = CDbl(txtW2.Text)
                _TRCPlusEngine.MaterialCollection(intC).T1 = CDbl(txtT1.Text)
                _TRCPlusEngine.MaterialCollection(intC).Length = CDbl(txtLength.Text)
            ElseIf _TRCPlusEngine.ParameterEntry = ePARAM_ENTRY.INDIVIDUAL_CURRENT_MATERIAL Then
                'only change the selected current one (find the right entry)
                If strSelMaterial = _TRCPlusEngine.MaterialCollection(intC).MaterialName Then
                    _TRCPlusEngine.MaterialCollection(intC).W1 = CDbl(txtW1.Text)
                    _TRCPlusEngine.MaterialCollection(intC).W2 = CDbl(txtW2.Text)
                    _TRCPlusEngine.MaterialCollection(intC).T1 = CDbl(txtT1.Text)
                    _TRCPlusEngine.MaterialCollection(intC).Length = CDbl(txtLength.Text)

                    Exit For
                End If
            End If
        Next

        ' The current belongs to the engine rather than to a material, so it is stored once,
        ' outside the loop.
        _TRCPlusEngine.Current = CDbl(txtCurrent.Text)

    End Sub

    Private Sub ClearResistanceTextBox()
        txtResistanceResult_SingleTrack.Clear()
    End Sub

    ''' <summary>
    ''' Does nothing until the form has loaded. With valid boxes it stores them, asks the engine for
    ''' the single-trace resistance of the selected index and shows it in the engine's accuracy
    ''' format. Voltage drop and the graph refresh run in both branches.
    ''' </summary>
    Private Sub CalculateResistance()

        If _blnFormLoaded = False Then
            Exit Sub
        End If

        If ValidateParameterValues() = True Then
            _dblCurrentResistanceResult_SingleTrace = 0
            StoreParameterValues_FromTextBoxes()
            Dim intMaterialIndex As Integer = ComboBox_Materials_Resistivity.SelectedIndex
            _dblCurrentResistanceResult_SingleTrace = _TRCPlusEngine.CalculateResistance(intMaterialIndex)

            Dim strFormatString As String = _TRCPlusEngine.ResistanceNumberAccuracyFormat()

            txtResistanceResult_SingleTrack.Text = Format(_dblCurrentResistanceResult_SingleTrace, strFormatString)

            ' Differential structures show a two-trace value of twice the single-trace result,
            ' e.g. 0.0125 becomes 0.025; for other structures the box is emptied and disabled.
            If StructureIsDifferential(_TRCPlusEngine.MaterialCollection(intMaterialIndex).StructureType) = True Then
                txtResistanceResult_TwoTrack.Text = Format(_dblCurrentResistanceResult_SingleTrace * 2, strFormatString)
                txtResistanceResult_TwoTrack.Enabled = True
            Else
                txtResistanceResult_TwoTrack.Text = ""
                txtResistanceResult_TwoTrack.Enabled = False
            End If
        Else
            ' The fields were just reset, so the last result no longer belongs to them.
            _dblCurrentResistanceResult_SingleTrace = 0
            ClearResistanceTextBox()
            MsgBox(_locStringResource.GetString("_STR_PARAMETER_INVALID"), MsgBoxStyle.Information)
        End If

        ' After invalid input the boxes already hold "0", so the validation inside
        ' CalculateVoltageDrop passes and the drop is computed from the zeroed result.
        CalculateVoltageDrop()

        Graph_Refresh()
    End Sub

    ''' <summary>
    ''' Validates and stores the boxes again, then asks the engine for the drop from the
    ''' single-trace resistance passed in; the result uses the 6-decimal format string.
    ''' </summary>
    Private Sub CalculateVoltageDrop()
        If ValidateParameterValues() = True Then
            StoreParameterValues_FromTextBoxes()
            Dim dblVD As Double = CDbl(_TRCPlusEngine.CalculateVoltageDrop(_dblCurrentResistanceResult_SingleTrace))
            Dim strFormatString As String = _strACCURACY_6_DEC_PLACES
            txtVoltageDrop.Text = Format(dblVD, strFormatString)
        Else
            MsgBox(_locStringResource.GetString("_STR_PARAMETER_INVALID"), MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Checks every input box with IsNumeric; a non-numeric box is reset to "0" and makes the
    ''' result False, and checking goes on so that all bad boxes are reset in one pass. A numeric
    ''' length at or above the cap for the current units is replaced by the cap without making the
    ''' result False, e.g. 2000000 in millimetres becomes 1000000. W1, W2 and T1 have no cap.
    ''' </summary>
    Private Function ValidateParameterValues() As Boolean
        Dim blnValidParamValues As Boolean = True

        If Not IsNumeric(txtW1.Text) Then
            blnValidParamValues = False
            txtW1.Text = "0"
        End If
        If Not IsNumeric(txtW2.Text) Then
            blnValidParamValues = False
            txtW2.Text = "0"
        End If
        If Not IsNumeric(txtT1.Text) Then
            blnValidParamValues = False
            txtT1.Text = "0"
        End If
        If Not IsNumeric(txtLength.Text) Then
            blnValidParamValues = False
            txtLength.Text = "0"
        Else
            Select Case _TRCPlusEngine.Units
                Case eUNITS.Thou_Mils
                    If Double.Parse(txtLength.Text) >= 39370000 Then
                        txtLength.Text = "39370000"
                    End If
                Case eUNITS.Inch
                    If Double.Parse(txtLength.Text) >= 39370.1 Then
                        txtLength.Text = "39370.1"
                    End If
                Case eUNITS.Micron
                    If Double.Parse(txtLength.Text) >= 1000000000 Then
                        txtLength.Text = "1000000000"
                    End If
                Case eUNITS.Millimetre
                    If Double.Parse(txtLength.Text) >= 1000000 Then
                        txtLength.Text = "1000000"
                    End If
                Case Else
            End Select
        End If

        If Not IsNumeric(txtCurrent.Text) Then
            blnValidParamValues = False
            txtCurrent.Text = "0"
        End If
        If Not IsNumeric(txtOperatingTempVal.Text) Then
            blnValidParamValues = False
            txtOperatingTempVal.Text = "0"
        End If
        Return blnValidParamValues
    End Function

    ''' <summary>
    ''' SetParameterEntryMenuItem calls this first, so at most one of the two entry modes shows as
    ''' checked.
    ''' </summary>
    Private Sub UncheckAll_ParameterEntry_MenuItems()
        MenuItem_ParameterEntry_Global.Checked = False
        MenuItem_ParameterEntry_Individual.Checked = False
    End Sub



End Class 'frmMain
