' A modal dialog that collects a new material's name, resistivity, conductivity, reference and
' operating temperatures, temperature coefficient and a picture choice. Keystroke filters limit
' what can be typed into the numeric boxes, and KeyUp handlers keep resistivity and conductivity
' as reciprocals of each other. Add runs every field check and builds one combined error message.
' Only when all checks pass does CommitValues turn the text into the backing fields, which the
' caller reads through the public properties after the dialog returns OK. The arrow buttons step
' an index through the generic image names supplied by the shared CImages object and redraw the
' picture box.
#Region " Imports "

Imports System.Resources
Imports System.Reflection

#End Region

Public Class frmAddNewMaterial

#Region " Variable Declarations "

    ''' <summary>
    ''' Stays empty until CommitValues runs, and CommitValues only runs after Add passes validation,
    ''' so a cancelled dialog leaves UID blank.
    ''' </summary>
    Private _strUID As String = ""
    Private _strMaterialName As String = ""             ' Text Box »»»»»»»»»»»»»»»» Material Name
    Private _dblResistivity As Double                   ' Text Box »»»»»»»»»»»»»»»» Electrical Resistivity @ 20°C
    Private _dblConductivity As Double                  ' Text Box »»»»»»»»»»»»»»»» Electrical Conductivity @ 20°C
    Private _dblReferenceTemperature As Double         ' Text Box »»»»»»»»»»»»»»»» Reference Temperature @ 20°C
    Private _dblOperatingTemperature As Double         ' Text Box »»»»»»»»»»»»»»»» Operating Temperature @ 20°C
    Private _dblTemperatureCoefficient As Double        ' Text Box »»»»»»»»»»»»»»»» Temperature Coefficient
    ''' <summary>
    ''' Kept current by the constructor and both arrow handlers, not by CommitValues, so it already
    ''' holds the displayed image's name when Add is pressed.
    ''' </summary>
    Private _strImageFileName As String                 ' images file name for all material images
    Private _materialImages As TRCPlus.CImages
    Private imageIndex As Integer = 0
    ''' <summary>
    ''' Reset with a header at the start of each ValidateAllFieldValues call, then appended to by
    ''' each failing field check.
    ''' </summary>
    Private _strFinalValidationErrorMessage As String = ""
    ''' <summary>
    ''' Background restored on a field once it validates, replacing the red it gets on failure.
    ''' </summary>
    Private _clrUserInputFieldBGColor As Color = Color.FromArgb(230, 252, 230)

    ''' <summary>
    ''' Loaded by assembly name; the resource manager below reads every user-facing validation
    ''' string from the TRCStrings resources in it.
    ''' </summary>
    Private ReadOnly _myResources As Assembly = Assembly.Load("TRCPlus")
    Dim _locStringResource As New System.Resources.ResourceManager("TRCPlus.TRCStrings", _myResources)

#End Region

#Region " Properties "

    Public ReadOnly Property UID As String
        Get
            Return _strUID
        End Get
    End Property

    Public Property MaterialName As String
        Get
            Return _strMaterialName
        End Get
        Set(ByVal Value As String)
            _strMaterialName = Value
        End Set
    End Property

    Public Property Resistivity As Double
        Get
            Return (_dblResistivity)
        End Get
        Set(ByVal Value As Double)
            _dblResistivity = Value
        End Set
    End Property

    Public Property Conductivity As Double
        Get
            Return _dblConductivity
        End Get
        Set(ByVal Value As Double)
            _dblConductivity = Value
        End Set
    End Property

    Public Property ReferenceTemperature As Double
        Get
            Return _dblReferenceTemperature
        End Get
        Set(ByVal Value As Double)
            _dblReferenceTemperature = Value
        End Set
    End Property

    Public Property OperatingTemperature As Double
        Get
            Return _dblOperatingTemperature
        End Get
        Set(ByVal Value As Double)
            _dblOperatingTemperature = Value
        End Set
    End Property

    Public Property TemperatureCoefficient As Double
        Get
            Return (_dblTemperatureCoefficient)
        End Get
        Set(ByVal Value As Double)
            _dblTemperatureCoefficient = Value
        End Set
    End Property

    Public Property ImageFileName As String
        Get
            Return Me._strImageFileName
        End Get
        Set(ByVal Value As String)
            Me._strImageFileName = Value
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' The image object is only stored, never reassigned, so the ByRef makes no difference here.
    ''' The text boxes are seeded with numeric defaults so a user can press Add straight away and
    ''' pass every IsNumeric check.
    ''' </summary>
    Public Sub New(ByRef pMaterialImages As CImages)
        ' This call is required by the designer.
        InitializeComponent()

        '' Assign image class to a global variable for future usage »»»»»»»»»»»»»»»»»»»»»»»»
        _materialImages = pMaterialImages

        ' Add any initialization after the InitializeComponent() call.
        Me.txtMaterialName.Text = ""
        ' CStr formats with the current culture, so the decimal separator shown matches what
        ' IsNumeric and CDbl expect later.
        Me.txtMaterialResistivity.Text = CStr(1.23E-08)
        Me.txtMaterialConductivity.Text = CStr(83330000)
        Me.txtRefTemp.Text = CStr(DEFAULT_REFERENCETEMPERATURE)
        Me.txtOperatingTemp.Text = CStr(DEFAULT_OPERATINGTEMPERATURE)
        Me.txtTempCoefficient.Text = CStr(0.0036)

        '' Initialize variables »»»»»»»»»»»»»»»»»»»»»»»»
        Me.imageIndex = 0
        '' Give PictureBox_MaterialImages the name of first random material transparent image »»»»»»»»»»»»»»»»
        Me._strImageFileName = _materialImages.GetGenericImageFileName_From_Index(imageIndex, False)

        '' Draw selected image to PictureBox_MaterialImages »»»»»»»»»»»»»»»»»
        DisplayImage()
    End Sub

    ''' <summary>
    ''' Must be called after every change to _strImageFileName, or the picture box keeps showing the
    ''' previous image.
    ''' </summary>
    Private Sub DisplayImage()
        '' Get the image from the class »»»
        Me.PictureBox_MaterialImages.Image = Me._materialImages.GetImage_From_ImageName(Me._strImageFileName, True)
    End Sub

