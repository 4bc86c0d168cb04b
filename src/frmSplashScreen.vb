''' <summary>
''' Splash screen shown modally at start; it closes itself after a short time.
''' </summary>
Public Class frmSplashScreen
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTitle As New Label
    Friend WithEvents tmrClose As New Timer

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.BackColor = Color.White
        Me.ClientSize = New Size(360, 140)

        lblTitle.Dock = DockStyle.Fill
        lblTitle.TextAlign = ContentAlignment.MiddleCenter
        lblTitle.Font = New Font("Arial", 14, FontStyle.Bold)
        lblTitle.Text = My.Application.Info.Title & " " & My.Application.Info.Version.ToString(3)
        Me.Controls.Add(lblTitle)

        ' The timer is started in the constructor, so the 1500 ms run from when the form is
        ' created, not from when it is first shown.
        tmrClose.Interval = 1500
        tmrClose.Start()
    End Sub

    Private Sub tmrClose_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrClose.Tick
        ' Stopping the timer first keeps a later Tick from calling Close again on a form that is
        ' already closing.
        tmrClose.Stop()
        Me.Close()
    End Sub

End Class
