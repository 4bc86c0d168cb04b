''' <summary>
''' Modal dialog that asks for the trace resistivity, which the Si8000 argument forms do not pass.
''' The callers read txtResistivity.Text after ShowDialog returns.
''' </summary>
Public Class frmSi8000Resistivity
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' lblMessage1, lblMessage2, txtResistivity and btnOK are laid out by fixed pixel bounds in the
    ''' constructor. No designer file is involved, so any change to the layout is made in the
    ''' constructor code.
    ''' </summary>
    Friend WithEvents lblMessage1 As New Label
    Friend WithEvents lblMessage2 As New Label
    Friend WithEvents txtResistivity As New TextBox
    Friend WithEvents btnOK As New Button

    ''' <summary>
    ''' Both message texts are looked up by key in the TRCPlus.TRCStrings resources of this form's
    ''' assembly.
    ''' </summary>
    Private ReadOnly _locStringResource As New System.Resources.ResourceManager("TRCPlus.TRCStrings", GetType(frmSi8000Resistivity).Assembly)

    Public Sub New()
        Me.Text = My.Application.Info.Title
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(420, 150)

        lblMessage1.SetBounds(12, 12, 396, 36)
        lblMessage1.Text = _locStringResource.GetString("_STRSI800_NO_RESISTIVITY_MSG1")
        lblMessage2.SetBounds(12, 52, 396, 36)
        lblMessage2.Text = _locStringResource.GetString("_STRSI800_NO_RESISTIVITY_MSG2")
        txtResistivity.SetBounds(12, 100, 200, 24)
        ' The box starts with the copper default, so a caller that reads txtResistivity.Text after
        ' the user just presses OK gets that value back.
        txtResistivity.Text = CStr(mConstants.DEFAULT_RESISTIVITY_COPPER)
        btnOK.SetBounds(320, 98, 88, 28)
        btnOK.Text = "OK"
        ' Because the button carries DialogResult.OK, a click closes the modal dialog without a
        ' Click handler. AcceptButton below lets Enter do the same.
        btnOK.DialogResult = DialogResult.OK

        Me.Controls.AddRange(New Control() {lblMessage1, lblMessage2, txtResistivity, btnOK})
        Me.AcceptButton = btnOK
    End Sub

End Class
