Public Class frmAbout

    Private _strApplicationTitle As String
    Private _strApplicationVersion As String
    Private _strExecutablePath As String
    Private _strDOTNET_Version As String

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _strApplicationTitle = My.Application.Info.ProductName
        '
        ' Set the title of the form.
        '
        Me.Text = String.Format("About {0}", _strApplicationTitle)
        '
        ' Get version info
        '
        Dim strMinorVersion As String = ""
        '
        ' Hack to get 2-digit minor revisions.
        '
        If My.Application.Info.Version.Minor < 10 Then
            strMinorVersion = "0" & My.Application.Info.Version.Minor
        Else
            strMinorVersion = My.Application.Info.Version.Minor
        End If
        ' Concatenating numbers with & converts them to text, so no explicit ToString is needed.
        _strApplicationVersion = My.Application.Info.Version.Major & "." & strMinorVersion & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        '
        'Get executable path
        '
        _strExecutablePath = CStringFunctions.GetFileName_And_Ext_Only(Application.ExecutablePath)
        '
        ' Get .Net framework CLR version
        '
        _strDOTNET_Version = System.Environment.Version.ToString()

        ' Appending with &= relies on the label still holding its designer caption, which is true
        ' only because each new form instance starts from InitializeComponent.
        lblProductName.Text &= ": " & _strApplicationTitle
        lbProductVersion.Text &= ": " & _strApplicationVersion
        lblExecutablePath.Text &= ": " & _strExecutablePath
        lblCopyright.Text = My.Application.Info.Copyright & " "
        lblDotNetFramework.Text &= ": " & _strDOTNET_Version


    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub linkLabel_Polar_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabel_Polar.LinkClicked
        ' Process.Start with a web address leaves it to the system's default handler, normally the
        ' browser.
        System.Diagnostics.Process.Start("http://www.northwind-devices.example")
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("https://www.ibiblio.org/kuphaldt/electricCircuits/DC/DC_12.html#xtocid96865")
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        System.Diagnostics.Process.Start("http://hyperphysics.phy-astr.gsu.edu/hbase/Tables/rstiv.html")
    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.engineeringtoolbox.com/resistivity-conductivity-d_418.html")
    End Sub
End Class