#Region " Input Value Validation Methods "

    ''' <summary>
    ''' Returns True to suppress a key. The string argument is compared against integer cases, so
    ''' "57" matches 48 To 57 and "65" falls to Case Else and is trapped. Only single characters are
    ''' filtered, so text such as "1.2.3" or "e-" can still be typed; the IsNumeric checks at Add
    ''' time reject it.
    ''' </summary>
    Private Shared Function TrapKey(ByVal a_CharCode As String) As Boolean
        TrapKey = False
        ' 0 to 9 = 48 to 57
        ' , = 44
        ' . = 46
        ' Backspace = 8
        ' Alt-240 = 13 (Carriage Return)
        '   Need to allow + and - in case of scientific notation.
        '   Also need to allow e and E for Alt key trapping for scientific notation
        Select Case a_CharCode
            Case 48 To 57, 8, 44, 46, 1, 3, 22, 24, 69, 101, 43, 45 : TrapKey = False
            Case 13 : TrapKey = False
            Case Else : TrapKey = True
        End Select
    End Function

    ''' <summary>
    ''' Same scheme as TrapKey, but 43, 69 and 101 are missing from the allowed list, so a plus sign
    ''' and the exponent letters are suppressed while the minus sign (45) still passes for
    ''' temperatures below zero.
    ''' </summary>
    Private Shared Function TrapKey_Temperature(ByVal a_CharCode As String) As Boolean
        TrapKey_Temperature = False
        ' 0 to 9 = 48 to 57
        ' , = 44
        ' . = 46
        ' - = 45
        ' Backspace = 8
        ' Alt-240 = 13 (Carriage Return)
        '   Specifically do not allow e and E for Alt key trapping for scientific notation
        Select Case a_CharCode
            Case 48 To 57, 8, 44, 46, 1, 3, 22, 24, 45 : TrapKey_Temperature = False
            Case 13 : TrapKey_Temperature = False
            Case Else : TrapKey_Temperature = True
        End Select
    End Function

    ''' <summary>
    ''' Each check is called on its own line rather than joined with AndAlso, so every field is
    ''' evaluated even after one fails. All bad fields turn red and each adds its line to the
    ''' message, in this order.
    ''' </summary>
    Private Function ValidateAllFieldValues() As Boolean
        Dim bValidateAllFields As Boolean = True

        Me._strFinalValidationErrorMessage = Me._locStringResource.GetString("_STR_INVALID_DATA_MESSAGE1") & vbNewLine & Me._locStringResource.GetString("_STR_INVALID_DATA_MESSAGE2") & vbNewLine & vbNewLine

        If Me.ValidateMaterialNameField() = False Then
            bValidateAllFields = False
        End If

        If Me.ValidateResistivityField() = False Then
            bValidateAllFields = False
        End If

        If Me.ValidateConductivityField() = False Then
            bValidateAllFields = False
        End If

        If Me.ValidateRefTemperatureField() = False Then
            bValidateAllFields = False
        End If

        If Me.ValidateOpTemperatureField() = False Then
            bValidateAllFields = False
        End If

        If Me.ValidateTempCoefficientField() = False Then
            bValidateAllFields = False
        End If

        Return bValidateAllFields
    End Function
