' Dialog form for editing a material's name, resistivity, conductivity, reference and operating
' temperatures, temperature coefficient and image. The constructor copies the caller's values into
' private fields and into the text boxes. While the user types, KeyPress handlers filter
' characters, KeyUp handlers keep resistivity and conductivity reciprocal, and TextChanged
' handlers recolour each field as it becomes valid or invalid. OK runs every validator and builds
' one combined message; only when all pass are the texts copied back into the fields and the form
' closed with DialogResult.OK, after which the caller reads the results through the public
' properties.
Option Explicit On
Imports System.Reflection
Imports System.Resources
Imports System.Timers

Public Class frmEditMaterial2
#Region "Member Variables"
    Private _strMaterialName As String = ""
    Private _dblResistivity As Double
    Private _dblConductivity As Double
    Private _dblReferenceTemperature As Double
    Private _dblOperatingTemperature As Double
    Private _dblTemperatureCoefficient As Double
    Private _strImageFileName As String
    ''' <summary>
    ''' Supplies images by name and generic image file names by index; the form only calls into it
    ''' and never replaces it after construction.
    ''' </summary>
    Private _materialImages As CImages

    ''' <summary>
    ''' Position used by the arrow buttons; it starts at 0 whatever image the constructor was given,
    ''' so the first arrow press moves relative to index 0, not to the image first shown.
    ''' </summary>
    Private imageIndex As Integer = 0

    ''' <summary>
    ''' Accumulates one line per failing field; ValidateAllFieldValues resets it before each OK
    ''' check, so lines appended by TextChanged validation while typing never reach the message box.
    ''' </summary>
    Private _strFinalValidationErrorMessage As String = ""
    ''' <summary>
    ''' Normal background for input fields; validators swap it for a pink error colour and restore
    ''' it when the field becomes valid.
    ''' </summary>
    Private _clrUserInputFieldBGColor As Color = Color.FromArgb(230, 252, 230)
    Private ReadOnly _myResources As Assembly = Assembly.Load("TRCPlus")
    ''' <summary>
    ''' Every user-visible message and the reserved material name are looked up by key from this
    ''' resource set, so the dialog text follows the resource culture.
    ''' </summary>
    Private _locStringResource As ResourceManager = New ResourceManager("TRCPlus.TRCStrings", _myResources)
#End Region

#Region "Properties"
    ''' <summary>
    ''' The file name changes immediately when an arrow is pressed, not in CommitValues, so a caller
    ''' reading this after Cancel still sees the last image chosen.
    ''' </summary>
    Public Property ImageFileName() As String
        Get
            Return _strImageFileName
        End Get
        Set(ByVal Value As String)
            _strImageFileName = Value
        End Set
    End Property

    Public Property TemperatureCoefficient() As Double
        Get
            Return _dblTemperatureCoefficient
        End Get
        Set(ByVal Value As Double)
            _dblTemperatureCoefficient = Value
        End Set
    End Property


    Public Property ReferenceTemperature() As Double
        Get
            Return _dblReferenceTemperature
        End Get
        Set(ByVal Value As Double)
            _dblReferenceTemperature = Value
        End Set
    End Property

    Public Property OperatingTemperature() As Double
        Get
            Return _dblOperatingTemperature
        End Get
        Set(ByVal Value As Double)
            _dblOperatingTemperature = Value
        End Set
    End Property


    Public Property Conductivity() As Double
        Get
            Return _dblConductivity
        End Get
        Set(ByVal Value As Double)
            _dblConductivity = Value
        End Set
    End Property

    Public Property Resistivity() As Double
        Get
            Return _dblResistivity
        End Get
        Set(ByVal Value As Double)
            _dblResistivity = Value
        End Set
    End Property

    Public Property MaterialName() As String
        Get
            Return _strMaterialName
        End Get
        Set(ByVal Value As String)
            _strMaterialName = Value
        End Set
    End Property
#End Region

