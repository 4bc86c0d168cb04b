''' <summary>
''' Checks what the main window shows right after a start with positional arguments, with key=value
''' arguments for a differential pair, and with no arguments. Each test runs on the GUI thread and
''' reads result boxes, chart data or the focused control.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub V1_Si9000_Start_Shows_Resistance_And_Chart()
        RunOnGuiThread(Sub()
                           ' Half the CopperArgs length with double the resistivity leaves the
                           ' resistance at 0.5088; the voltage drop equals it, so the current in
                           ' use is 1.
                           Dim main As frmMain = StartMainWindow("NOSPLASH", "MILS", "7", "6", "1.2", "3000", "3.36E-8")
                           Assert.True(main.Visible)
                           Assert.Equal("0.5088", main.txtResistanceResult_SingleTrack.Text)
                           Assert.Equal("0.508782", main.txtVoltageDrop.Text)
                           Assert.Equal("7.0000", main.txtW1.Text)
                           Assert.Equal("3000.0000", main.txtLength.Text)
                           Assert.True(main.ComboBox_Materials_Resistivity.Items.Count > 1)
                           Assert.Equal(2, main._chartGraphicsSurface.DataPointsList_Series1.Count)
                       End Sub)
    End Sub

    <Fact>
    Public Sub V2_Si9000_Differential_Start_Shows_Impedance_And_Two_Tracks()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = StartMainWindow("SPLASHSCREEN=FALSE", "STRUCTURENUMBER=111", "CURRENTUNITS=MILS", "W1=7", "W2=6", "T1=1.2", "ZDIFF=90", "FD_LENGTHOFLINE=6000", "FD_TRACERESISTIVITY=1.68E-8")
                           Assert.Equal("90", main.txtCalculatedImpedance.Text)
                           Assert.Equal("(ZDiff)", main.lblCalculatedImpedance2.Text)
                           Assert.Equal("_si_material_diff.png", main.TRCPlusEngineRef.MaterialCollection(0).MaterialImageFileName)
                           Assert.Equal("0.5088", main.txtResistanceResult_SingleTrack.Text)
                           ' The two-track value is twice the single-track one: 2 × 0.5088 =
                           ' 1.0176.
                           Assert.Equal("1.0176", main.txtResistanceResult_TwoTrack.Text)
                           ' W1 on the differential picture (outside every single-ended region).
                           Raise(main.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 320, 240, 0))
                           Assert.Same(main.txtW1, main.ActiveControl)
                       End Sub)
    End Sub

    <Fact>
    Public Sub No_Arguments_Closes_The_Window_At_Once()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = StartMainWindow()
                           ' With no arguments the window must end up either disposed or hidden.
                           Assert.True(main.IsDisposed OrElse Not main.Visible)
                       End Sub)
    End Sub

End Class