#End Region


#Region " Methods for 'Material Name' Text Box "

    ''' <summary>
    ''' Fails on empty text, or on a name equal (case-insensitively, via ToLower on both sides) to
    ''' the reserved import name from resources. For example, typing the reserved name in different
    ''' capitals still fails.
    ''' </summary>
    Public Function ValidateMaterialNameField() As Boolean
        Dim bValidateMaterialNameField As Boolean = True

        If Me.txtMaterialName.TextLength = 0 Then
            Me.txtMaterialName.BackColor = System.Drawing.Color.FromArgb(255, 150, 150) ' Red
            bValidateMaterialNameField = False
            Me._strFinalValidationErrorMessage += "- " & Me._locStringResource.GetString("_STR_MATERIAL_NAME") & " (" & Me._locStringResource.GetString("_STR_ENTER_MATERIAL_NAME") & ")" & System.Environment.NewLine
        ElseIf Me.txtMaterialName.Text.ToLower = Me._locStringResource.GetString("_STR_MATERIAL_SI_IMPORT").ToLower Then
            Me.txtMaterialName.BackColor = System.Drawing.Color.FromArgb(255, 150, 150) ' Red
            bValidateMaterialNameField = False
            Me._strFinalValidationErrorMessage += "- " & Me._locStringResource.GetString("_STR_MATERIAL_NAME") & " (" & Me._locStringResource.GetString("_STR_CANNOT_USE_RESERVED_SI9000_MATERIAL_NAME") & ")" & System.Environment.NewLine
        Else
            Me.txtMaterialName.BackColor = Me._clrUserInputFieldBGColor
            bValidateMaterialNameField = True
        End If

        Return bValidateMaterialNameField
    End Function
#End Region

#Region " Methods for 'Resistivity' Text Box "

    ''' <summary>
    ''' IsNumeric accepts scientific notation such as "1.23E-08", which is why TrapKey lets through
    ''' e, E, + and -. Any text IsNumeric rejects would make CDbl throw in CommitValues, so this
    ''' check guards that conversion.
    ''' </summary>
    Public Function ValidateResistivityField() As Boolean
        Dim bValidateResistivityField As Boolean = True


        If IsNumeric(Me.txtMaterialResistivity.Text) = False Then
            Me.txtMaterialResistivity.BackColor = System.Drawing.Color.FromArgb(255, 150, 150) ' Red
            Me._strFinalValidationErrorMessage += "- " & Me._locStringResource.GetString("_STR_RESISTIVITY") + System.Environment.NewLine
            bValidateResistivityField = False
        Else
            Me.txtMaterialResistivity.BackColor = Me._clrUserInputFieldBGColor
            bValidateResistivityField = True
        End If
        Return bValidateResistivityField
    End Function
#End Region

#Region " Methods for 'Conductivity' Text Box "

    ''' <summary>
    ''' Same pattern as the resistivity check; the two values are validated independently, so one
    ''' can pass and the other fail even though KeyUp normally keeps them linked.
    ''' </summary>
    Public Function ValidateConductivityField() As Boolean
        Dim bValidateConductivityField As Boolean = True


        If IsNumeric(Me.txtMaterialConductivity.Text) = False Then
            Me.txtMaterialConductivity.BackColor = System.Drawing.Color.FromArgb(255, 150, 150) ' Red
            Me._strFinalValidationErrorMessage += "- " & Me._locStringResource.GetString("_STR_CONDUCTIVITY") + System.Environment.NewLine
            bValidateConductivityField = False
        Else
            Me.txtMaterialConductivity.BackColor = Me._clrUserInputFieldBGColor
            bValidateConductivityField = True
        End If

        Return bValidateConductivityField
    End Function
