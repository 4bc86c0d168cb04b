' Help dialog that fills its two labels from the TRCPlus string resources when it loads, then
' offers three actions: open a fixed support page in the default browser and close, copy that
' page's address to the clipboard and confirm with a fading message over the dialog, or simply
' close.
Imports System.Reflection
Public Class frmTDRViewHelp
    Private ReadOnly _myResources As Assembly = Assembly.Load("TRCPlus")
    Private _locStringResource As Resources.ResourceManager = New Resources.ResourceManager("TRCPlus.TRCStrings", _myResources)
    Private Sub frmTDRViewHelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = _locStringResource.GetString("_STR_TDR_VIEW_DESCRIPTION")
        Label2.Text = _locStringResource.GetString("_STR_TDR_VIEW_DESCRIPTION2")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("https://www.contoso.example/support/cits/AP8521.html")
        Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Clipboard.SetText("https://www.contoso.example/support/cits/AP8521.html")
        Display_FadeMessageBox(_locStringResource.GetString("_STR_URL_COPIED"))
    End Sub


    Public Sub Display_FadeMessageBox(ByVal strMessage As String)
        Dim frm1 As New frmFadeMsgBox(strMessage)
        frm1.FormBorderStyle = FormBorderStyle.None
        ' Manual start position is what lets the Location set below take effect.
        frm1.StartPosition = FormStartPosition.Manual
        ' Centres the message on this form: with X at 100, form width 400 and message width 200,
        ' Xpos = 100 + 200 - 100 = 200; the division gives a Double, so CType rounds it back to
        ' Integer.
        Dim Xpos As Integer = CType(Me.Location.X + (Me.Width / 2) - ((frm1.Width) / 2), Integer)
        Dim Ypos As Integer = CType(Me.Location.Y + (Me.Height / 2) - ((frm1.Height) / 2), Integer)
        frm1.Location = New Point(Xpos, Ypos)
        frm1.Show(Me)
    End Sub
End Class
