Option Strict Off
Option Explicit On
Public Class frmCoefficientCalculator

    'Private member variables
    Private _clrUserInputFieldBGColor As System.Drawing.Color = System.Drawing.Color.FromArgb(230, 252, 230)
    Private _clrResultsFieldBGColor As System.Drawing.Color = System.Drawing.Color.FromArgb(240, 255, 255)
    Private _dblTCRResult As Double = 0.0
    Private _strFinalValidationErrorMessage As String = ""

    Private ReadOnly _myResources As System.Reflection.Assembly = System.Reflection.Assembly.Load("TRCPlus")
    ''' <summary>
    ''' GetString looks up keys in the TRCPlus.TRCStrings resources of the assembly loaded above.
    ''' </summary>
    Private _locStringResource As Resources.ResourceManager = New Resources.ResourceManager("TRCPlus.TRCStrings", _myResources)

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Set the background colors of input fields and output fields
        txtT1.BackColor = _clrUserInputFieldBGColor
        txtT2.BackColor = _clrUserInputFieldBGColor
        txtP1.BackColor = _clrUserInputFieldBGColor
        txtP2.BackColor = _clrUserInputFieldBGColor

        txtCoefficientResult.BackColor = _clrResultsFieldBGColor
        txtCoefficientResult_Percentage.BackColor = _clrResultsFieldBGColor
        txtCoefficientResult_PartsPerMillion.BackColor = _clrResultsFieldBGColor

        'Set the copytoClipboard ToolTip
        Me.ToolTip_CopyButton.SetToolTip(btnCopyRawValue, _locStringResource.GetString("_STR_COPY_RAW_VALUE"))

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculateTCR.Click

        ' All four validators run even after a failure, so every bad field turns red and is listed
        ' in one message.
        If ValidateAllFieldValues() = True Then

            ' The stored result keeps its sign: a resistance that falls as the temperature rises
            ' gives a negative coefficient. The copy button reads this field.
            _dblTCRResult = CalculateTCR()

            ' For 0.002 the three boxes show "0.00200", "0.200" and "2000.0".
            txtCoefficientResult.Text = Format(_dblTCRResult, "###0.00000")
            txtCoefficientResult_Percentage.Text = Format(_dblTCRResult * 100, "###0.000")
            txtCoefficientResult_PartsPerMillion.Text = Format(_dblTCRResult * 1000000, "###0.0")


        Else
            MsgBox(_strFinalValidationErrorMessage, MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        'clear current textbox values
        txtT1.Clear()
        txtP1.Clear()
        txtT2.Clear()
        txtP2.Clear()

        'reset default textbox values
        txtT1.Text = "0"
        txtP1.Text = "0"
        txtT2.Text = "0"
        txtP2.Text = "0"

        'clear results boxes
        txtCoefficientResult.Clear()
        txtCoefficientResult_Percentage.Clear()
        txtCoefficientResult_PartsPerMillion.Clear()

    End Sub

    Private Sub btnCopyRawValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyRawValue.Click
        Clipboard.Clear()
        ' Copies the full-precision Double, not the rounded text. It is zero until the first
        ' calculation and keeps the last result after Clear.
        Clipboard.SetText(_dblTCRResult.ToString)

        ShowFadeMsgBox(_locStringResource.GetString("_STR_COPIED_TO_CLIPBOARD"))
    End Sub

    Private Function CalculateTCR() As Double
        'This function returns a temperature coefficient of resistivity

        Dim dblT1 As Double 'Double Precision floating-point variables...
        Dim dblP1 As Double
        Dim dblT2 As Double
        Dim dblP2 As Double

        'CONVERT AND READ THE VALUE BEING INPUT
        dblT1 = txtT1.Text 'CONVERT AND READ THE VALUE BEING INPUT
        dblP1 = txtP1.Text 'CONVERT AND READ THE VALUE BEING INPUT
        dblT2 = txtT2.Text 'CONVERT AND READ THE VALUE BEING INPUT
        dblP2 = txtP2.Text 'CONVERT AND READ THE VALUE BEING INPUT

        ' Worked example: P1 = 100, P2 = 110, T1 = 20, T2 = 70 gives 10 / (100 * 50) = 0.002.
        ' These are Doubles, so a P1 of zero or equal temperatures would give Infinity or NaN
        ' rather than an exception; ValidateP1Field and ValidateT2Field refuse both.
        Return (dblP2 - dblP1) / (dblP1 * (dblT2 - dblT1))

    End Function
    Private Function ValidateAllFieldValues() As Boolean
        ' True means every field passed. Any failing validator sets it False.
        Dim blnAllValid As Boolean = True

        'Reset Error message
        _strFinalValidationErrorMessage = _locStringResource.GetString("_STR_INVALID_DATA_MESSAGE1") & ControlChars.NewLine & _
                                          _locStringResource.GetString("_STR_INVALID_DATA_MESSAGE2") & ControlChars.NewLine & ControlChars.NewLine


        If ValidateT1Field() = False Then
            blnAllValid = False

            _strFinalValidationErrorMessage += "- " & _locStringResource.GetString("_STR_T1") & ControlChars.NewLine
        End If

        'Check P1
        If ValidateP1Field() = False Then
            blnAllValid = False

            _strFinalValidationErrorMessage += "- " & _locStringResource.GetString("_STR_P1") & ControlChars.NewLine
        End If

        'Check T2
        If ValidateT2Field() = False Then
            blnAllValid = False

            _strFinalValidationErrorMessage += "- " & _locStringResource.GetString("_STR_T2") & ControlChars.NewLine
        End If

        'Check P2
        If ValidateP2Field() = False Then
            blnAllValid = False

            _strFinalValidationErrorMessage += "- " & _locStringResource.GetString("_STR_P2") & ControlChars.NewLine
        End If

        Return blnAllValid


    End Function

#Region "Number Validators"
    Public Function ValidateT1Field() As Boolean

        ' Pasted text does not go through the KeyPress filters, so this check still matters. A
        ' passing field gets its input colour back, clearing an earlier red mark.
        If IsNumeric(txtT1.Text) = False Then
            txtT1.BackColor = Color.FromArgb(255, 150, 150)
            Return False
        Else
            txtT1.BackColor = _clrUserInputFieldBGColor
            Return True
        End If

    End Function

    Public Function ValidateP1Field() As Boolean

        If IsNumeric(txtP1.Text) = False OrElse CDbl(txtP1.Text) = 0 Then
            txtP1.BackColor = Color.FromArgb(255, 150, 150)
            Return False
        Else
            txtP1.BackColor = _clrUserInputFieldBGColor
            Return True
        End If

    End Function

    Public Function ValidateT2Field() As Boolean

        If IsNumeric(txtT2.Text) = False OrElse (IsNumeric(txtT1.Text) AndAlso CDbl(txtT2.Text) = CDbl(txtT1.Text)) Then
            txtT2.BackColor = Color.FromArgb(255, 150, 150)
            Return False
        Else
            txtT2.BackColor = _clrUserInputFieldBGColor
            Return True
        End If

    End Function

    Public Function ValidateP2Field() As Boolean

        If IsNumeric(txtP2.Text) = False Then
            txtP2.BackColor = Color.FromArgb(255, 150, 150)
            Return False
        Else
            txtP2.BackColor = _clrUserInputFieldBGColor
            Return True
        End If

    End Function

#End Region

#Region " CUSTOM MSGBOXES"

    Public Sub ShowFadeMsgBox(ByVal pstrMessage As String)
        'This sub generates a modeless borderless form centred on this form

        Dim frmConfirmMsgBox As New frmFadeMsgBox(pstrMessage)

        'Modify form controls
        frmConfirmMsgBox.BackColor = Color.White
        frmConfirmMsgBox.FormBorderStyle = Windows.Forms.FormBorderStyle.None

        'set startposition -> Important really!
        frmConfirmMsgBox.StartPosition = FormStartPosition.Manual

        'calculate dialog position on screen
        Dim intPosX As Integer = Me.Location.X + (Me.Width / 2) - (frmConfirmMsgBox.Width / 2)
        Dim intPosY As Integer = Me.Location.Y + (Me.Height / 2) - (frmConfirmMsgBox.Height / 2)

        'display form
        frmConfirmMsgBox.Location = New System.Drawing.Point(intPosX, intPosY)
        ' Shown modeless with this form as owner, so it stays above this form without blocking it.
        frmConfirmMsgBox.Show(Me)
    End Sub

#End Region

#Region " INPUT KEY FILTERING FUNCTIONS"

    ''' <summary>This function neglects all irrelavent key data.
    ''' It returns TRUE if the character code is to be discarded, or FALSE if it is accepted.</summary>
    Private Function TrapKey(ByVal a_CharCode As String) As Boolean

        Dim blnTrapKey As Boolean = False

        ' a_CharCode holds the code as text; under Option Strict Off it is compared to these
        ' numbers numerically. Codes 1, 3, 22 and 24 are Ctrl+A, Ctrl+C, Ctrl+V and Ctrl+X. E, e
        ' and + allow exponent input such as 1.5E+3.
        If (a_CharCode >= Asc("0") And a_CharCode <= Asc("9")) Or
           (a_CharCode = System.Windows.Forms.Keys.Back) Or
           (a_CharCode = Asc(",")) Or
           (a_CharCode = Asc(".")) Or
           (a_CharCode = 1) Or
           (a_CharCode = 3) Or
           (a_CharCode = 22) Or
           (a_CharCode = 24) Or
           (a_CharCode = Asc("E")) Or
           (a_CharCode = Asc("e")) Or
           (a_CharCode = Asc("+")) Or (a_CharCode = Asc("-")) Then

            blnTrapKey = False
            GoTo TrapKeyExitProcedure

        ElseIf a_CharCode = System.Windows.Forms.Keys.Return Then
            'VALID CASES FOR THE USER PRESSING THE RETURN KEY

            blnTrapKey = False
            GoTo TrapKeyExitProcedure

        Else
            blnTrapKey = True
            GoTo TrapKeyExitProcedure

        End If

TrapKeyExitProcedure:
        Return blnTrapKey
    End Function

    Private Function TrapKey_Temperature(ByVal a_CharCode As String) As Boolean
        'This function accept a positive/Negative number and a decimal point.

        Dim blnTrapKey As Boolean = False

        ' Unlike TrapKey, this has no exponent letters or plus sign. Only digits, separators,
        ' minus and editing keys are accepted.
        If (a_CharCode >= Asc("0") And a_CharCode <= Asc("9")) Or _
           (a_CharCode = System.Windows.Forms.Keys.Back) Or _
           (a_CharCode = Asc(",")) Or _
           (a_CharCode = Asc(".")) Or _
           (a_CharCode = 1) Or _
           (a_CharCode = 3) Or _
           (a_CharCode = 22) Or _
           (a_CharCode = 24) Or _
           (a_CharCode = Asc("-")) Then

            blnTrapKey = False
            GoTo TrapKeyExitProcedure

        ElseIf a_CharCode = System.Windows.Forms.Keys.Return Then
            'VALID CASES FOR THE USER PRESSING THE RETURN KEY

            blnTrapKey = False
            GoTo TrapKeyExitProcedure

        Else
            blnTrapKey = True
            GoTo TrapKeyExitProcedure

        End If

TrapKeyExitProcedure:
        Return blnTrapKey
    End Function

#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#Region " TEXTBOX KEY PRESS ROUTINES "

    Private Sub txtT1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtT1.KeyPress
        ' Returning True marks the key handled, so the character never reaches the box.
        e.Handled = TrapKey_Temperature(CStr(AscW(e.KeyChar)))

        'Trap Enter Key
        If e.Handled = False Then
            If (e.KeyChar = ChrW(Keys.Return)) Then

            End If
        End If
    End Sub

    Private Sub txtT2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtT2.KeyPress
        e.Handled = TrapKey_Temperature(CStr(AscW(e.KeyChar)))

        'Trap Enter Key
        If e.Handled = False Then
            If (e.KeyChar = ChrW(Keys.Return)) Then

            End If
        End If
    End Sub
    Private Sub txtP1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtP1.KeyPress
        e.Handled = TrapKey(CStr(AscW(e.KeyChar)))

        'Trap Enter Key
        If e.Handled = False Then
            If (e.KeyChar = ChrW(Keys.Return)) Then

            End If
        End If
    End Sub

    Private Sub txtP2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtP2.KeyPress
        e.Handled = TrapKey(CStr(AscW(e.KeyChar)))

        'Trap Enter Key
        If e.Handled = False Then
            If (e.KeyChar = ChrW(Keys.Return)) Then

            End If
        End If
    End Sub

#End Region


End Class