#End Region

#Region " Methods for 'Reference Temperature' Text Box "

    ''' <summary>
    ''' Guards the CDbl conversion of the reference temperature in CommitValues.
    ''' </summary>
    Public Function ValidateRefTemperatureField() As Boolean
        Dim bValidateTemperatureField As Boolean = True

        If IsNumeric(Me.txtRefTemp.Text) = False Then
            Me.txtRefTemp.BackColor = System.Drawing.Color.FromArgb(255, 150, 150) ' Red
            Me._strFinalValidationErrorMessage += "- " & Me._locStringResource.GetString("_STR_REFERENCE_TEMP") + System.Environment.NewLine
            bValidateTemperatureField = False
        Else
            Me.txtRefTemp.BackColor = Me._clrUserInputFieldBGColor
            bValidateTemperatureField = True
        End If
        Return bValidateTemperatureField
    End Function
#End Region

#Region " Methods for 'Operating Temperature' Text Box "

    ''' <summary>
    ''' Guards the CDbl conversion of the operating temperature in CommitValues.
    ''' </summary>
    Public Function ValidateOpTemperatureField() As Boolean
        Dim bValidateTemperatureField As Boolean = True

        If IsNumeric(Me.txtOperatingTemp.Text) = False Then
            Me.txtOperatingTemp.BackColor = System.Drawing.Color.FromArgb(255, 150, 150) ' Red
            Me._strFinalValidationErrorMessage += "- " & Me._locStringResource.GetString("_STR_OPERATING_TEMP") + System.Environment.NewLine
            bValidateTemperatureField = False
        Else
            Me.txtOperatingTemp.BackColor = Me._clrUserInputFieldBGColor
            bValidateTemperatureField = True
        End If
        Return bValidateTemperatureField
    End Function
#End Region

#Region " Methods for Temperature Coefficient"

    ''' <summary>
    ''' Typed through TrapKey, not TrapKey_Temperature, so exponent notation such as "3.6E-3" is
    ''' allowed here.
    ''' </summary>
    Public Function ValidateTempCoefficientField() As Boolean
        Dim bValidateTempCoeffField As Boolean = True

        If IsNumeric(Me.txtTempCoefficient.Text) = False Then
            Me.txtTempCoefficient.BackColor = System.Drawing.Color.FromArgb(255, 150, 150) ' Red
            Me._strFinalValidationErrorMessage += "- " & Me._locStringResource.GetString("_STR_TEMP_COEFFICIENT") + System.Environment.NewLine
            bValidateTempCoeffField = False
        Else
            Me.txtTempCoefficient.BackColor = Me._clrUserInputFieldBGColor
            bValidateTempCoeffField = True
        End If
        Return bValidateTempCoeffField
    End Function

#End Region


    ''' <summary>
    ''' Precondition: ValidateAllFieldValues has returned True, since each CDbl below throws on text
    ''' IsNumeric would reject. A new UID is generated on every call.
    ''' </summary>
    Private Sub CommitValues()
        '' Generate unique UID »»»»»»»»»»»»»»»»»»»»»»»»»»»»»
        _strUID = CGenericMethods.GenerateUniqueID

        '' Change string to properties variable »»»»»»»»»»»»»»»»»»»»»»»»»»»»»
        Me._strMaterialName = Me.txtMaterialName.Text
        Me._dblResistivity = CDbl(Me.txtMaterialResistivity.Text)
        Me._dblConductivity = CDbl(Me.txtMaterialConductivity.Text)
        Me._dblReferenceTemperature = CDbl(Me.txtRefTemp.Text)
        Me._dblOperatingTemperature = CDbl(Me.txtOperatingTemp.Text)
        Me._dblTemperatureCoefficient = CDbl(Me.txtTempCoefficient.Text)
    End Sub

#End Region

