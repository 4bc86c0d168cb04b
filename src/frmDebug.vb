''' <summary>
''' Debug window that shows the text it is given, such as the material collection.
''' </summary>
Public Class frmDebug
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtDebug As New TextBox

    Public Sub New(ByVal pstrText As String)
        Me.Text = "Debug"
        Me.ClientSize = New Size(900, 400)

        txtDebug.Multiline = True
        txtDebug.ReadOnly = True
        txtDebug.ScrollBars = ScrollBars.Both
        txtDebug.WordWrap = False
        txtDebug.Dock = DockStyle.Fill
        txtDebug.Text = pstrText
        Me.Controls.Add(txtDebug)
    End Sub

End Class
