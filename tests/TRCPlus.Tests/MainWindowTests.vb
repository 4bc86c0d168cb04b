Imports System.Reflection

''' <summary>
''' Exercises the main calculator window in-process, checking results, key filters, units,
''' materials, precision, parameter-entry modes, picture clicks, colours, the collection check and
''' closing. Run gives each test new settings and builds the window on the GUI thread from
''' command-line style arguments, and the body then drives controls and reads their text. Refused
''' and Edit imitate keystrokes by raising the boxes' key handlers through Raise, and dialogs are
''' answered from callbacks passed to AnswerDialogs.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Default start-up arguments; the values match the W1, W2, T1, length and resistivity given by
    ''' name in the first test, and they give a single-track result of 0.5088.
    ''' </summary>
    Friend Shared ReadOnly Si9000 As String() = {"NOSPLASH", "MILS", "7", "6", "1.2", "6000", "1.68E-8"}

    ''' <summary>Starts the main window (Si9000 form unless other arguments are given) on new settings.</summary>
    Friend Shared Sub Run(ByVal body As Action(Of frmMain), ParamArray args() As String)
        If args.Length = 0 Then args = Si9000
        ' The new settings folder keeps a test from seeing another test's saved state.
        WithNewSettingsFolder(Sub(folder) RunOnGuiThread(Sub() body(StartMainWindow(args))))
    End Sub

    ''' <summary>Types a character into a box; True when the box's key filter refuses it.</summary>
    Private Shared Function Refused(ByVal box As TextBox, ByVal ch As Char) As Boolean
        ' If the key-press handler sets Handled, the box would not take the character.
        Dim e As New KeyPressEventArgs(ch)
        Raise(box, "OnKeyPress", e)
        Return e.Handled
    End Function

    ''' <summary>
    ''' The Backspace key-up makes the box react as it would after typing; the first test relies on
    ''' it to see an emptied W1 come back as 0.
    ''' </summary>
    Private Shared Sub Edit(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        Raise(box, "OnKeyUp", New KeyEventArgs(Keys.Back))
    End Sub

    <Fact>
    Public Sub Edits_Recalculate_Results_And_Chart()
        ' Halving the default 6000 length halves the result from 0.5088 to 0.2544, and two tracks
        ' give twice that.
        Run(Sub(main)
                Assert.True(Refused(main.txtW1, "a"c) AndAlso Refused(main.txtOperatingTempVal, "x"c))
                Assert.False(Refused(main.txtLength, "5"c))
                main.txtLength.Text = "3000"
                Assert.Equal("0.2544", main.txtResistanceResult_SingleTrack.Text)
                Assert.Equal("0.5088", main.txtResistanceResult_TwoTrack.Text)
                Assert.Equal("90", main.txtCalculatedImpedance.Text)
                main.txtOperatingTempVal.Text = "70"
                Assert.Equal("0.3035", main.txtResistanceResult_SingleTrack.Text)
                ' 0.606976 is 2 A times the unrounded single-track resistance, about 0.303488, not
                ' the displayed 0.3035.
                Edit(main.txtCurrent, "2")
                Assert.Equal("0.606976", main.txtVoltageDrop.Text)
                ' With W1 at 0 the result goes from 0.3035 to 0.6576, a factor of 6.5/3, which
                ' matches the mean of W1 and W2 falling from 6.5 to 3. The chart's last point is
                ' about twice that value at length 3000.
                Edit(main.txtW1, "")
                Assert.Equal("0", main.txtW1.Text)
                Assert.Equal("N/A", main.txtCalculatedImpedance.Text)
                Assert.Equal("0.6576", main.txtResistanceResult_SingleTrack.Text)
                Assert.Equal("3000.0000, 1.3151", main._chartGraphicsSurface.DataPointsList_Series1.Last().ToString())
            End Sub, "SPLASHSCREEN=FALSE", "STRUCTURENUMBER=111", "CURRENTUNITS=MILS", "W1=7", "W2=6", "T1=1.2", "ZDIFF=90", "FD_LENGTHOFLINE=6000", "FD_TRACERESISTIVITY=1.68E-8")
    End Sub

    <Fact>
    Public Sub Key_Filters_Allow_One_Separator_And_A_Minus_Only_For_Temperature()
        Run(Sub(main)
                Assert.True(Refused(main.txtW1, ","c))
                main.txtCurrent.Text = "2"
                Assert.False(Refused(main.txtCurrent, "."c))
                Assert.True(Refused(main.txtCurrent, "-"c))
                Assert.False(Refused(main.txtOperatingTempVal, "-"c))
            End Sub)
    End Sub

    <Fact>
    Public Sub Units_Convert_And_Material_List_Shows_The_Material()
        Run(Sub(main)
                ' Microns multiply lengths by 25.4 (7 becomes 177.80, 6000 becomes 152400.00),
                ' while the resistance stays at 0.5088.
                main.RadioButton_Unit_Micron.Checked = True
                Assert.Equal("177.80", main.txtW1.Text)
                Assert.Equal("152400.00", main.txtLength.Text)
                Assert.Equal("0.5088", main.txtResistanceResult_SingleTrack.Text)
                Dim before As Image = main.PictureBox1.Image
                ' Material 1's conductivity is the reciprocal of its 2.65E-08 resistivity. Its
                ' operating temperature equals the reference, so the result scales by 2.65/1.68,
                ' from 0.5088 to 0.8025.
                main.ComboBox_Materials_Resistivity.SelectedIndex = 1
                Assert.NotSame(before, main.PictureBox1.Image)
                Assert.Equal("2.65E-08 Ωm", main.txtResistivityVal.Text)
                Assert.Equal("3.774E+07 S/m", main.txtConductivityVal.Text)
                Assert.Equal("20 20 0.00429", main.txtRefTempVal.Text & " " & main.txtOperatingTempVal.Text & " " & main.txtCoefficientVal.Text)
                Assert.Equal("0.8025", main.txtResistanceResult_SingleTrack.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Decimal_Places_And_Individual_Or_Global_Parameter_Entry()
        Run(Sub(main)
                main.MenuItem_8_DP.PerformClick()
                Assert.Equal("0.50878154", main.txtResistanceResult_SingleTrack.Text)
                main.MenuItem_3_DP.PerformClick()
                Assert.Equal("0.509", main.txtResistanceResult_SingleTrack.Text)
                Assert.False(main.MenuItem_8_DP.Checked)
                Dim materials As CMaterial_Collection = main.TRCPlusEngineRef.MaterialCollection
                main.MenuItem_ParameterEntry_Individual.PerformClick()
                ' In individual mode a W1 of 14 is stored on material 0 only, so material 1 still
                ' shows its own 7.0000.
                Edit(main.txtW1, "14")
                main.txtOperatingTempVal.Text = "70"
                main.ComboBox_Materials_Resistivity.SelectedIndex = 1
                Assert.Equal("7.0000", main.txtW1.Text)
                Assert.Equal(14.0, materials(0).W1)
                ' Global mode writes one W1 to every material, while the temperature entered
                ' earlier stays on material 0.
                main.MenuItem_ParameterEntry_Global.PerformClick()
                Edit(main.txtW1, "10")
                Assert.True(materials.All(Function(m) m.W1 = 10))
                Assert.Equal(70.0, materials(0).OperatingTemperature)
            End Sub)
    End Sub

    <Fact>
    Public Sub Clicking_A_Dimension_On_The_Picture_Highlights_It_And_Selects_Its_Field()
        Run(Sub(main)
                ' Point (400, 210) lies on the W1 dimension, so focus and a full selection go to
                ' txtW1 and the private highlight flag is set. Point (5, 5) hits no dimension, and
                ' focus moves to the material list.
                Raise(main.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 400, 210, 0))
                Assert.Same(main.txtW1, main.ActiveControl)
                Assert.Equal(main.txtW1.TextLength, main.txtW1.SelectionLength)
                Assert.True(CBool(GetType(frmMain).GetField("_blnHighlightRegionW1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main)))
                Raise(main.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                Assert.Same(main.ComboBox_Materials_Resistivity, main.ActiveControl)
                Assert.Equal(0, main.txtW1.SelectionLength)
            End Sub)
    End Sub

    <Fact>
    Public Sub Background_Colour_Custom_From_The_Colour_Dialog_And_Default()
        Run(Sub(main)
                AnswerDialogs(Sub() main.MenuItem_BackgroundColourCustom.PerformClick(),
                              Sub(f)
                                  ' The dialog's host form keeps the ColorDialog in a private
                                  ' owner field, and setting Color there stands in for the user's
                                  ' pick.
                                  CType(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ColorDialog).Color = Color.Gold
                                  Press(f, "OK")
                              End Sub)
                Assert.Equal(Color.Gold, main.PictureBox1.BackColor)
                Assert.Equal(Color.Gold, main.TRCPlusEngineRef.MaterialImages.BgColor)
                main.MenuItem_BackgroundColourDefault.PerformClick()
                Assert.Equal(Color.AliceBlue, main.PictureBox1.BackColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub Check_Collection_Lists_Every_Material()
        Run(Sub(main)
                Dim lines As String() = Nothing
                AnswerDialogs(Sub() main.CheckCollectionToolStripMenuItem.PerformClick(),
                              Sub(f)
                                  ' The lines are copied before the form closes; each material
                                  ' gives one non-empty line that starts with UID|name|.
                                  lines = CType(f, frmDebug).txtDebug.Lines
                                  f.Close()
                              End Sub)
                Dim materials As CMaterial_Collection = main.TRCPlusEngineRef.MaterialCollection
                Assert.Equal(materials.Count, lines.Count(Function(l) l <> ""))
                Assert.StartsWith(materials(1).UID & "|" & materials(1).MaterialName & "|", lines(1))
            End Sub)
    End Sub

    <Fact>
    Public Sub Exit_And_Close_Button_End_The_Window_And_Write_The_Settings()
        Run(Sub(main)
                ' Deleting the file first means its presence afterwards shows that Exit wrote it.
                File.Delete(SettingsFile)
                main.MenuItem_Exit.PerformClick()
                Assert.True(main.IsDisposed AndAlso File.Exists(SettingsFile))
                main = StartMainWindow(Si9000)
                main.btnClose.PerformClick()
                Assert.True(main.IsDisposed)
            End Sub)
    End Sub

End Class
