''' <summary>
''' Checks the main window's chart surface and its popup chart by driving the real frmMain through
''' AppHarness on a separate GUI thread. Each test starts a fresh window from DiffStart. It then
''' changes controls directly, clicks buttons with PerformClick, or raises protected event methods
''' through reflection. Series 1 of a chart is compared as one joined string. GetPopup reaches the
''' popup chart through a private field, and most tests expect the popup to mirror the main chart.
''' Forms opened by a click are handled in AnswerDialogs callbacks, which run while that click's
''' modal loop is still open.
''' </summary>
Public Class ChartTests

    ''' <summary>
    ''' These start arguments are expected to give a trace that ends at length 6000 with resistance
    ''' 1.0176, and a TDR baseline of 90 taken from ZDIFF.
    ''' </summary>
    Private Shared ReadOnly DiffStart As String() = {"SPLASHSCREEN=FALSE", "STRUCTURENUMBER=111", "CURRENTUNITS=MILS", "W1=7", "W2=6", "T1=1.2", "ZDIFF=90", "FD_LENGTHOFLINE=6000", "FD_TRACERESISTIVITY=1.68E-8"}

    Private Shared Function GetPopup(ByVal main As frmMain) As CChartGraphicsSurface
        ' The private field _frmPUChart is looked up by name, so renaming it in frmMain breaks
        ' every test that uses GetPopup.
        Dim popup As frmPopupChart = CType(GetType(frmMain).GetField("_frmPUChart", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main), frmPopupChart)
        Return popup.ChartGraphicsSurface
    End Function

    Private Shared Function Points(ByVal s As CChartGraphicsSurface) As String
        ' Each point's ToString is expected to read "X, Y" with four decimals. Joining the points
        ' with " | " lets a whole series be checked in one Assert.Equal.
        Return String.Join(" | ", s.DataPointsList_Series1)
    End Function

    ''' <summary>Paints until the left border stops growing; True when every point sits at its X on the chart's own scale.</summary>
    Private Shared Function PointsOnGrid(ByVal chart As CChartGraphicsSurface) As Boolean
        ' Painting can change BorderLeft, and a new border moves every point. The loop repaints
        ' until BorderLeft stays the same across one Refresh, so the check below sees the final
        ' layout.
        Dim border As Single
        Do
            border = chart.BorderLeft
            chart.Refresh()
        Loop Until chart.BorderLeft = border
        ' ConvertGraphUnitToPageUnit_X is private, so it is invoked by reflection. A point whose
        ' stored page X differs by 0.001 or more from a fresh conversion of its graph X was placed
        ' against an older scale.
        Dim toPage As Reflection.MethodInfo = GetType(CChartGraphicsSurface).GetMethod("ConvertGraphUnitToPageUnit_X", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return chart.DataPointsList_Series1.All(Function(p) Math.Abs(CDbl(toPage.Invoke(chart, {p.Coordinate_GraphUnit.X})) - p.Coordinate_PageUnit.X) < 0.001)
    End Function

    <Fact>
    Public Sub Normal_Trace_Runs_From_Origin_To_Resistance_On_Both_Charts()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = StartMainWindow(DiffStart)
                           ' The match is on the whole string, so the normal trace must have
                           ' exactly two points: the origin and (6000, 1.0176).
                           Assert.Equal("0.0000, 0.0000 | 6000.0000, 1.0176", Points(main._chartGraphicsSurface))
                           Assert.Equal(Points(main._chartGraphicsSurface), Points(GetPopup(main)))
                       End Sub)
    End Sub

    <Fact>
    Public Sub TDR_Mode_Shows_Impedance_Step_And_Switches_Back()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = StartMainWindow(DiffStart)
                           Assert.True(main.chkTDRMode.Enabled)
                           main.chkTDRMode.Checked = True
                           ' The same surface object is kept across the mode switch, so the later
                           ' asserts show that it is updated in place rather than replaced.
                           Dim chart As CChartGraphicsSurface = main._chartGraphicsSurface
                           Assert.True(chart.Alt_TDR_Mode AndAlso GetPopup(main).Alt_TDR_Mode)
                           Assert.StartsWith("Impedance", chart.YAxisLabelName)
                           Dim xMin As String = Format(chart.XAxis_RangeMin_GraphUnits, "0.0000")
                           ' TDR mode adds a lead-in point at the axis's left end and lifts Y by
                           ' the baseline: 90 at the start, and 90 + 1.0176 = 91.0176 at 6000.
                           ' xMin is read from the chart because the test does not fix where the
                           ' axis begins.
                           Assert.Equal(xMin & ", 90.0000 | 0.0000, 90.0000 | 6000.0000, 91.0176", Points(chart))
                           Assert.Equal(Points(chart), Points(GetPopup(main)))
                           main.chkTDRMode.Checked = False
                           Assert.False(chart.Alt_TDR_Mode)
                           Assert.StartsWith("Resistance", chart.YAxisLabelName)
                           ' Leaving TDR mode must drop the lead-in point and return to the two
                           ' points of the normal trace.
                           Assert.Equal(2, chart.DataPointsList_Series1.Count)
                       End Sub)
    End Sub

    <Fact>
    Public Sub Axis_Scale_Depends_On_The_Span_Not_On_Where_The_Axis_Starts()
        ' A span of 100 with at most 7 ticks is asserted to give a spacing of 20 and 5 ticks.
        Dim scale As New CNiceScale(0, 100, 7)
        Assert.Equal("20 5", scale.getTickSpacing() & " " & scale.getTickCount())
        RunOnGuiThread(Sub()
                           Dim chart As CChartGraphicsSurface = StartMainWindow(DiffStart)._chartGraphicsSurface
                           ' collides sets a Y range 2 units wide starting at min, with spacing
                           ' 0.5 and 4 ticks, and returns whether the Y labels would overlap.
                           Dim collides As Func(Of Double, Boolean) = Function(min)
                                                                          chart.YAxis_RangeMin_GraphUnits = min
                                                                          chart.YAxis_RangeMax_GraphUnits = min + 2
                                                                          chart.TickSpacingY_GraphUnits = 0.5
                                                                          chart.TickCountY = 4
                                                                          Return chart.CheckLabelCollision_YAxis()
                                                                      End Function
                           Assert.False(collides(0))
                           ' The same span starting at 90 instead of 0 must give the same answer.
                           Assert.False(collides(90))
                       End Sub)
    End Sub

    <Fact>
    Public Sub Y_Scale_Buttons_Change_TDR_Range_Down_To_The_Base_Scale()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = StartMainWindow(DiffStart)
                           main.chkTDRMode.Checked = True
                           Dim chart As CChartGraphicsSurface = main._chartGraphicsSurface
                           ' startMax is the TDR range the chart opens with. A Down press at this
                           ' point must leave it unchanged.
                           Dim startMax As Double = chart.YAxis_RangeMax_GraphUnits
                           main.btnYScaleDown.PerformClick()
                           Assert.Equal(startMax, chart.YAxis_RangeMax_GraphUnits)
                           main.btnYScaleUp.PerformClick()
                           Assert.True(chart.YAxis_RangeMax_GraphUnits > startMax)
                           ' A change of scale must reach the popup chart as well.
                           Assert.Equal(chart.YAxis_RangeMax_GraphUnits, GetPopup(main).YAxis_RangeMax_GraphUnits)
                           main.btnYScaleDown.PerformClick()
                           Assert.Equal(startMax, chart.YAxis_RangeMax_GraphUnits)
                       End Sub)
    End Sub

    <Fact>
    Public Sub TDR_Help_Window_Shows_Description_And_Copies_The_Link()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = StartMainWindow(DiffStart)
                           ' seen keeps every new form in the order the poll timer found it. The
                           ' help window must come first, and a fade message box must appear at
                           ' some point before the click's loop ends.
                           Dim seen As New List(Of Form)
                           AnswerDialogs(Sub() main.btnTDRViewHelp.PerformClick(),
                                         Sub(f)
                                             seen.Add(f)
                                             Dim help As frmTDRViewHelp = TryCast(f, frmTDRViewHelp)
                                             If help IsNot Nothing Then
                                                 Assert.False(String.IsNullOrEmpty(help.Label1.Text))
                                                 help.Button2.PerformClick()
                                                 ' Pumping lets any form opened by Button2 become
                                                 ' visible and be recorded before Button1 is pressed.
                                                 Pump()
                                                 help.Button1.PerformClick()
                                             End If
                                         End Sub)
                           Assert.IsType(Of frmTDRViewHelp)(seen(0))
                           Assert.Contains(seen, Function(f) TypeOf f Is frmFadeMsgBox)
                       End Sub)
    End Sub

    <Fact>
    Public Sub Tracking_Dark_Mode_And_Border_Labels_Reach_Both_Charts()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = StartMainWindow(DiffStart)
                           main.chkTracking.Checked = True
                           main.chkDarkMode.Checked = True
                           main.txtLength.Text = "5000"
                           ' The colour lives in a private field of each point, read by
                           ' reflection. With dark mode on, every point on both charts must be
                           ' Orange.
                           Dim colour As Reflection.FieldInfo = GetType(CChartDataPoint).GetField("_clrDataPoint_Normal", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                           For Each chart As CChartGraphicsSurface In {main._chartGraphicsSurface, GetPopup(main)}
                               Assert.True(chart.ShowTrackingDataPoint)
                               ' With tracking on, the last point must follow txtLength, so its X
                               ' reads 5000 rather than 6000.
                               Assert.Equal("5000.0000", chart.DataPointsList_Series1.Last().ToString().Split(","c)(0))
                               Assert.All(chart.DataPointsList_Series1, Sub(p) Assert.Equal(Color.Orange, colour.GetValue(p)))
                           Next
                           main.nudBorderLeft.Value = 40
                           main.nudBorderBottom.Value = 30
                           ' A click on either border label resets that border: left goes from 40
                           ' to 22 and bottom from 30 to 15. The popup must receive the new bottom
                           ' border too.
                           Raise(main.lblBorderLeft, "OnClick", EventArgs.Empty)
                           Raise(main.lblBorderBottom, "OnClick", EventArgs.Empty)
                           Assert.Equal(22D, main.nudBorderLeft.Value)
                           Assert.Equal(15D, main.nudBorderBottom.Value)
                           Assert.Equal(15.0F, GetPopup(main).BorderBottom)
                       End Sub)
    End Sub

    <Fact>
    Public Sub Resizing_The_Window_Moves_The_Points_With_The_Chart()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = StartMainWindow(DiffStart)
                           Dim last As CChartDataPoint = main._chartGraphicsSurface.DataPointsList_Series1.Last()
                           ' before holds the end point's page X now. After the window widens by
                           ' 200 and messages are pumped, the same point's X must be larger, so a
                           ' resize recomputes positions.
                           Dim before As Single = last.Coordinate_PageUnit.X
                           main.Width += 200
                           Pump()
                           Assert.True(last.Coordinate_PageUnit.X > before)
                       End Sub)
    End Sub

    <Fact>
    Public Sub Points_Stay_On_The_Grid_When_The_Left_Border_Grows()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = StartMainWindow(DiffStart)
                           Dim chart As CChartGraphicsSurface = main._chartGraphicsSurface
                           Assert.True(PointsOnGrid(chart))
                           Dim popupOnGrid As Boolean = False
                           ' The popup's check runs inside the callback, while the large chart is
                           ' still open. Closing it afterwards ends its modal loop so
                           ' AnswerDialogs can return.
                           AnswerDialogs(Sub() main.btnLargeChart.PerformClick(),
                                         Sub(f)
                                             popupOnGrid = PointsOnGrid(GetPopup(main))
                                             f.Close()
                                         End Sub)
                           Assert.True(popupOnGrid)
                           ' Each step that can change the left border or the scale is followed by
                           ' the grid check: a new border value, the label reset, one wheel notch
                           ' of zoom, and TDR mode.
                           main.nudBorderLeft.Value = 40
                           Assert.True(PointsOnGrid(chart))
                           Raise(main.lblBorderLeft, "OnClick", EventArgs.Empty)
                           Assert.True(PointsOnGrid(chart))
                           ' A delta of 120 is one wheel notch, given at page point (100, 100).
                           Raise(chart, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 100, 100, 120))
                           Assert.True(PointsOnGrid(chart))
                           main.chkTDRMode.Checked = True
                           Assert.True(PointsOnGrid(chart))
                       End Sub)
    End Sub

    <Fact>
    Public Sub Debug_Menu_Shows_Points_And_Sets_Starting_Resistance()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = StartMainWindow(DiffStart)
                           main.GraphShowTextRegionsToolStripMenuItem.PerformClick()
                           main.GraphShowDebugDataToolStripMenuItem.PerformClick()
                           ' Both menu items are clicked first, so their flags are checked
                           ' together: one on the main surface and one on the popup.
                           Assert.True(main._chartGraphicsSurface.ShowDebugTextRects AndAlso GetPopup(main).DebugShowMouseAndGraphData)
                           Dim shown As New List(Of String)
                           AnswerDialogs(Sub() main.GraphShowDatapointsToolStripMenuItem.PerformClick(),
                                         Sub(f)
                                             shown.Add(String.Join(" ", AllTexts(f)))
                                             f.Close()
                                         End Sub)
                           ' Show Datapoints must open exactly one form, and its texts must
                           ' include the end point.
                           Assert.Contains("6000.0000, 1.0176", shown.Single())
                           AnswerDialogs(Sub() main.GraphSetStartingResistanceToolStripMenuItem.PerformClick(),
                                         Sub(f)
                                             ' Single requires the dialog to contain exactly one
                                             ' TextBox; with none or several, the callback throws.
                                             AllControls(f).OfType(Of TextBox).Single().Text = "75"
                                             Press(f, "OK")
                                         End Sub)
                           ' Entering 75 must reach txtCalculatedImpedance. In TDR mode the trace
                           ' must then start at 75 instead of the baseline of 90.
                           Assert.Equal("75", main.txtCalculatedImpedance.Text)
                           main.chkTDRMode.Checked = True
                           Assert.Contains("0.0000, 75.0000", Points(main._chartGraphicsSurface))
                       End Sub)
    End Sub

    <Fact>
    Public Sub Grid_Large_Chart_And_Mouse_Zoom_Pan_Reset_Work()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = StartMainWindow(DiffStart)
                           main.chkShowGrid.Checked = False
                           Assert.False(main._chartGraphicsSurface.ShowGridLines OrElse GetPopup(main).ShowGridLines)
                           Dim popupShown As Boolean = False
                           AnswerDialogs(Sub() main.btnLargeChart.PerformClick(),
                                         Sub(f)
                                             ' popupShown becomes True only if the new form is the
                                             ' popup and its series ends at the main trace's end
                                             ' point.
                                             popupShown = TypeOf f Is frmPopupChart AndAlso Points(GetPopup(main)).EndsWith("6000.0000, 1.0176")
                                             f.Close()
                                         End Sub)
                           Assert.True(popupShown)

                           Dim chart As CChartGraphicsSurface = main._chartGraphicsSurface
                           Dim pan As Reflection.FieldInfo = GetType(CChartGraphicsSurface).GetField("_pntPanAmount", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                           Raise(chart, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 100, 100, 120))
                           ' A single notch must zoom to 1.2, compared to three decimals.
                           Assert.Equal(1.2F, chart.CurrentZoomValue, 3)
                           Raise(chart, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0))
                           ' A left-button drag from (100, 100) to (160, 130) must leave a
                           ' non-empty value in the private pan field.
                           Raise(chart, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 160, 130, 0))
                           Assert.NotEqual(PointF.Empty, CType(pan.GetValue(chart), PointF))
                           ' A middle-button press must reset both zoom and pan.
                           Raise(chart, "OnMouseDown", New MouseEventArgs(MouseButtons.Middle, 1, 100, 100, 0))
                           Assert.Equal(1.0F, chart.CurrentZoomValue)
                           Assert.Equal(PointF.Empty, CType(pan.GetValue(chart), PointF))
                       End Sub)
    End Sub

    <Fact>
    Public Sub Zero_Length_Or_Thickness_Leaves_The_Chart_Empty_Until_Valid()
        RunOnGuiThread(Sub()
                           Dim main As frmMain = StartMainWindow(DiffStart)
                           main.txtLength.Text = ""
                           ' Clearing the length box must turn it into "0", and a length of zero
                           ' must leave the chart without points.
                           Assert.Equal("0", main.txtLength.Text)
                           Assert.Empty(main._chartGraphicsSurface.DataPointsList_Series1)
                           main.txtLength.Text = "6000"
                           main.txtT1.Text = "0"
                           ' The thickness is set and then OnKeyUp is raised, as typing would. A
                           ' thickness of zero must empty the popup chart.
                           Raise(main.txtT1, "OnKeyUp", New KeyEventArgs(Keys.D0))
                           Assert.Empty(GetPopup(main).DataPointsList_Series1)
                           main.txtT1.Text = "1.2"
                           Raise(main.txtT1, "OnKeyUp", New KeyEventArgs(Keys.D2))
                           ' Setting the thickness back to 1.2 restores the original two points.
                           Assert.Equal("0.0000, 0.0000 | 6000.0000, 1.0176", Points(main._chartGraphicsSurface))
                       End Sub)
    End Sub

End Class