#Region " Button Clicks "

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' On failure the form stays open with the red fields, so the user can correct them and
        ' press Add again; the message is rebuilt from scratch each time.
        If Me.ValidateAllFieldValues() = True Then
            '' Change string to properties variable. This action must be place before this.DialogResult = DialogResult.OK »»»»»»»»»»»»»»»»»»»»»»»»»»»»»
            Me.CommitValues()
            ' Setting DialogResult on a modal form ends ShowDialog, so the caller can read the
            ' properties right away; that is why CommitValues must come first.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox(Me._strFinalValidationErrorMessage, MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub btnLeftArrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeftArrow.Click
        ' Decrements until the minimum and then jumps to the maximum; the right arrow mirrors
        ' this, so both directions cycle through the same closed range.
        If imageIndex > _imageIndexMIN Then
            imageIndex -= 1
        ElseIf imageIndex = _imageIndexMIN Then
            ' Indices wrap from 0 to 10, so the picker cycles through 11 images.
            imageIndex = _imageIndexMAX
        End If
        Me._strImageFileName = _materialImages.GetGenericImageFileName_From_Index(imageIndex, False)
        DisplayImage()
    End Sub

    Private Sub btnRightArrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRightArrow.Click
        If imageIndex < _imageIndexMAX Then
            imageIndex += 1
        ElseIf imageIndex = _imageIndexMAX Then
            imageIndex = _imageIndexMIN
        End If
        Me._strImageFileName = _materialImages.GetGenericImageFileName_From_Index(imageIndex, False)
        DisplayImage()
    End Sub

    ''' <summary>
    ''' Closing a modal form without setting DialogResult makes ShowDialog return Cancel, and the
    ''' backing fields keep their defaults because CommitValues never ran.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

#End Region

#Region " Textbox Keys Press/Up Methods "

    Private Sub txtMaterialName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaterialName.KeyPress
    End Sub

    Private Sub txtMaterialResistivity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaterialResistivity.KeyPress
        ' AscW gives the UTF-16 code of the typed character; setting Handled to True stops it from
        ' reaching the text box.
        e.Handled = TrapKey(CStr(AscW(e.KeyChar)))
    End Sub

    Private Sub txtMaterialResistivity_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMaterialResistivity.KeyUp
        ' KeyUp fires for every key release, including arrows and Backspace, so the conductivity
        ' box is rewritten after each keystroke. Assigning Text in code raises no KeyUp on the
        ' other box, so the two handlers do not trigger each other in a loop.
        Call CalculateConductivityFromResistivity()
    End Sub

    Private Sub txtMaterialConductivity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaterialConductivity.KeyPress
        e.Handled = TrapKey(CStr(AscW(e.KeyChar)))
    End Sub

    Private Sub txtMaterialConductivity_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMaterialConductivity.KeyUp
        Call CalculateResistivityFromConductivity()
    End Sub

    Private Sub txtRefTemp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefTemp.KeyPress
        e.Handled = TrapKey_Temperature(CStr(AscW(e.KeyChar)))
    End Sub

    Private Sub txtOperatingTemp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOperatingTemp.KeyPress
        e.Handled = TrapKey_Temperature(CStr(AscW(e.KeyChar)))
    End Sub

    Private Sub txtTempCoefficient_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTempCoefficient.KeyPress
        e.Handled = TrapKey(CStr(AscW(e.KeyChar)))
    End Sub

    ''' <summary>
    ''' Conductivity is the reciprocal of resistivity. For example, "1.23E-08" gives 1 / 1.23E-08 ≈
    ''' 81300813, which is then shown through the conductivity format string. Non-numeric text such
    ''' as a lone "e" leaves the other box unchanged.
    ''' </summary>
    Private Sub CalculateConductivityFromResistivity()
        Dim dblConductivity As Double
        If IsNumeric(Me.txtMaterialResistivity.Text) Then
            ' The quotient is converted to text and back to Double, so the value passed to Format
            ' is whatever the round trip through ToString and CDbl produces.
            dblConductivity = CDbl(((1 / CDbl(Me.txtMaterialResistivity.Text)).ToString))
            Me.txtMaterialConductivity.Text = Format(dblConductivity, _strCONDUCTIVITYFORMAT)
        End If
    End Sub

    ''' <summary>
    ''' The inverse of CalculateConductivityFromResistivity. For example, a conductivity of 83330000
    ''' gives 1 / 83330000 ≈ 1.2E-08, which is shown through the resistivity format string.
    ''' </summary>
    Private Sub CalculateResistivityFromConductivity()
        Dim dblResistivity As Double
        If IsNumeric(Me.txtMaterialConductivity.Text) Then
            dblResistivity = CDbl(((1 / CDbl(Me.txtMaterialConductivity.Text)).ToString))
            Me.txtMaterialResistivity.Text = Format(dblResistivity, _strRESISTIVITYFORMAT)
        End If
    End Sub


#End Region

End Class
