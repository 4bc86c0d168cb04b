''' <summary>
''' Modeless note that shows a message, then fades out and closes itself.
''' </summary>
Public Class frmFadeMsgBox
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMessage As New Label
    Friend WithEvents tmrFade As New Timer

    Public Sub New(ByVal pstrMessage As String)
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(240, 60)

        lblMessage.Dock = DockStyle.Fill
        lblMessage.TextAlign = ContentAlignment.MiddleCenter
        lblMessage.Text = pstrMessage
        Me.Controls.Add(lblMessage)

        tmrFade.Interval = 1000
        tmrFade.Start()
    End Sub

    ''' <summary>
    ''' The message stays for the first tick, then fades in steps of a fifth and the form closes.
    ''' </summary>
    Private Sub tmrFade_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrFade.Tick
        tmrFade.Interval = 100
        Me.Opacity = Me.Opacity - 0.2
        If Me.Opacity <= 0.01 Then
            tmrFade.Stop()
            Me.Close()
        End If
    End Sub

End Class