#Region "Form Methods"
    ''' <summary>
    ''' Fields are set before any text box is filled because setting Text raises TextChanged, which
    ''' validates and recolours the box straight away.
    ''' </summary>
    Public Sub New(ByVal pstrMaterialName As String, ByVal pdblResistivity As Double, ByVal pdblConductivity As Double, ByVal pdblReferenceTemperature As Double,
                  ByVal pdblOperatingTemperature As Double, ByVal pdblTemperatureCoefficient As Double, ByVal pstrImageFileName As String,
                  ByVal pMaterialImages As CImages)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Transfer value from caller to internal values
        _strMaterialName = pstrMaterialName
        _dblResistivity = pdblResistivity
        _dblConductivity = pdblConductivity
        _dblReferenceTemperature = pdblReferenceTemperature
        _dblOperatingTemperature = pdblOperatingTemperature
        _dblTemperatureCoefficient = pdblTemperatureCoefficient
        _strImageFileName = pstrImageFileName
        _materialImages = pMaterialImages
        imageIndex = 0

        'Set background colors for user input fields
        txtMaterialName.BackColor = _clrUserInputFieldBGColor
        txtMaterialResistivity.BackColor = _clrUserInputFieldBGColor
        txtMaterialConductivity.BackColor = _clrUserInputFieldBGColor
        txtRefTemp.BackColor = _clrUserInputFieldBGColor
        txtOperatingTemp.BackColor = _clrUserInputFieldBGColor
        txtTempCoefficient.BackColor = _clrUserInputFieldBGColor

        'Set text
        txtMaterialName.Text = _strMaterialName
        ' Resistivity and conductivity use shared format strings while the temperatures and
        ' coefficient use plain CStr, so the two groups may show different precision.
        txtMaterialResistivity.Text = Format(_dblResistivity, _strRESISTIVITYFORMAT)
        txtMaterialConductivity.Text = Format(_dblConductivity, _strCONDUCTIVITYFORMAT)

        'Load values into GUI fields
        txtRefTemp.Text = CStr(_dblReferenceTemperature)
        txtOperatingTemp.Text = CStr(_dblOperatingTemperature)
        txtTempCoefficient.Text = CStr(_dblTemperatureCoefficient)

        ' Shows the image named by the caller; the arrows later switch to generic images chosen by
        ' index.
        DisplayImage()
    End Sub

    Private Sub DisplayImage()
        Dim a_bitmp_Image As Bitmap

        ' The image is cloned so the PictureBox holds the form's own bitmap, which is the one
        ' disposed on the next call.
        a_bitmp_Image = CType(_materialImages.GetImage_From_ImageName(_strImageFileName, True).Clone, Bitmap)
        ' Dispose the previous bitmap before replacing it so repeated arrow clicks do not keep old
        ' images alive.
        If PictureBox_MaterialImages.Image IsNot Nothing Then PictureBox_MaterialImages.Image.Dispose()
        PictureBox_MaterialImages.Image = a_bitmp_Image
    End Sub

#End Region

