Imports System.Drawing.Text


Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

#Region "Event handlers (other Event handlers in other class parts)"

#Region "Unit Radio Buttons Changed"

  ''' <summary>
  ''' The decimal-place items behave as a radio group: each click handler clears all six here, then
  ''' checks its own item.
  ''' </summary>
  Private Sub UncheckAll_DecimalPlaces_MenuItems()

    ' Uncheck all decimal point menu items
    MenuItem_3_DP.Checked = False
    MenuItem_4_DP.Checked = False
    MenuItem_5_DP.Checked = False
    MenuItem_6_DP.Checked = False
    MenuItem_7_DP.Checked = False
    MenuItem_8_DP.Checked = False

  End Sub

  ' Is raised with BOTH radio buttons, i.e for the one that was selected state Checked = FALSE and vice versa
  Private Sub RadioButton_Unit_Thou_CheckedChanged(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles RadioButton_Unit_Thou.CheckedChanged

    Dim eOldUnit As eUNITS
    Dim eNewUnit As eUNITS

    eOldUnit = _TRCPlusEngine.Units
    eNewUnit = eUNITS.Thou_Mils

    ' The text box values are stored first so that unsaved edits are converted along with the
    ' rest. Units is set only after ConvertUnits, which is handed the old unit read above.
    StoreParameterValues_FromTextBoxes()
    ' Must convert the parameter values when units are changed
    _TRCPlusEngine.ConvertUnits(eOldUnit, eNewUnit)
    _TRCPlusEngine.Units = eNewUnit

    DisplayMaterialImage_And_Parameters()

    CalculateResistance()

  End Sub

  Private Sub RadioButton_Unit_Inch_CheckedChanged(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles RadioButton_Unit_Inch.CheckedChanged


    Dim eOldUnit As eUNITS
    Dim eNewUnit As eUNITS

    eOldUnit = _TRCPlusEngine.Units
    eNewUnit = eUNITS.Inch

    StoreParameterValues_FromTextBoxes()
    ' Must convert the parameter values when units are changed
    _TRCPlusEngine.ConvertUnits(eOldUnit, eNewUnit)
    _TRCPlusEngine.Units = eNewUnit

    DisplayMaterialImage_And_Parameters()

    CalculateResistance()

  End Sub

  Private Sub RadioButton_Unit_Micron_CheckedChanged(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles RadioButton_Unit_Micron.CheckedChanged


    Dim eOldUnit As eUNITS
    Dim eNewUnit As eUNITS

    eOldUnit = _TRCPlusEngine.Units
    eNewUnit = eUNITS.Micron

    StoreParameterValues_FromTextBoxes()
    ' Must convert the parameter values when units are changed
    _TRCPlusEngine.ConvertUnits(eOldUnit, eNewUnit)
    _TRCPlusEngine.Units = eNewUnit

    DisplayMaterialImage_And_Parameters()

    CalculateResistance()

  End Sub

  Private Sub RadioButton_Unit_Millimetre_CheckedChanged(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles RadioButton_Unit_Millimetre.CheckedChanged

    Dim eOldUnit As eUNITS
    Dim eNewUnit As eUNITS

    eOldUnit = _TRCPlusEngine.Units
    eNewUnit = eUNITS.Millimetre

    StoreParameterValues_FromTextBoxes()
    ' Must convert the parameter values when units are changed
    _TRCPlusEngine.ConvertUnits(eOldUnit, eNewUnit)
    _TRCPlusEngine.Units = eNewUnit

    DisplayMaterialImage_And_Parameters()
    CalculateResistance()

  End Sub

#End Region


#Region "Key Press/Down/Up + Mouse Down handlers for text fields handlers"
  ' Note: these handlers apply to textfields for: Length, W2, W1, T1 and Current
  Private Sub ParamTextField_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLength.KeyPress, _
                                                                                                                         txtW1.KeyPress, _
                                                                                                                         txtW2.KeyPress, _
                                                                                                                         txtT1.KeyPress, _
                                                                                                                         txtCurrent.KeyPress

    ' AscW gives an Integer, which TrapKey takes as a String; the comparisons there turn it back
    ' into a number implicitly. A True result sets Handled, which discards the character.
    e.Handled = TrapKey(sender, AscW(e.KeyChar))
  End Sub

  ' For txtOperatingTempVal - MUST be here
  ' as TRAPKEY has been adapted for this
  ' in the new form class
  Private Sub txtOperatingTempVal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOperatingTempVal.KeyPress
    e.Handled = TrapKey_Temperature(AscW(e.KeyChar))
  End Sub


  Private Sub ParamTextField_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLength.KeyUp, _
                                                                                                                     txtW1.KeyUp, _
                                                                                                                     txtW2.KeyUp, _
                                                                                                                     txtT1.KeyUp, _
                                                                                                                     txtCurrent.KeyUp

    ' Int his Sub, we validate all the paarameters when any of the parameter text boxes values are changed
    ValidateParameterValues()

    ' Do we need to CALCULATE some things?
    ' If the ParamTextField_KeyUp event handler has been raised AND if we have a VALUE CHANGE in any Parameter value
    ' Then we need to reset: In _TRCPlusEngine.MaterialCollection(0) and in TRCPlusForm:
    ' CalculatedImpedance_ZoZDiff = N/A
    ' txtCalculatedImpedance.text = "
    ' lblCalculatedImpedance2.text = "
    ' NOTE: We must also calculate resistance, which is done by calling CalculateResistance()

    If DetectParamValueChange() = True Then

      ' -9999 marks the impedance as not calculated. Graph_SetXYAxisRange_TDR_Mode and
      ' Graph_TestYScaleAdjustment compare against exactly this value, so all three places must
      ' change together.
      _TRCPlusEngine.MaterialCollection(0).CalculatedImpedance_ZoZDiff = -9999
      txtCalculatedImpedance.Text = "N/A"
      lblCalculatedImpedance2.Text = ""

    End If

    ' Calculate the resistance, based on tests passing with the ValidateParameterValues() method
    ' Displays results
    CalculateResistance()
  End Sub

  ' Function tests for whether any parameters have changed - we use MaterialCollection(0) for this
  ' Return TRUE if one of the Params has changed - in this case we need to reset the CalculatedImpedance value
  ' Return FALSE if no Param has changed
  Private Function DetectParamValueChange() As Boolean
    ' Compares against the material at the selected combo index, not entry 0. Only W1, W2, T1 and
    ' the operating temperature are checked, so a change to length or current alone does not reset
    ' the impedance. CDbl raises an exception when a text box is empty or holds only a separator
    ' or a minus sign.
    Dim pintMaterialIndex As Integer = ComboBox_Materials_Resistivity.SelectedIndex
    Dim pblnChangeDetected As Boolean = False

    If CDbl(txtW1.Text) <> CDbl(_TRCPlusEngine.MaterialCollection(pintMaterialIndex).W1.ToString) Then
      pblnChangeDetected = True
    End If

    If CDbl(txtW2.Text) <> CDbl(_TRCPlusEngine.MaterialCollection(pintMaterialIndex).W2.ToString) Then
      pblnChangeDetected = True
    End If

    If CDbl(txtT1.Text) <> CDbl(_TRCPlusEngine.MaterialCollection(pintMaterialIndex).T1.ToString) Then
      pblnChangeDetected = True
    End If

    If CDbl(txtOperatingTempVal.Text) <> CDbl(_TRCPlusEngine.MaterialCollection(pintMaterialIndex).OperatingTemperature.ToString) Then
      pblnChangeDetected = True
    End If

    Return pblnChangeDetected

  End Function

  ''' <summary>
  ''' sender is cast to TextBox, so only text boxes may be wired to this handler.
  ''' </summary>
  Private Sub ParamTextField_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtLength.MouseDown, _
                                                                                         txtW1.MouseDown, _
                                                                                         txtW2.MouseDown, _
                                                                                         txtT1.MouseDown, _
                                                                                         txtCurrent.MouseDown

    ' txtOPerationTemperature is excluded from this handler, as it has a panel with ToolTipControl over it
    ' needed for error handling - and for some reason, this prevents SelectAll() from working if called directly
    ' because it is merged into the ToolTipControl

    ' The user has clicked the mouse in ANOTHER parameter text field, so this cancels the hightlighting of the current one,
    ' and highlighting must be switch to the one just clicked

    ' We can do this generically as the TextField is recieved as "sender"
    DirectCast(sender, TextBox).SelectAll()

  End Sub


#End Region

#Region "Key Press Trap Function"
  '******************************************************************************************
  '* Name    : TrapKey(ByRef sender As Object, ByVal a_CharCode As String) as Boolean       *
  '* Purpose : Traps keystrokes and validates input                                         *
  '******************************************************************************************
  ' Returns TRUE when we wish to to BLOCK the keypress, FALSE when we wish to ALLOW the keypress
  Private Function TrapKey(ByRef sender As Object, ByVal a_CharCode As String) As Boolean

    ' Ctrl+A and Ctrl+X are not accepted here, unlike in the temperature filter. Ctrl+V only lets
    ' the paste through; the pasted text itself is not checked against these rules.
    Dim pblnCancelKeyPress As Boolean = False
    ' Allow digits, backspace, enter, decimal point and copy/paste
    ' Allow copy (CTRL + c; keychar = 3), paste (CTRL + v, keychar = 22), CTRL + "Z" (26)

    If (a_CharCode >= 48 And a_CharCode <= 57) _
      OrElse a_CharCode = 8 OrElse a_CharCode = 44 OrElse a_CharCode = 46 _
      OrElse a_CharCode = 3 OrElse a_CharCode = 22 OrElse a_CharCode = 26 Then

      ' Either a comma or a period counts as the separator, and the whole text is searched. A
      ' second separator is therefore blocked even when the existing one is selected and would be
      ' replaced.
      If a_CharCode = 44 OrElse a_CharCode = 46 Then

        ' Only one decimal point is allowed
        If InStr(DirectCast(sender, TextBox).Text, ",") > 0 _
          OrElse InStr(DirectCast(sender, TextBox).Text, ".") > 0 _
          Then
          pblnCancelKeyPress = True
        End If

      Else
        pblnCancelKeyPress = False
      End If

    ElseIf a_CharCode = 13 Then
      pblnCancelKeyPress = False
    Else
      pblnCancelKeyPress = True
    End If

    Return pblnCancelKeyPress

  End Function

  ' For, txtOperatingTempVal - MUST be here
  ' as TRAPKEY has been adapted for this
  ' in the new form class
  Private Function TrapKey_Temperature(ByVal a_CharCode As String) As Boolean
    ' Unlike TrapKey, there is no one-separator rule here. The minus sign (45) is accepted at any
    ' position and any number of times, and Ctrl+Z is not in the list.
    Dim pblnCancelKeyPress As Boolean = False
    ' Allow digits, backspace, enter, decimal point, copy/paste and NEGATIVE SIGN
    ' Allow select all (CTRL + a; keychar = 1), copy (CTRL + c; keychar = 3), paste (CTRL + v, keychar = 22), cut (CTRL + x, keychar = 24)
    If (a_CharCode >= 48 And a_CharCode <= 57) OrElse a_CharCode = 8 OrElse a_CharCode = 44 OrElse a_CharCode = 46 _
      OrElse a_CharCode = 1 OrElse a_CharCode = 3 OrElse a_CharCode = 22 OrElse a_CharCode = 24 _
      OrElse a_CharCode = 45 Then

      pblnCancelKeyPress = False
    ElseIf a_CharCode = 13 Then
      pblnCancelKeyPress = False
    Else
      pblnCancelKeyPress = True
    End If

    Return pblnCancelKeyPress

  End Function


#End Region

#Region "Menu Items (onClick)"

#Region "File"

  Private Sub MenuItem_EditMaterials_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_EditMaterials.Click
    EditMaterials()
  End Sub


  Private Sub MenuItem_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Exit.Click

    ' Close raises Closing and Closed, and frmMain_Closed may delete the settings file.
    Me.Close()

  End Sub

#End Region

#Region "Settings"

#Region "Decimal Places"

  Private Sub MenuItem_3_DP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_3_DP.Click
    UncheckAll_DecimalPlaces_MenuItems()
    MenuItem_3_DP.Checked = True
    _TRCPlusEngine.ResistanceNumberAccuracy = eACCURACY.THREE_DEC_PLACES
    CalculateResistance()
  End Sub

  Private Sub MenuItem_4_DP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_4_DP.Click
    UncheckAll_DecimalPlaces_MenuItems()
    MenuItem_4_DP.Checked = True
    _TRCPlusEngine.ResistanceNumberAccuracy = eACCURACY.FOUR_DEC_PLACES
    CalculateResistance()
  End Sub

  Private Sub MenuItem_5_DP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_5_DP.Click
    UncheckAll_DecimalPlaces_MenuItems()
    MenuItem_5_DP.Checked = True
    _TRCPlusEngine.ResistanceNumberAccuracy = eACCURACY.FIVE_DEC_PLACES
    CalculateResistance()
  End Sub

  Private Sub MenuItem_6_DP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_6_DP.Click
    UncheckAll_DecimalPlaces_MenuItems()
    MenuItem_6_DP.Checked = True
    _TRCPlusEngine.ResistanceNumberAccuracy = eACCURACY.SIX_DEC_PLACES
    CalculateResistance()
  End Sub

  Private Sub MenuItem_7_DP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_7_DP.Click
    UncheckAll_DecimalPlaces_MenuItems()
    MenuItem_7_DP.Checked = True
    _TRCPlusEngine.ResistanceNumberAccuracy = eACCURACY.SEVEN_DEC_PLACES
    CalculateResistance()
  End Sub

  Private Sub MenuItem_8_DP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_8_DP.Click
    UncheckAll_DecimalPlaces_MenuItems()
    MenuItem_8_DP.Checked = True
    _TRCPlusEngine.ResistanceNumberAccuracy = eACCURACY.EIGHT_DEC_PLACES
    CalculateResistance()
  End Sub

#End Region

#Region "Parameter Entry Scope (GLOBAL or Individual) Menu Items"

  Private Sub MenuItem_ParameterEntry_Global_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_ParameterEntry_Global.Click

    UncheckAll_ParameterEntry_MenuItems()
    MenuItem_ParameterEntry_Global.Checked = True
    ' Only the mode is stored; nothing is recalculated or redisplayed.
    _TRCPlusEngine.ParameterEntry = ePARAM_ENTRY.GLOBAL_ALL_MATERIALS

  End Sub

  Private Sub MenuItem_ParameterEntry_Local_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_ParameterEntry_Individual.Click

    UncheckAll_ParameterEntry_MenuItems()
    MenuItem_ParameterEntry_Individual.Checked = True
    _TRCPlusEngine.ParameterEntry = ePARAM_ENTRY.INDIVIDUAL_CURRENT_MATERIAL

  End Sub
#End Region

#End Region

#Region "Help"

  Private Sub MenuItem_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_About.Click
    Dim frmHelpAbout As New frmAbout() With {.StartPosition = FormStartPosition.CenterScreen, .ShowInTaskbar = False}
    frmHelpAbout.ShowDialog()
    frmHelpAbout.Dispose()
  End Sub

  Private Sub MenuItem_ApplicationNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_ApplicationNote.Click
    System.Diagnostics.Process.Start("http://www.vendor.example/support/cits/AP144.html")
  End Sub

#End Region

#End Region

#Region "PictureBox1"


  Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint

    ' At most one flag is set, because each HighlightRegion method clears all four first. The fill
    ' is red at alpha 50 of 255, so the image shows through.
    Dim brshHighlight As New SolidBrush(Color.FromArgb(50, 255, 0, 0))
    If _blnHighlightRegionW2 = True Then
      e.Graphics.FillPolygon(brshHighlight, _polyW2)
    ElseIf _blnHighlightRegionW1 = True Then
      e.Graphics.FillPolygon(brshHighlight, _polyW1)
    ElseIf _blnHighlightRegionT1 = True Then
      e.Graphics.FillPolygon(brshHighlight, _polyT1)
    ElseIf _blnHighlightRegionLL = True Then
      e.Graphics.FillPolygon(brshHighlight, _polyLL)
    End If
    brshHighlight.Dispose()

  End Sub

  Private Sub EditMaterials()

    Dim pintMaterialIndex As Integer
    Dim pfrmGridMaterials As New frmGridMaterials(_intSelectedMaterialIndex) With {.StartPosition = FormStartPosition.CenterParent}

    pfrmGridMaterials.ShowDialog()
    pfrmGridMaterials.Dispose()

    ' The combo index is read after the dialog closes and before the combo box is rebuilt from the
    ' collection; when the last entries were deleted it falls back to the new last entry.
    pintMaterialIndex = ComboBox_Materials_Resistivity.SelectedIndex
    PopulateMaterialsComboBox(Math.Min(pintMaterialIndex, _TRCPlusEngine.MaterialCollection.Count - 1))


  End Sub

  Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
    EditMaterials()
  End Sub


  Private Sub MenuItem_Debug_DisplayApplicationDataPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Debug_DisplayApplicationDataPath.Click

    Dim pstrResponse As MsgBoxResult
    Dim pstrMessage As String = String.Empty

    pstrMessage = pstrMessage & vbCrLf
    pstrMessage = pstrMessage & "Application Data Path: " & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + _strTRCPlusAppDataFolder
    pstrMessage = pstrMessage & vbCrLf

    pstrResponse = MsgBox(pstrMessage & "Open This folder?", vbYesNo)

    If pstrResponse = vbYes Then
      ' Need to open the path with Explorer!

      Dim procDir As New ProcessStartInfo("explorer")
      ' GetDirectoryName of a path ending in a separator returns that folder without the trailing
      ' separator. For example, ...\Contoso\TRCPlus\ becomes ...\Contoso\TRCPlus, so
      ' Explorer opens TRCPlus itself.
      Dim pstrPath As String = System.IO.Path.GetDirectoryName(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + _strTRCPlusAppDataFolder)
      procDir.Arguments = pstrPath

      Process.Start(procDir)

    Else
      ' Just carry on, do nothing

    End If


  End Sub

#End Region

  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    ' Same path as File > Exit, so the settings-file deletion in frmMain_Closed applies here too.
    Me.Close()
  End Sub

  Private Sub MenuItem_BackgroundColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_BackgroundColour.Click

  End Sub

  Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove

  End Sub

  Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown

    ' Regions are tested in the order W2, W1, T1, length, so where they overlap the first match
    ' wins. A click outside all of them clears every highlight and selection and moves focus to
    ' the materials combo box.
    If CheckPointInRegion_W2(e.Location) = True Then
      HighlightRegionW2()
      txtW2.Focus()
      txtW2.SelectAll()
    ElseIf CheckPointInRegion_W1(e.Location) = True Then
      HighlightRegionW1()
      txtW1.Focus()
      txtW1.SelectAll()
    ElseIf CheckPointInRegion_T1(e.Location) = True Then
      HighlightRegionT1()
      txtT1.Focus()
      txtT1.SelectAll()
    ElseIf CheckPointInRegion_LL(e.Location) = True Then
      HighlightRegionLL()
      txtLength.Focus()
      txtLength.SelectAll()
    Else
      UnHighlightAllRegions()
      txtW2.DeselectAll()
      txtW1.DeselectAll()
      txtLength.DeselectAll()
      txtT1.DeselectAll()
      ComboBox_Materials_Resistivity.Focus()

    End If

    ' Invalidate makes PictureBox1_Paint redraw using the new highlight flags.
    PictureBox1.Invalidate()

  End Sub

  Function CheckPointInRegion_W2(ByVal ppntCoordinate As Point) As Boolean
    ' e.Location is in PictureBox1 client coordinates, so the regions must be defined in that same
    ' space.
    If _region_W2.IsVisible(ppntCoordinate) = True Then
      CheckPointInRegion_W2 = True
    Else
      CheckPointInRegion_W2 = False
    End If
  End Function

  Function CheckPointInRegion_W1(ByVal ppntCoordinate As Point) As Boolean
    If _region_W1.IsVisible(ppntCoordinate) = True Then
      CheckPointInRegion_W1 = True
    Else
      CheckPointInRegion_W1 = False
    End If
  End Function

  Function CheckPointInRegion_T1(ByVal ppntCoordinate As Point) As Boolean
    If _region_T1.IsVisible(ppntCoordinate) = True Then
      CheckPointInRegion_T1 = True
    Else
      CheckPointInRegion_T1 = False
    End If
  End Function

  Function CheckPointInRegion_LL(ByVal ppntCoordinate As Point) As Boolean
    If _region_LL.IsVisible(ppntCoordinate) = True Then
      CheckPointInRegion_LL = True
    Else
      CheckPointInRegion_LL = False
    End If
  End Function

  Private Sub UnHighlightAllRegions()
    _blnHighlightRegionW2 = False
    _blnHighlightRegionW1 = False
    _blnHighlightRegionT1 = False
    _blnHighlightRegionLL = False
  End Sub

  Private Sub HighlightRegionW2()
    UnHighlightAllRegions()
    _blnHighlightRegionW2 = True
  End Sub

  Private Sub HighlightRegionW1()
    UnHighlightAllRegions()
    _blnHighlightRegionW1 = True
  End Sub

  Private Sub HighlightRegionT1()
    UnHighlightAllRegions()
    _blnHighlightRegionT1 = True
  End Sub


  Private Sub HighlightRegionLL()
    UnHighlightAllRegions()
    _blnHighlightRegionLL = True
  End Sub


  Private Sub CalculateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    CalculateTemperatureCoefficientOfResistance()

  End Sub

  ' Creates and shows a calculation form to calculate the TCR for the supplied current material values
  Private Sub CalculateTemperatureCoefficientOfResistance()

    Dim pfrmTCRCalculator As New frmCoefficientCalculator() With {.StartPosition = FormStartPosition.CenterParent}
    pfrmTCRCalculator.ShowDialog()
    ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
    ' here.
    pfrmTCRCalculator.Dispose()

  End Sub

  Private Sub ClearImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' With the image cleared, only the background colour from MaterialImages.BgColor shows.
    PictureBox1.Image = Nothing
    PictureBox1.BackColor = _TRCPlusEngine.MaterialImages.BgColor

    PictureBox1.Invalidate()
  End Sub

  Private Sub txtOperatingTemperature_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOperatingTempVal.KeyUp

    ' Validate all parameters
    ValidateParameterValues()

    ' Unlike ParamTextField_KeyUp, this does not call DetectParamValueChange, so a temperature
    ' edit does not reset the calculated impedance here.
    CalculateResistance()

  End Sub


  ' Calculates the temperature coefficient of resistance  - Hoooo-raaay!
  Private Sub MenuItem_CalculateTCR_Click(sender As Object, e As System.EventArgs) Handles MenuItem_CalculateTCR.Click
    CalculateTemperatureCoefficientOfResistance()
  End Sub



  Private Sub btnCalculateTCR_Click(sender As Object, e As System.EventArgs)
    CalculateTemperatureCoefficientOfResistance()
  End Sub


  Private Sub MenuItem_BackgroundColourCustom_Click(sender As Object, e As System.EventArgs) Handles MenuItem_BackgroundColourCustom.Click
    Dim localColorDialog As New ColorDialog
    localColorDialog.FullOpen = True
    localColorDialog.Color = _TRCPlusEngine.MaterialImages.BgColor

    ' The dialog result is not checked. On Cancel, Color keeps the value set above, so the
    ' background stays as it was.
    localColorDialog.ShowDialog()

    _TRCPlusEngine.MaterialImages.BgColor = localColorDialog.Color
    PictureBox1.BackColor = _TRCPlusEngine.MaterialImages.BgColor

  End Sub

  Private Sub MenuItem_BackgroundColourDefault_Click(sender As Object, e As System.EventArgs) Handles MenuItem_BackgroundColourDefault.Click
    _TRCPlusEngine.MaterialImages.BgColor = System.Drawing.Color.AliceBlue
    PictureBox1.BackColor = _TRCPlusEngine.MaterialImages.BgColor
  End Sub


  Private Sub CheckCollectionToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles CheckCollectionToolStripMenuItem.Click

    ' This opens the debug collection view form passing  - thsi is simple string of all materials identifiers in the collection

    Dim pstrColl As String = ""

    ' One line per material, with twelve fields separated by '|'. Each line ends with '|' before
    ' the line break.
    For n = 0 To _TRCPlusEngine.MaterialCollection.Count - 1

      pstrColl = pstrColl & _TRCPlusEngine.MaterialCollection(n).UID & "|"
      pstrColl = pstrColl & _TRCPlusEngine.MaterialCollection(n).MaterialName & "|"
      pstrColl = pstrColl & _TRCPlusEngine.MaterialCollection(n).Resistivity & "|"
      pstrColl = pstrColl & _TRCPlusEngine.MaterialCollection(n).Conductivity & " (Calculated)|"
      pstrColl = pstrColl & _TRCPlusEngine.MaterialCollection(n).ReferenceTemperature & "|"
      pstrColl = pstrColl & _TRCPlusEngine.MaterialCollection(n).OperatingTemperature & "|"
      pstrColl = pstrColl & _TRCPlusEngine.MaterialCollection(n).TemperatureCoefficient & "|"
      pstrColl = pstrColl & _TRCPlusEngine.MaterialCollection(n).MaterialImageFileName & "|"
      pstrColl = pstrColl & _TRCPlusEngine.MaterialCollection(n).W1 & "|"
      pstrColl = pstrColl & _TRCPlusEngine.MaterialCollection(n).W2 & "|"
      pstrColl = pstrColl & _TRCPlusEngine.MaterialCollection(n).T1 & "|"
      pstrColl = pstrColl & _TRCPlusEngine.MaterialCollection(n).Length & "|" & vbCrLf

    Next

    Dim pfrmDebugDocumentCollectionView As New frmDebug(pstrColl)
    pfrmDebugDocumentCollectionView.ShowDialog()
    pfrmDebugDocumentCollectionView.Dispose()

  End Sub

  Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

  End Sub

  Private Sub DeleteSettingsFileOnExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DeleteSettingsFileOnExit.Click
    ' We dont want any permissions problems in VISTA or 7 here, so we do not use the app.config file for doing the write in this menu item
    ' We set the value here

    If MsgBox("Do wish to delete the settings file when the TRC Plus closes?", MsgBoxStyle.YesNo) = vbYes Then
      ' frmMain_Closed reads this flag. Answering No clears an earlier Yes.
      _blnDeleteSettingsFileOnAppExit = True
    Else
      _blnDeleteSettingsFileOnAppExit = False
    End If

  End Sub

  Private Sub frmMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

  End Sub

  Private Sub frmMain_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed

    ' At this point, we have closed the application
    ' Should the settings file be WIPED automatically?

    If (_blnDeleteSettingsFileOnAppExit = True) Then
      ' The Exists check avoids the exception DeleteFile raises for a missing file.
      If System.IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + _strTRCPlusAppDataFolder & _strDEFAULTPCONFIGFILE) Then
        My.Computer.FileSystem.DeleteFile(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + _strTRCPlusAppDataFolder & _strDEFAULTPCONFIGFILE)
      End If
    End If

  End Sub

  Private Sub btnLargeChart_Click(sender As System.Object, e As System.EventArgs) Handles btnLargeChart.Click

    ' The same instance is shown every time. A modal form is only hidden on close, so it keeps the
    ' settings pushed to it by the Graph_ methods.
    _frmPUChart.ShowDialog()

  End Sub

  Private Sub chkShowGrid_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkShowGrid.CheckedChanged
    Graph_ShowGridLines(chkShowGrid.Checked)
  End Sub

#Region "Numeric Up Down Controls"
  Private Sub nudBorderLeft_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudBorderLeft.ValueChanged
    Graph_SetBorderLeft()
    ' Only the main surface's data points are recalibrated after the border change.
    _chartGraphicsSurface.RecalibrateDataPointCoordinates()
  End Sub

  Private Sub nudBorderBottom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBorderBottom.ValueChanged
    Graph_SetBorderBottom()
    _chartGraphicsSurface.RecalibrateDataPointCoordinates()

  End Sub
#End Region
#End Region

#Region "Settings"
#Region "Show Grid Lines"
  Private Sub Graph_ShowGridLines(ByVal pblnShowGrid As Boolean)

    ' Both the embedded surface and the large chart's surface are set and repainted, so the two
    ' views stay in step.
    _chartGraphicsSurface.ShowGridLines = chkShowGrid.Checked
    _chartGraphicsSurface.Invalidate()

    _frmPUChart.ChartGraphicsSurface.ShowGridLines = chkShowGrid.Checked
    _frmPUChart.ChartGraphicsSurface.Invalidate()

  End Sub


#End Region

#Region "Graph Borders"
  Private Sub Graph_SetBorderLeft()
    ' Both surfaces get the same border, as with the grid setting.
    _chartGraphicsSurface.BorderLeft = nudBorderLeft.Value
    _chartGraphicsSurface.Invalidate()

    _frmPUChart.ChartGraphicsSurface.BorderLeft = nudBorderLeft.Value
    _frmPUChart.ChartGraphicsSurface.Invalidate()

  End Sub

  Private Sub Graph_SetBorderBottom()
    _chartGraphicsSurface.BorderBottom = nudBorderBottom.Value
    _chartGraphicsSurface.Invalidate()

    _frmPUChart.ChartGraphicsSurface.BorderBottom = nudBorderBottom.Value
    _frmPUChart.ChartGraphicsSurface.Invalidate()

  End Sub

#End Region
#End Region

#Region "Data Points Operations"
  Private Sub Graph_ClearDataPoints()

    ' Both surfaces are cleared, so neither chart keeps old points.
    _chartGraphicsSurface.DataPointsList_Series1.Clear()
    _chartGraphicsSurface.Invalidate()

    _frmPUChart.ChartGraphicsSurface.DataPointsList_Series1.Clear()
    _frmPUChart.ChartGraphicsSurface.Invalidate()

  End Sub
#End Region

#Region "Ranges"
  ''' <summary>
  ''' X runs from 0 to the selected material's length and Y from 0 to the resistance. Each range
  ''' then goes through ExtendRangeX or ExtendRangeY and nice scaling.
  ''' </summary>
  Private Sub Graph_SetXYAxisRange()

    Dim pintMaterialIndex As Integer = ComboBox_Materials_Resistivity.SelectedIndex

    Dim pdblXAxisScaleRangeMax_GraphUnits_Additional As Double = _TRCPlusEngine.MaterialCollection(pintMaterialIndex).Length
    Dim pdblXAxisScaleRangeMin_GraphUnits As Double
    Dim pdblXAxisScaleRangeMax_GraphUnits As Double
    Dim pdblYAxisScaleRangeMax_GraphUnits As Double
    Dim pdblYAxisScaleRangeMin_GraphUnits As Double

    ' X Range - starts at ZERO
    _chartGraphicsSurface.XAxis_RangeMin_GraphUnits = 0
    pdblXAxisScaleRangeMin_GraphUnits = _chartGraphicsSurface.XAxis_RangeMin_GraphUnits

    pdblXAxisScaleRangeMax_GraphUnits = CChartGraphicsSurface.ExtendRangeX(pdblXAxisScaleRangeMin_GraphUnits, pdblXAxisScaleRangeMax_GraphUnits_Additional)

    ' To set X to Nice Scale values
    _chartGraphicsSurface.SetNiceScaleX(pdblXAxisScaleRangeMin_GraphUnits, pdblXAxisScaleRangeMax_GraphUnits)

    ' Y Range (Linear scale)
    Dim pdblYAxis_TestMaxValue As Double = _dblCurrentResistanceResult_SingleTrace
    ' The structure type always comes from entry 0, while the length above comes from the selected
    ' material. A differential structure doubles the Y maximum to match the doubled point added by
    ' Graph_AddDataPoint_ResistanceAtLength.
    If StructureIsDifferential(_TRCPlusEngine.MaterialCollection(0).StructureType) = True Then
      pdblYAxis_TestMaxValue = _dblCurrentResistanceResult_SingleTrace * 2
    End If

    'Single TRACE ONLY
    ' Start the Y scale at ZERO - drop the negative range for straight TRC - the Y scale starts at ZERO now
    _chartGraphicsSurface.YAxis_RangeMin_GraphUnits = 0

    pdblYAxisScaleRangeMin_GraphUnits = _chartGraphicsSurface.YAxis_RangeMin_GraphUnits
    pdblYAxisScaleRangeMax_GraphUnits = pdblYAxis_TestMaxValue

    pdblYAxisScaleRangeMax_GraphUnits = CChartGraphicsSurface.ExtendRangeY(pdblYAxisScaleRangeMin_GraphUnits, _
                                                                           pdblYAxisScaleRangeMax_GraphUnits)

    ' To set Y to Nice Scale values
    _chartGraphicsSurface.SetNiceScaleY(pdblYAxisScaleRangeMin_GraphUnits, pdblYAxisScaleRangeMax_GraphUnits)

    ' The copy to _frmPUChart below comes after both SetNiceScale calls, so the large chart
    ' receives whatever values those calls leave on the main surface.
    _chartGraphicsSurface.Units = _TRCPlusEngine.Units

    ' Need to update previously created form instance
    _frmPUChart.ChartGraphicsSurface.Units = _TRCPlusEngine.Units

    ' Finally, copy ranges out to _frmPUChart
    _frmPUChart.ChartGraphicsSurface.TickSpacingX_GraphUnits = _chartGraphicsSurface.TickSpacingX_GraphUnits
    _frmPUChart.ChartGraphicsSurface.TickCountX = _chartGraphicsSurface.TickCountX
    _frmPUChart.ChartGraphicsSurface.XAxis_RangeMin_GraphUnits = _chartGraphicsSurface.XAxis_RangeMin_GraphUnits
    _frmPUChart.ChartGraphicsSurface.XAxis_RangeMax_GraphUnits = _chartGraphicsSurface.XAxis_RangeMax_GraphUnits

    _frmPUChart.ChartGraphicsSurface.TickSpacingY_GraphUnits = _chartGraphicsSurface.TickSpacingY_GraphUnits
    _frmPUChart.ChartGraphicsSurface.TickCountY = _chartGraphicsSurface.TickCountY
    _frmPUChart.ChartGraphicsSurface.YAxis_RangeMin_GraphUnits = _chartGraphicsSurface.YAxis_RangeMin_GraphUnits
    _frmPUChart.ChartGraphicsSurface.YAxis_RangeMax_GraphUnits = _chartGraphicsSurface.YAxis_RangeMax_GraphUnits

  End Sub

  ''' <summary>
  ''' Like Graph_SetXYAxisRange, except that X starts below zero. When an impedance has been
  ''' calculated, Y is placed around it instead of starting at zero.
  ''' </summary>
  Private Sub Graph_SetXYAxisRange_TDR_Mode()

    ' Gets Range Y value  for Z0, then multiplies it by 2, and adds on value of Zdiff 
    ' (actually, this is called "ZoZDiff" means "Z0" and "Zdiff" - they are one and the same)

    Dim pintMaterialIndex As Integer = ComboBox_Materials_Resistivity.SelectedIndex

    Dim pdblXAxisScaleRangeMax_GraphUnits_Additional As Double = _TRCPlusEngine.MaterialCollection(pintMaterialIndex).Length
    Dim pdblXAxisScaleRangeMin_GraphUnits_Additional As Double = 0
    Dim pdblXAxisScaleRangeMin_GraphUnits As Double
    Dim pdblXAxisScaleRangeMax_GraphUnits As Double
    Dim pdblYAxisScaleRangeMax_GraphUnits As Double
    Dim pdblYAxisScaleRangeMin_GraphUnits As Double

    ' We dont want to extend the X range by scaling the lengths in TDR mode - it will turn up as ZERO in all TDR charts!!!
    ' Instead, simply...

    Dim pdblLengthOneTenthAdditional As Double = (pdblXAxisScaleRangeMax_GraphUnits_Additional - pdblXAxisScaleRangeMin_GraphUnits_Additional) * 0.1

    ' X starts one tenth of the length below zero instead of at zero. Example: length 10 gives a
    ' minimum of -1, and ExtendRangeX then works from -1 and 10.
    pdblXAxisScaleRangeMin_GraphUnits = pdblXAxisScaleRangeMin_GraphUnits_Additional - pdblLengthOneTenthAdditional
    _chartGraphicsSurface.XAxis_RangeMin_GraphUnits = pdblXAxisScaleRangeMin_GraphUnits

    pdblXAxisScaleRangeMin_GraphUnits = _chartGraphicsSurface.XAxis_RangeMin_GraphUnits

    'Nice Scaling prepare max X =
    pdblXAxisScaleRangeMax_GraphUnits = CChartGraphicsSurface.ExtendRangeX(pdblXAxisScaleRangeMin_GraphUnits, pdblXAxisScaleRangeMax_GraphUnits_Additional)

    ' To set X to Nice Scale values
    _chartGraphicsSurface.SetNiceScaleX(pdblXAxisScaleRangeMin_GraphUnits, pdblXAxisScaleRangeMax_GraphUnits)

    ' Y Range (Linear scale)
    Dim pdblZ As Double = _TRCPlusEngine.MaterialCollection(0).CalculatedImpedance_ZoZDiff
    Dim pdblYAxis_TestMaxValue As Double = _dblCurrentResistanceResult_SingleTrace

    ' While the -9999 marker is present the impedance is ignored, and Y runs from zero to the
    ' resistance.
    If _TRCPlusEngine.MaterialCollection(0).CalculatedImpedance_ZoZDiff <> -9999 Then
      If StructureIsDifferential(_TRCPlusEngine.MaterialCollection(0).StructureType) = True Then
        pdblYAxis_TestMaxValue = _dblCurrentResistanceResult_SingleTrace * 2
      End If

      ' The Y minimum sits one tenth of the resistance below the impedance, and the maximum sits
      ' one full resistance above it. Example: impedance 50 and single-trace resistance 2 give
      ' 49.8 to 52 before the multiplier. A differential structure doubles the resistance to 4,
      ' which gives 49.6 to 54.

      ' Experiment to alter the Y minimum for TDR mode only
      _chartGraphicsSurface.YAxis_RangeMin_GraphUnits = pdblZ - (pdblYAxis_TestMaxValue * 0.1)

      pdblYAxisScaleRangeMin_GraphUnits = _chartGraphicsSurface.YAxis_RangeMin_GraphUnits
      pdblYAxisScaleRangeMax_GraphUnits = pdblZ + pdblYAxis_TestMaxValue

    Else
      ' Experiment to alter the Y minimum for TDR mode only
      _chartGraphicsSurface.YAxis_RangeMin_GraphUnits = 0
      pdblYAxisScaleRangeMin_GraphUnits = _chartGraphicsSurface.YAxis_RangeMin_GraphUnits

      pdblYAxisScaleRangeMax_GraphUnits = _chartGraphicsSurface.YAxis_RangeMin_GraphUnits + pdblYAxis_TestMaxValue


    End If

    ' Only the maximum is multiplied, so the impedance offset is scaled as well. A maximum of 52
    ' with a multiplier of 1.5 becomes 78, while the minimum stays at 49.8.
    pdblYAxisScaleRangeMax_GraphUnits = pdblYAxisScaleRangeMax_GraphUnits * _sngYScalingMultiplier

    pdblYAxisScaleRangeMax_GraphUnits = CChartGraphicsSurface.ExtendRangeY(pdblYAxisScaleRangeMin_GraphUnits, _
                                                                           pdblYAxisScaleRangeMax_GraphUnits)

    ' To set Y to Nice Scale values
    _chartGraphicsSurface.SetNiceScaleY(pdblYAxisScaleRangeMin_GraphUnits, pdblYAxisScaleRangeMax_GraphUnits)

    _chartGraphicsSurface.Units = _TRCPlusEngine.Units

    ' Need to update previously created form instance
    _frmPUChart.ChartGraphicsSurface.Units = _TRCPlusEngine.Units

    ' Finally, copy ranges out to _frmPUChart
    _frmPUChart.ChartGraphicsSurface.TickSpacingX_GraphUnits = _chartGraphicsSurface.TickSpacingX_GraphUnits
    _frmPUChart.ChartGraphicsSurface.TickCountX = _chartGraphicsSurface.TickCountX
    _frmPUChart.ChartGraphicsSurface.XAxis_RangeMin_GraphUnits = _chartGraphicsSurface.XAxis_RangeMin_GraphUnits
    _frmPUChart.ChartGraphicsSurface.XAxis_RangeMax_GraphUnits = _chartGraphicsSurface.XAxis_RangeMax_GraphUnits

    _frmPUChart.ChartGraphicsSurface.TickSpacingY_GraphUnits = _chartGraphicsSurface.TickSpacingY_GraphUnits
    _frmPUChart.ChartGraphicsSurface.TickCountY = _chartGraphicsSurface.TickCountY
    _frmPUChart.ChartGraphicsSurface.YAxis_RangeMin_GraphUnits = _chartGraphicsSurface.YAxis_RangeMin_GraphUnits
    _frmPUChart.ChartGraphicsSurface.YAxis_RangeMax_GraphUnits = _chartGraphicsSurface.YAxis_RangeMax_GraphUnits

  End Sub

  ''' <summary>
  ''' Computes the same Y range as Graph_SetXYAxisRange_TDR_Mode, but only for the main surface.
  ''' Because it calls SetNiceScaleY, it leaves that surface's Y scale changed, and the large chart
  ''' is not updated. Returns the resulting range.
  ''' </summary>
  Private Function Graph_TestYScaleAdjustment() As Double

    Dim pdblYAxisScaleRangeMin_GraphUnits As Double
    Dim pdblYAxisScaleRangeMax_GraphUnits As Double

    Dim pdblZ As Double = _TRCPlusEngine.MaterialCollection(0).CalculatedImpedance_ZoZDiff
    Dim pdblYAxis_TestMaxValue As Double = _dblCurrentResistanceResult_SingleTrace

    ' For differential, multiply Y Max by 2.0 to get correct range value
    If _TRCPlusEngine.MaterialCollection(0).CalculatedImpedance_ZoZDiff <> -9999 Then
      If StructureIsDifferential(_TRCPlusEngine.MaterialCollection(0).StructureType) = True Then
        pdblYAxis_TestMaxValue = _dblCurrentResistanceResult_SingleTrace * 2
      End If

      pdblYAxisScaleRangeMin_GraphUnits = pdblZ - (pdblYAxis_TestMaxValue * 0.1)
      pdblYAxisScaleRangeMax_GraphUnits = pdblZ + pdblYAxis_TestMaxValue

    Else
      pdblYAxisScaleRangeMin_GraphUnits = 0
      pdblYAxisScaleRangeMax_GraphUnits = pdblYAxisScaleRangeMin_GraphUnits + pdblYAxis_TestMaxValue

    End If


    pdblYAxisScaleRangeMax_GraphUnits = pdblYAxisScaleRangeMax_GraphUnits * _sngYScalingMultiplier

    pdblYAxisScaleRangeMax_GraphUnits = CChartGraphicsSurface.ExtendRangeY(pdblYAxisScaleRangeMin_GraphUnits, _
                                                                           pdblYAxisScaleRangeMax_GraphUnits)

    _chartGraphicsSurface.SetNiceScaleY(pdblYAxisScaleRangeMin_GraphUnits, pdblYAxisScaleRangeMax_GraphUnits)

    Return _chartGraphicsSurface.GetYRange_GraphUnits()

  End Function
#End Region

#Region "Add Data Points"

  ''' <summary>
  ''' Redraws the trace on both charts. Normal mode runs from the origin to (length, resistance); TDR
  ''' mode stays at the impedance Z from the X minimum to 0, then rises to Z plus the resistance
  ''' (doubled for a differential structure) at the length. Z is 0 while the impedance is -9999.
  ''' </summary>
  Private Sub Graph_Refresh()

    Graph_ClearDataPoints()

    ' A zero length, or a resistance that is zero or infinite (T1 or both widths 0), leaves no
    ' range to scale, so the charts stay empty until the values are valid again.
    Dim pdblLength As Double = _TRCPlusEngine.MaterialCollection(ComboBox_Materials_Resistivity.SelectedIndex).Length
    If Not (pdblLength > 0 AndAlso _dblCurrentResistanceResult_SingleTrace > 0 AndAlso Not Double.IsInfinity(_dblCurrentResistanceResult_SingleTrace)) Then
      Return
    End If

    If chkTDRMode.Checked Then
      Graph_SetXYAxisRange_TDR_Mode()

      Dim pdblZ As Double = _TRCPlusEngine.MaterialCollection(0).CalculatedImpedance_ZoZDiff
      If pdblZ = -9999 Then pdblZ = 0
      Dim pdblR As Double = _dblCurrentResistanceResult_SingleTrace
      If StructureIsDifferential(_TRCPlusEngine.MaterialCollection(0).StructureType) = True Then
        pdblR = pdblR * 2
      End If

      For Each surface As CChartGraphicsSurface In {_chartGraphicsSurface, _frmPUChart.ChartGraphicsSurface}
        surface.AddDataPoint_Series1(New PointF(surface.XAxis_RangeMin_GraphUnits, pdblZ))
        surface.AddDataPoint_Series1(New PointF(0, pdblZ))
        surface.AddDataPoint_Series1(New PointF(pdblLength, pdblZ + pdblR))
      Next
    Else
      Graph_SetXYAxisRange()

      _chartGraphicsSurface.AddPointAtOrigin_Series1(0, 0)
      _frmPUChart.ChartGraphicsSurface.AddPointAtOrigin_Series1(0, 0)
      Graph_AddDataPoint_ResistanceAtLength()
    End If

    ' New points start in light colours; with dark mode on they take the dark ones.
    If chkDarkMode.Checked Then chkDarkMode_CheckedChanged(chkDarkMode, EventArgs.Empty)

    _chartGraphicsSurface.Invalidate()
    _frmPUChart.ChartGraphicsSurface.Invalidate()

  End Sub

  ''' <summary>
  ''' Adds one point per call, at (length, resistance), to both surfaces.
  ''' </summary>
  Private Sub Graph_AddDataPoint_ResistanceAtLength()

    ' Adds a new data point for ResistanceAtLength, stored in  (_dblCurrentResistanceResult_SingleTrace)
    ' only 1 data point is required
    ' Y is oviously resistance (as stored above..) but X will be the current value of Length for the current material

    Dim pintMaterialIndex As Integer = ComboBox_Materials_Resistivity.SelectedIndex

    ' X Axis value
    Dim pdblXValue As Double = _TRCPlusEngine.MaterialCollection(pintMaterialIndex).Length

    Dim pdblYValue As Double = _dblCurrentResistanceResult_SingleTrace
    ' For differential modes, multiply the resistance by 2 to get the value to actually use for the Y axis
    If StructureIsDifferential(_TRCPlusEngine.MaterialCollection(0).StructureType) = True Then
      ' Doubled the same way the Y range is doubled in Graph_SetXYAxisRange, so the point stays
      ' inside the scale. PointF stores both coordinates as Single.
      pdblYValue = _dblCurrentResistanceResult_SingleTrace * 2
    End If

    ' Add the data point to the graph
    _chartGraphicsSurface.AddDataPoint_Series1(New PointF(pdblXValue, pdblYValue), False)

    ' Add the data point to the graph
    _frmPUChart.ChartGraphicsSurface.AddDataPoint_Series1(New PointF(pdblXValue, pdblYValue), False)

  End Sub
#End Region

#Region "Chart Controls"
  Private Sub chkTDRMode_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkTDRMode.CheckedChanged
    For Each surface As CChartGraphicsSurface In {_chartGraphicsSurface, _frmPUChart.ChartGraphicsSurface}
      surface.Alt_TDR_Mode = chkTDRMode.Checked
      If chkTDRMode.Checked Then
        surface.Set_YLabel_TDR_Mode()
      Else
        surface.Set_YLabel_Normal()
      End If
    Next
    Graph_Refresh()
  End Sub

  Private Sub btnYScaleUp_Click(sender As System.Object, e As System.EventArgs) Handles btnYScaleUp.Click
    Graph_ChangeYScale(0.1F)
  End Sub

  Private Sub btnYScaleDown_Click(sender As System.Object, e As System.EventArgs) Handles btnYScaleDown.Click
    Graph_ChangeYScale(-0.1F)
  End Sub

  Private Sub Graph_ChangeYScale(ByVal psngStep As Single)
    ' Below 1 the TDR maximum, impedance included, can fall under the minimum and leave no Y range.
    _sngYScalingMultiplier = Math.Max(1.0F, _sngYScalingMultiplier + psngStep)
    Graph_Refresh()
  End Sub

  Private Sub btnTDRViewHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnTDRViewHelp.Click
    Dim pfrmHelp As New frmTDRViewHelp
    pfrmHelp.ShowDialog(Me)
    pfrmHelp.Dispose()
  End Sub

  Private Sub chkTracking_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkTracking.CheckedChanged
    For Each surface As CChartGraphicsSurface In {_chartGraphicsSurface, _frmPUChart.ChartGraphicsSurface}
      surface.ShowTrackingDataPoint = chkTracking.Checked
      surface.Invalidate()
    Next
  End Sub

  Private Sub chkDarkMode_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDarkMode.CheckedChanged
    For Each surface As CChartGraphicsSurface In {_chartGraphicsSurface, _frmPUChart.ChartGraphicsSurface}
      If chkDarkMode.Checked Then
        surface.SetDarkModeColors()
      Else
        surface.SetLightModeColors()
      End If
      surface.Invalidate()
    Next
  End Sub

  Private Sub lblBorderLeft_Click(sender As System.Object, e As System.EventArgs) Handles lblBorderLeft.Click
    nudBorderLeft.Value = CDec(_sngDEFAULTBORDER_LEFT)
  End Sub

  Private Sub lblBorderBottom_Click(sender As System.Object, e As System.EventArgs) Handles lblBorderBottom.Click
    nudBorderBottom.Value = CDec(_sngDEFAULTBORDER_BOTTOM)
  End Sub

  Private Sub frmMain_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
    If _blnFormLoaded Then
      _chartGraphicsSurface.RecalibrateDataPointCoordinates()
    End If
  End Sub
#End Region

#Region "Debug Menu"
  Private Sub GraphShowTextRegionsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GraphShowTextRegionsToolStripMenuItem.Click
    For Each surface As CChartGraphicsSurface In {_chartGraphicsSurface, _frmPUChart.ChartGraphicsSurface}
      surface.ShowDebugTextRects = GraphShowTextRegionsToolStripMenuItem.Checked
      surface.Invalidate()
    Next
  End Sub

  Private Sub GraphShowDebugDataToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GraphShowDebugDataToolStripMenuItem.Click
    GraphShowDebugDataToolStripMenuItem.Checked = Not GraphShowDebugDataToolStripMenuItem.Checked
    For Each surface As CChartGraphicsSurface In {_chartGraphicsSurface, _frmPUChart.ChartGraphicsSurface}
      surface.DebugShowMouseAndGraphData = GraphShowDebugDataToolStripMenuItem.Checked
      surface.Invalidate()
    Next
  End Sub

  Private Sub GraphShowDatapointsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GraphShowDatapointsToolStripMenuItem.Click
    Dim pstrPoints As String = String.Join(vbCrLf, _chartGraphicsSurface.DataPointsList_Series1)
    Dim pfrmDebugPoints As New frmDebug(pstrPoints)
    pfrmDebugPoints.ShowDialog()
    pfrmDebugPoints.Dispose()
  End Sub

  ''' <summary>
  ''' The TDR trace starts at the impedance of entry 0; this sets that starting resistance by hand
  ''' and redisplays entry 0.
  ''' </summary>
  Private Sub GraphSetStartingResistanceToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GraphSetStartingResistanceToolStripMenuItem.Click
    Dim pstrValue As String = InputBox("Starting resistance (Ω)", , CStr(_TRCPlusEngine.MaterialCollection(0).CalculatedImpedance_ZoZDiff))
    If IsNumeric(pstrValue) Then
      _TRCPlusEngine.MaterialCollection(0).CalculatedImpedance_ZoZDiff = CDbl(pstrValue)
      PopulateMaterialsComboBox(0)
    End If
  End Sub
#End Region

End Class
