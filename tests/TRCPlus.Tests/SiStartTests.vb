Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.ApplicationServices

Public Class SiStartTests

    ''' <summary>
    ''' Answers only the resistivity dialog by filling in the value and pressing OK; any other form
    ''' passed in is left unanswered.
    ''' </summary>
    Private Shared Sub EnterResistivity(ByVal f As Form, ByVal value As String)
        Dim dialog As frmSi8000Resistivity = TryCast(f, frmSi8000Resistivity)
        If dialog IsNot Nothing Then
            dialog.txtResistivity.Text = value
            dialog.btnOK.PerformClick()
        End If
    End Sub

    <Fact>
    Public Sub V1_Si8000_Start_Opens_In_Microns_With_First_Material_Resistivity()
        RunOnGuiThread(Sub()
                           ' Positional start in microns with no resistivity argument; no dialog
                           ' is answered, and the first material's resistivity is used.
                           Dim main As frmMain = StartMainWindow("NOSPLASH", "MICRONS", "178", "152", "30", "152400")
                           Assert.True(main.RadioButton_Unit_Micron.Checked)
                           ' Micron values show two decimals, while mil starts show four.
                           Assert.Equal("178.00", main.txtW1.Text)
                           Assert.Equal("152400.00", main.txtLength.Text)
                           Dim first As CMaterial = main.TRCPlusEngineRef.MaterialCollection(0)
                           ' The resistivity box uses the format 0.00#E-00 followed by ' Ωm'.
                           Assert.Equal(Format(first.Resistivity, "0.00#E-00") & " Ωm", main.txtResistivityVal.Text)
                           Assert.NotEqual("", main.txtResistanceResult_SingleTrack.Text)
                       End Sub)
    End Sub

    <Fact>
    Public Sub V2_Si8000_Start_Asks_For_Resistivity_And_Uses_It()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = Nothing
                           ' A key=value start without a trace resistivity key opens the
                           ' resistivity dialog once, and its answer becomes the first material's
                           ' resistivity.
                           Dim seen As List(Of String) = AnswerDialogs(
                               Sub() main = StartMainWindow("SPLASHSCREEN=FALSE", "STRUCTURENUMBER=11", "CURRENTUNITS=MILS", "W1=5", "W2=4.5", "T1=1.4", "ZO=50", "FD_LENGTHOFLINE=1000"),
                               Sub(f) EnterResistivity(f, "2E-08"))
                           Assert.Single(seen)
                           Assert.Equal(0.00000002, main.TRCPlusEngineRef.MaterialCollection(0).Resistivity)
                           ' About 2E-8 × 1000 mils over a (5 + 4.5) / 2 × 1.4 = 6.65 square-mil
                           ' section, giving about 0.1184 ohms.
                           Assert.Equal("0.1184", main.txtResistanceResult_SingleTrack.Text)
                           Assert.Equal("50", main.txtCalculatedImpedance.Text)
                       End Sub)
    End Sub

    <Fact>
    Public Sub Splash_Shows_First_And_Closes_Itself()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = Nothing
                           Dim splashes As Integer = 0
                           ' Counts the splash windows seen while starting; it must appear exactly
                           ' once and then close without being answered.
                           AnswerDialogs(Sub() main = StartMainWindow("SPLASH", "MILS", "7", "6", "1.2", "6000", "1.68E-8"),
                                         Sub(f) If TypeOf f Is frmSplashScreen Then splashes += 1)
                           Assert.Equal(1, splashes)
                           Assert.False(Application.OpenForms.OfType(Of frmSplashScreen).Any())
                           Assert.True(main.Visible)
                       End Sub)
    End Sub

    <Fact>
    Public Sub Unknown_Key_Gives_The_Message_And_The_Start_Goes_On()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = Nothing
                           Dim seen As List(Of String) = AnswerDialogs(
                               Sub() main = StartMainWindow("SPLASHSCREEN=FALSE", "STRUCTURENUMBER=11", "FOO=1", "W1=7", "W2=6", "T1=1.2", "ZO=50", "FD_LENGTHOFLINE=6000", "FD_TRACERESISTIVITY=1.68E-8"),
                               Sub(f) Press(f, "OK"))
                           Assert.Contains(seen, Function(s) s.Contains("Unknown argument in data."))
                           Assert.Equal("0.5088", main.txtResistanceResult_SingleTrack.Text)
                       End Sub)
    End Sub

    <Fact>
    Public Sub Second_Start_Hands_Its_Arguments_To_The_Running_Window()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = StartMainWindow("NOSPLASH", "MILS", "7", "6", "1.2", "6000", "1.68E-8")
                           Dim app As Global.TRCPlus.My.MyApplication = Global.TRCPlus.My.MyProject.Application
                           ' Calls the application's next-instance handler directly with the
                           ' arguments a second launch would pass; True asks for the running
                           ' window to come to the front.
                           Dim handOver = Sub(args As String()) app.Me_StartupNextInstance(app, New StartupNextInstanceEventArgs(New ReadOnlyCollection(Of String)(args), True))

                           ' A differential hand-over at twice the CopperArgs length, so the
                           ' single-track result doubles to 1.0176, and ZDIFF 90 is shown.
                           handOver({"SPLASHSCREEN=FALSE", "STRUCTURENUMBER=111", "CURRENTUNITS=MILS", "W1=7", "W2=6", "T1=1.2", "ZDIFF=90", "FD_LENGTHOFLINE=12000", "FD_TRACERESISTIVITY=1.68E-8"})
                           ' Pump runs before the checks so the hand-over's effects reach the
                           ' window.
                           Pump()
                           Assert.Equal("90", main.txtCalculatedImpedance.Text)
                           Assert.Equal("1.0176", main.txtResistanceResult_SingleTrack.Text)

                           ' A positional hand-over without resistivity brings up the dialog once;
                           ' half the length with double the resistivity (3000, 3.36E-8) gives the
                           ' same 0.5088.
                           Dim seen As List(Of String) = AnswerDialogs(Sub() handOver({"NOSPLASH", "MILS", "7", "6", "1.2", "3000"}), Sub(f) EnterResistivity(f, "3.36E-08"))
                           Assert.Single(seen)
                           Assert.Equal("0.5088", main.txtResistanceResult_SingleTrack.Text)
                           ' The positional form carries no impedance, so the earlier 90 is
                           ' replaced by N/A.
                           Assert.Equal("N/A", main.txtCalculatedImpedance.Text)
                       End Sub)
    End Sub

End Class