#Region "TextBox Validation Methods"
    ''' <summary>
    ''' Returns True for characters to reject, which the KeyPress handlers assign to e.Handled to
    ''' suppress them. The code arrives as a number, is converted to text by the call and back with
    ''' CDbl. Allowed: digits 48 to 57, Backspace 8, comma, point, Ctrl+A/C/V/X, E (69) and e (101)
    ''' for exponents, plus, minus and Enter 13. For example "x" is 120, matches nothing and returns
    ''' True, so it never reaches the box.
    ''' </summary>
    Private Function TrapKey(ByVal a_CharCode As String) As Boolean
        ' Function to screen keystrokes in the Keypress event of the GUI Text fields
        Dim Result As Boolean = False

        If CDbl(a_CharCode) >= CDbl(Keys.D0) And CDbl(a_CharCode) <= CDbl(Keys.D9) Then
            Result = False
        ElseIf CDbl(a_CharCode) = CDbl(Keys.Back) Then
            Result = False
        ElseIf CDbl(a_CharCode) = 44 Then    ' comma
            Result = False
        ElseIf CDbl(a_CharCode) = 46 Then    ' decimal point
            Result = False
        ElseIf CDbl(a_CharCode) = 1 Then     ' Ctrl+A
            Result = False
        ElseIf CDbl(a_CharCode) = 3 Then     ' Ctrl+C
            Result = False
        ElseIf CDbl(a_CharCode) = 22 Then    ' Ctrl+V
            Result = False
        ElseIf CDbl(a_CharCode) = 24 Then    ' Ctrl+X
            Result = False
        ElseIf CDbl(a_CharCode) = CDbl(Keys.E) Then
            Result = False
        ElseIf CDbl(a_CharCode) = 101 Then   ' lower case e
            Result = False
        ElseIf CDbl(a_CharCode) = 43 Then    ' plus sign
            Result = False
        ElseIf CDbl(a_CharCode) = 45 Then
            Result = False    '<----------- Added to allow minus signs
        ElseIf CDbl(a_CharCode) = CDbl(Keys.Enter) Then
            Result = False
        Else
            Result = True
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Same screen as TrapKey but without E, e and the plus sign, so temperatures accept digits,
    ''' separators, minus, Backspace, Enter and the clipboard shortcuts only.
    ''' </summary>
    Private Function TrapKey_Temperature(ByVal a_CharCode As String) As Boolean
        ' Function to screen keystrokes in the Keypress event of the GUI Text fields
        Dim Result As Boolean = False

        If CDbl(a_CharCode) >= CDbl(Keys.D0) And CDbl(a_CharCode) <= CDbl(Keys.D9) Then
            Result = False
        ElseIf CDbl(a_CharCode) = CDbl(Keys.Back) Then
            Result = False
        ElseIf CDbl(a_CharCode) = 44 Then    ' comma
            Result = False
        ElseIf CDbl(a_CharCode) = 46 Then    ' decimal point
            Result = False
        ElseIf CDbl(a_CharCode) = 1 Then     ' Ctrl+A
            Result = False
        ElseIf CDbl(a_CharCode) = 3 Then     ' Ctrl+C
            Result = False
        ElseIf CDbl(a_CharCode) = 22 Then    ' Ctrl+V
            Result = False
        ElseIf CDbl(a_CharCode) = 24 Then    ' Ctrl+X
            Result = False
        ElseIf CDbl(a_CharCode) = 45 Then
            Result = False    '<----------- Added to allow minus signs
        ElseIf CDbl(a_CharCode) = CDbl(Keys.Enter) Then
            Result = False
        Else
            Result = True
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Returns True only when all six field checks pass.
    ''' </summary>
    Private Function ValidateAllFieldValues() As Boolean
        ' Function to validate the data in each of the text fields of the dialog

        Dim blnResult As Boolean = True

        ' Add line to initial character string used to contain the final error message
        _strFinalValidationErrorMessage = _locStringResource.GetString("_STR_INVALID_DATA_MESSAGE1") & _
                                          System.Environment.NewLine & _locStringResource.GetString("_STR_INVALID_DATA_MESSAGE2") & _
                                          System.Environment.NewLine & System.Environment.NewLine

        ' Every validator runs, even after one fails, so all bad fields are highlighted and listed
        ' at once; the list follows this call order.
        If Not ValidateMaterialNameField() Then
            blnResult = False
        End If

        If Not ValidateResistivityField() Then
            blnResult = False
        End If

        If Not ValidateConductivityField() Then
            blnResult = False
        End If

        If Not ValidateRefTemperatureField() Then
            blnResult = False
        End If

        If Not ValidateOpTemperatureField() Then
            blnResult = False
        End If

        If Not ValidateTempCoefficientField() Then
            blnResult = False
        End If

        Return blnResult

    End Function

    ''' <summary>
    ''' An empty name or one equal to the reserved import name fails; the comparison lowercases both
    ''' sides, so "ABC" and "abc" are treated alike.
    ''' </summary>
    Public Function ValidateMaterialNameField() As Boolean
        Dim blnResult As Boolean = True

        ' Function to validate the materal name text field
        If txtMaterialName.TextLength = 0 Then
            txtMaterialName.BackColor = System.Drawing.Color.FromArgb(255, 150, 150)
            blnResult = False
            _strFinalValidationErrorMessage &= "- " & _locStringResource.GetString("_STR_MATERIAL_NAME") & _
                                                     " (" & _locStringResource.GetString("_STR_ENTER_MATERIAL_NAME") & ")" & System.Environment.NewLine
        ElseIf (txtMaterialName.Text.ToLower() = _locStringResource.GetString("_STR_MATERIAL_SI_IMPORT").ToLower()) Then
            ' Do not let the user use the Material name used for Save/Import purposes.
            txtMaterialName.BackColor = System.Drawing.Color.FromArgb(255, 150, 150)
            blnResult = False
            _strFinalValidationErrorMessage &= "- " & _locStringResource.GetString("_STR_MATERIAL_NAME") & _
                                                     " (" & _locStringResource.GetString("_STR_CANNOT_USE_RESERVED_SI9000_MATERIAL_NAME") & ")" & System.Environment.NewLine
        Else
            txtMaterialName.BackColor = _clrUserInputFieldBGColor
            blnResult = True
        End If

        Return blnResult
    End Function

    Public Function ValidateResistivityField() As Boolean
        ' IsNumeric accepts what CDbl can later convert, so CommitValues can parse a field only
        ' after this check has passed for it.
        If Not IsNumeric(txtMaterialResistivity.Text) Then
            txtMaterialResistivity.BackColor = System.Drawing.Color.FromArgb(255, 150, 150)
            _strFinalValidationErrorMessage &= "- " & _locStringResource.GetString("_STR_RESISTIVITY") & System.Environment.NewLine
            Return False
        Else
            txtMaterialResistivity.BackColor = _clrUserInputFieldBGColor
            Return True
        End If
    End Function

    Public Function ValidateConductivityField() As Boolean
        If Not IsNumeric(txtMaterialConductivity.Text) Then
            txtMaterialConductivity.BackColor = System.Drawing.Color.FromArgb(255, 150, 150)
            _strFinalValidationErrorMessage &= "- " & _locStringResource.GetString("_STR_CONDUCTIVITY") & System.Environment.NewLine
            Return False
        Else
            txtMaterialConductivity.BackColor = _clrUserInputFieldBGColor
            Return True
        End If
    End Function

    Public Function ValidateRefTemperatureField() As Boolean
        If Not IsNumeric(txtRefTemp.Text) Then
            txtRefTemp.BackColor = System.Drawing.Color.FromArgb(255, 150, 150)
            _strFinalValidationErrorMessage &= "- " & _locStringResource.GetString("_STR_REFERENCE_TEMP") & System.Environment.NewLine
            Return False
        Else
            txtRefTemp.BackColor = _clrUserInputFieldBGColor
            Return True
        End If
    End Function

    Public Function ValidateOpTemperatureField() As Boolean
        If Not IsNumeric(txtOperatingTemp.Text) Then
            txtOperatingTemp.BackColor = System.Drawing.Color.FromArgb(255, 150, 150)
            _strFinalValidationErrorMessage &= "- " & _locStringResource.GetString("_STR_OPERATING_TEMP") & System.Environment.NewLine
            Return False
        Else
            txtOperatingTemp.BackColor = _clrUserInputFieldBGColor
            Return True
        End If
    End Function

    Public Function ValidateTempCoefficientField() As Boolean
        If Not IsNumeric(txtTempCoefficient.Text) Then
            txtTempCoefficient.BackColor = System.Drawing.Color.FromArgb(255, 150, 150)
            _strFinalValidationErrorMessage &= "- " & _locStringResource.GetString("_STR_TEMP_COEFFICIENT") & System.Environment.NewLine
            Return False
        Else
            txtTempCoefficient.BackColor = _clrUserInputFieldBGColor
            Return True
        End If
    End Function
