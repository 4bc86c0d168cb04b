''' <summary>
''' Checks that the main window's settings are written to the settings file and read back, by
''' driving the window through its controls inside a fresh settings folder. Most tests get their
''' folder and GUI thread through InNewFolder. The persistence test calls WithNewSettingsFolder
''' itself, because it needs two separate window starts with a file read between them. Starts use
''' CopperArgs, whose track gives a known resistance. Dialogs raised during a step are answered by
''' the callback passed to AnswerDialogs, and the tests read the message texts it returns.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Positional start arguments: no splash, mil units, W1 7, W2 6, T1 1.2, length 6000 and
    ''' resistivity 1.68E-8. Roughly ρ·L over the 6.5 × 1.2 = 7.8 square-mil section, this gives
    ''' about 0.5088 ohms, the value the tests expect at four places.
    ''' </summary>
    Private Shared ReadOnly CopperArgs() As String = {"NOSPLASH", "MILS", "7", "6", "1.2", "6000", "1.68E-8"}

    ''' <summary>Runs body on a GUI thread with a new settings folder, which body receives.</summary>
    Private Shared Sub InNewFolder(ByVal body As Action(Of String))
        WithNewSettingsFolder(Sub(folder) RunOnGuiThread(Sub() body(folder)))
    End Sub

    ''' <summary>
    ''' The first start: changes units, decimal places, parameter entry, background colour and
    ''' current, adds a material and closes through the window's Close button. Returns the colour.
    ''' </summary>
    Private Shared Function ChangeEverythingAndClose() As Integer
        ' Starts in mils, but the unit is switched to microns below, so stored values must be
        ' converted back at the next start.
        Dim main As frmMain = StartMainWindow(CopperArgs)
        main.RadioButton_Unit_Micron.PerformClick()
        main.MenuItem_7_DP.PerformClick()
        main.MenuItem_ParameterEntry_Individual.PerformClick()
        ' The custom colour dialog is answered by raising a click on its first SmallColorControl,
        ' found by type name, and then pressing OK.
        AnswerDialogs(Sub() main.MenuItem_BackgroundColourCustom.PerformClick(),
                      Sub(f)
                          Raise(AllControls(f).First(Function(c) c.GetType().Name = "SmallColorControl"), "OnClick", EventArgs.Empty)
                          Press(f, "OK")
                      End Sub)
        main.txtCurrent.Text = "2.5"
        ' A key-up for '5' follows the Text change so the window reacts as if the value had been
        ' typed; the reload expects 2.5 in the file.
        Raise(main.txtCurrent, "OnKeyUp", New KeyEventArgs(Keys.D5))
        ' Brass is added after the nine default materials, which is why the reload finds it at
        ' index 9.
        MaterialsTests.InEditor(Sub() main.MenuItem_EditMaterials.PerformClick(), Sub(g) MaterialsTests.AddMaterial(g, "Brass"))
        ' The colour is read while the window is still open and returned through the function
        ' name, because the window is closed next.
        ChangeEverythingAndClose = main.PictureBox1.BackColor.ToArgb()
        ' A locale whose decimal separator is a comma must not change what the file holds.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        ' Closing through btnClose is what writes the settings file the caller reads.
        main.btnClose.PerformClick()
    End Function

    <Fact>
    Public Sub Changes_Are_Still_There_At_The_Next_Start()
        Dim colour As Integer
        WithNewSettingsFolder(Sub(folder)
                                  RunOnGuiThread(Sub() colour = ChangeEverythingAndClose())
                                  ' Read between the two starts: the current is stored with a dot
                                  ' even though the first start closed under a comma locale.
                                  Assert.Contains("<CURRENT>2.5</CURRENT>", File.ReadAllText(SettingsFile))
                                  RunOnGuiThread(Sub()
                                                     ' The second start again passes mils, so values
                                                     ' saved in microns must convert back.
                                                     Dim main As frmMain = StartMainWindow(CopperArgs)
                                                     Assert.True(main.MenuItem_7_DP.Checked)
                                                     Assert.True(main.MenuItem_ParameterEntry_Individual.Checked)
                                                     Assert.Equal(colour, main.PictureBox1.BackColor.ToArgb())
                                                     Assert.Equal("2.5", main.txtCurrent.Text)
                                                     ' Seven places from the first start; at 2.5 amps the
                                                     ' drop is 2.5 × 0.5087815 = 1.271954.
                                                     Assert.Equal("0.5087815", main.txtResistanceResult_SingleTrack.Text)
                                                     Assert.Equal("1.271954", main.txtVoltageDrop.Text)
                                                     Assert.Equal("Brass", main.ComboBox_Materials_Resistivity.Items(9))
                                                     ' Gold was saved in microns (177.8); the start in mils brings it back to 7.
                                                     Assert.Equal(7, main.TRCPlusEngineRef.MaterialCollection(4).W1, 6)
                                                 End Sub)
                              End Sub)
        Assert.NotEqual(Color.AliceBlue.ToArgb(), colour)
    End Sub

    <Fact>
    Public Sub Unreadable_File_Gives_The_Message_Is_Kept_As_Backup_And_Only_Defaults_Are_Rebuilt()
        InNewFolder(Sub(folder)
                        ' A first start writes the defaults; that file, in millimetres, is cut off inside its fifth material.
                        Dim firstStart As New CTRCPlus_Engine()
                        ' Units become millimetres so that a rebuild to defaults can be told apart
                        ' from a load of this file.
                        Dim text As String = File.ReadAllText(SettingsFile).Replace("Thou_Mils", "Millimetre")
                        Dim fifth As Integer = -1
                        ' Each search starts one past the previous hit; starting from -1, the
                        ' first search begins at 0, and after five passes fifth is the start of
                        ' the fifth <MATERIAL>.
                        For i As Integer = 1 To 5
                            fifth = text.IndexOf("<MATERIAL>", fifth + 1)
                        Next
                        ' Keeping 40 characters past that tag leaves the fifth material unclosed.
                        text = text.Substring(0, fifth + 40)
                        File.WriteAllText(SettingsFile, text)
                        Dim main As frmMain = Nothing
                        ' OK answers the single read-error message; seen collects its text.
                        Dim seen As List(Of String) = AnswerDialogs(Sub() main = StartMainWindow(CopperArgs), Sub(m) Press(m, "OK"))
                        Assert.Contains(TRCStrings._STR_ERROR_READING_CONFIG_FILE, seen.Single())
                        ' Exactly one backup must sit next to the settings file, holding the cut
                        ' text unchanged.
                        Dim backup As String = Directory.GetFiles(Path.GetDirectoryName(SettingsFile), "trcplussconfig.cfg_bak*").Single()
                        Assert.Equal(text, File.ReadAllText(backup))
                        Dim rebuilt As String = File.ReadAllText(SettingsFile)
                        ' Splitting on the tag gives one more piece than there are matches, hence
                        ' the minus one. The rebuilt file holds the nine defaults, not the
                        ' readable four.
                        Assert.Equal(9, rebuilt.Split({"<MATERIAL>"}, StringSplitOptions.None).Length - 1)
                        Assert.Contains("<UNITS>Thou_Mils</UNITS>", rebuilt)
                        Assert.Equal(9, main.ComboBox_Materials_Resistivity.Items.Count)
                        ' Four places, the default, with the copper track's 0.5088 ohms.
                        Assert.Equal("0.5088", main.txtResistanceResult_SingleTrack.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Delete_Settings_File_On_Exit_Removes_It_When_The_Window_Closes()
        InNewFolder(Sub(folder)
                        Dim main As frmMain = StartMainWindow(CopperArgs)
                        ' Asks for confirmation once; Yes turns deletion on, but the file stays
                        ' until the window closes.
                        Assert.Single(AnswerDialogs(Sub() main.ToolStripMenuItem_DeleteSettingsFileOnExit.PerformClick(), Sub(m) Press(m, "Yes")))
                        Assert.True(File.Exists(SettingsFile))
                        main.btnClose.PerformClick()
                        Assert.False(File.Exists(SettingsFile))
                    End Sub)
    End Sub

    <Theory, InlineData("Yes"), InlineData("No")>
    Public Sub Legacy_File_Is_Offered_At_Start_Imported_When_Accepted_And_Renamed_Either_Way(ByVal answer As String)
        InNewFolder(Sub(folder)
                        ' A legacy-format file holding one material, Bronze, is placed in a
                        ' subfolder of the new settings folder.
                        Dim legacy As String = folder & "/Contoso/TRC/trcconfig.cfg"
                        Directory.CreateDirectory(Path.GetDirectoryName(legacy))
                        File.WriteAllText(legacy, "<TRC_MATERIAL_PROPERTIES><MATERIALS_SECTION><MATERIAL><NAME>Bronze</NAME><RESISTIVITY>0.00000005</RESISTIVITY>" &
                                          "<W1>7</W1><W2>6</W2><T1>1.2</T1><LENGTH>6000</LENGTH><IMAGE_NAME>_bronze.png</IMAGE_NAME></MATERIAL></MATERIALS_SECTION></TRC_MATERIAL_PROPERTIES>")
                        Dim main As frmMain = Nothing
                        Dim seen As List(Of String) = AnswerDialogs(Sub() main = StartMainWindow(CopperArgs), Sub(m) Press(m, answer))
                        Assert.Contains(TRCStrings._STR_PREVIOUS_TRC_FILE_FOUND2, seen.Single())
                        ' Only an accepted import adds Bronze, listed with an ' (import)' suffix.
                        Assert.Equal(answer = "Yes", main.ComboBox_Materials_Resistivity.Items.Contains("Bronze (import)"))
                        ' Either answer renames the legacy file to a single _bak_ copy in the same
                        ' folder.
                        Assert.False(File.Exists(legacy))
                        Assert.Single(Directory.GetFiles(Path.GetDirectoryName(legacy), "trcconfig.cfg_bak_*"))
                    End Sub)
    End Sub

End Class