#End Region

#Region "OK and Cancel Button Methods"
    ''' <summary>
    ''' Called only after ValidateAllFieldValues has returned True, so each CDbl here converts text
    ''' already accepted by IsNumeric.
    ''' </summary>
    Private Sub CommitValues()
        'Assign values to Internal variables
        _strMaterialName = txtMaterialName.Text
        _dblResistivity = CDbl(txtMaterialResistivity.Text)
        _dblConductivity = CDbl(txtMaterialConductivity.Text)
        _dblReferenceTemperature = CDbl(txtRefTemp.Text)
        _dblOperatingTemperature = CDbl(txtOperatingTemp.Text)
        _dblTemperatureCoefficient = CDbl(txtTempCoefficient.Text)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' On failure the dialog stays open with invalid fields highlighted and the combined
        ' message shown; nothing is committed.
        If ValidateAllFieldValues() Then
            CommitValues()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox(_strFinalValidationErrorMessage, MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The fields keep their constructor values, except the image file name, which the arrows
        ' have already changed.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "Control Event Methods"
    Private Sub btnLeftArrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeftArrow.Click
        ' Steps back and wraps from the lower bound to the upper bound, so the images form a
        ' cycle.
        If imageIndex > _imageIndexMIN Then
            imageIndex -= 1
        ElseIf imageIndex = _imageIndexMIN Then
            imageIndex = _imageIndexMAX
        End If

        ' The new file name is stored before DisplayImage runs because DisplayImage reads the
        ' field.
        _strImageFileName = _materialImages.GetGenericImageFileName_From_Index(imageIndex, False)
        DisplayImage()
    End Sub

    Private Sub btnRightArrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRightArrow.Click
        ' Steps forward and wraps from the upper bound back to the lower bound.
        If imageIndex < _imageIndexMAX Then
            imageIndex += 1
        ElseIf imageIndex = _imageIndexMAX Then
            imageIndex = _imageIndexMIN
        End If

        _strImageFileName = _materialImages.GetGenericImageFileName_From_Index(imageIndex, False)
        DisplayImage()
    End Sub

    Private Sub txtMaterialResistivity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaterialResistivity.KeyPress
        ' Preview the Key being pressed
        e.Handled = TrapKey(AscW(e.KeyChar))
    End Sub

    ''' <summary>
    ''' KeyUp rather than TextChanged drives the recalculation: setting the other box's Text raises
    ''' only its TextChanged, so the two boxes cannot keep updating each other.
    ''' </summary>
    Private Sub txtMaterialResistivity_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMaterialResistivity.KeyUp
        CalculateConductivityFromResistivity()
    End Sub

    Private Sub txtMaterialConductivity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaterialConductivity.KeyPress
        e.Handled = TrapKey(AscW(e.KeyChar))
    End Sub

    Private Sub txtMaterialConductivity_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMaterialConductivity.KeyUp
        CalculateResistivityFromConductivity()
    End Sub

    ''' <summary>
    ''' Serves both temperature boxes with the stricter temperature filter.
    ''' </summary>
    Private Sub txtRefTemp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefTemp.KeyPress, txtOperatingTemp.KeyPress
        ' Preview the Key being pressed
        e.Handled = TrapKey_Temperature(AscW(e.KeyChar))
    End Sub

    ''' <summary>
    ''' Uses the general filter, so exponent notation such as 4E-3 can be typed here.
    ''' </summary>
    Private Sub txtTempCoefficient_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTempCoefficient.KeyPress
        ' Preview the Key being pressed
        e.Handled = TrapKey(AscW(e.KeyChar))
    End Sub
#End Region

#Region "Miscellaneous Methods"
    ''' <summary>
    ''' Conductivity is the reciprocal of resistivity: typing 2 yields 1 / 2 = 0.5, formatted into
    ''' the conductivity box. Non-numeric text leaves the other box unchanged.
    ''' </summary>
    Private Sub CalculateConductivityFromResistivity()
        Dim dblConductivity As Double

        If IsNumeric(txtMaterialResistivity.Text) Then
            ' The quotient goes through ToString and back to Double before formatting.
            dblConductivity = CDbl((1 / CDbl(txtMaterialResistivity.Text)).ToString)
            txtMaterialConductivity.Text = Format(dblConductivity, _strCONDUCTIVITYFORMAT)
        End If
    End Sub

    ''' <summary>
    ''' Inverse of CalculateConductivityFromResistivity: a conductivity of 4 gives a resistivity of
    ''' 0.25.
    ''' </summary>
    Private Sub CalculateResistivityFromConductivity()
        Dim dblResistivity As Double

        If IsNumeric(txtMaterialConductivity.Text) Then
            dblResistivity = CDbl((1 / CDbl(txtMaterialConductivity.Text)).ToString)
            txtMaterialResistivity.Text = Format(dblResistivity, _strRESISTIVITYFORMAT)
        End If
    End Sub

    ''' <summary>
    ''' Validation on each change recolours the field at once; the text it appends to the error
    ''' message is discarded by the next OK check.
    ''' </summary>
    Private Sub txtMaterialResistivity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaterialResistivity.TextChanged
        ValidateResistivityField()
    End Sub

    Private Sub txtMaterialConductivity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaterialConductivity.TextChanged
        ValidateConductivityField()
    End Sub

    ''' <summary>
    ''' One handler serves both temperature boxes and picks the validator by comparing the sender
    ''' with the operating temperature box.
    ''' </summary>
    Private Sub txtRefTemp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRefTemp.TextChanged, txtOperatingTemp.TextChanged
        If sender Is txtOperatingTemp Then
            ValidateOpTemperatureField()
        Else
            ValidateRefTemperatureField()
        End If
    End Sub

    Private Sub txtTempCoefficient_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTempCoefficient.TextChanged
        ValidateTempCoefficientField()
    End Sub
#End Region


    Private Sub lblTempCoefficient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTempCoefficient.Click

    End Sub

    Private Sub lblMaterialName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMaterialName.Click

    End Sub

    Private Sub frmEditMaterial2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
