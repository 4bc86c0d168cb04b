''' <summary>
''' Drives the materials editor from the main window and checks that adding, editing, copying,
''' duplicating and deleting materials update both the engine's material collection and the main
''' window's material list and result. OnCopper starts each test with material 2 selected, whose
''' 1.68E-8 resistivity keeps the result at 0.5088, so later values can be compared against it.
''' InEditor, OnRow, Edit and AddMaterial are nested AnswerDialogs callbacks: each ignores forms of
''' other types, fills the form it expects and presses a button. The strings returned from message
''' boxes answered with Press are asserted on after the editor closes.
''' </summary>
Public Class MaterialsTests

    ''' <summary>Starts the main window on copper (0.5088 Ω) with a new settings folder.</summary>
    Private Shared Sub OnCopper(ByVal body As Action(Of frmMain))
        WithNewSettingsFolder(Sub(folder) RunOnGuiThread(Sub()
                                                             ' These are the same positional arguments as the
                                                             ' main-window default, so selecting copper
                                                             ' reproduces the 0.5088 single-track result.
                                                             Dim main As frmMain = StartMainWindow("NOSPLASH", "MILS", "7", "6", "1.2", "6000", "1.68E-8")
                                                             main.ComboBox_Materials_Resistivity.SelectedIndex = 2
                                                             body(main)
                                                         End Sub))
    End Sub

    ''' <summary>Opens the materials editor, runs the steps in it and closes it with its Close button.</summary>
    Friend Shared Sub InEditor(ByVal open As Action, ByVal steps As Action(Of frmGridMaterials))
        AnswerDialogs(open, Sub(f)
                                ' The callback can also be handed other forms, such as message
                                ' boxes raised inside steps. Only the editor itself is driven, and
                                ' its Close button ends the outer AnswerDialogs.
                                Dim g As frmGridMaterials = TryCast(f, frmGridMaterials)
                                If g Is Nothing Then Return
                                steps(g)
                                g.btnClose.PerformClick()
                            End Sub)
    End Sub

    ''' <summary>Clicks a row, as the user picks a material, then a toolbar button, and answers its dialogs.</summary>
    Private Shared Function OnRow(ByVal g As frmGridMaterials, ByVal row As Integer, ByVal button As ToolStripButton, ByVal answer As Action(Of Form)) As List(Of String)
        ' Setting CurrentCell on column 1 picks the row as a click would, and the toolbar button
        ' then works on that row. The returned list holds the texts of any message boxes that were
        ' answered.
        g.DataGridView_Materials.CurrentCell = g.DataGridView_Materials.Rows(row).Cells(1)
        Return AnswerDialogs(Sub() button.PerformClick(), answer)
    End Function

    ''' <summary>Fills the edit dialog with a name and resistivity, ticks "add as new" if asked, and presses OK.</summary>
    Private Shared Sub Edit(ByVal f As Form, ByVal name As String, ByVal asNew As Boolean)
        ' Returning on other forms lets this serve as the answer for every dialog the Edit button
        ' raises.
        Dim edit As frmEditMaterial2 = TryCast(f, frmEditMaterial2)
        If edit Is Nothing Then Return
        edit.txtMaterialName.Text = name
        ' 3.36E-08 is twice copper's 1.68E-08, so an edited copper doubles the result from 0.5088
        ' to 1.0176.
        edit.txtMaterialResistivity.Text = "3.36E-08"
        edit.chkAddAsNewMaterial.Checked = asNew
        edit.btnOK.PerformClick()
    End Sub

    Private Shared Function Names(ByVal main As frmMain) As String()
        ' Returns the item texts of the main window's material list in list order, for count and
        ' order checks.
        Return main.ComboBox_Materials_Resistivity.Items.Cast(Of Object).Select(Function(x) x.ToString()).ToArray()
    End Function

    ''' <summary>Adds a material in the add dialog; the arrows turn the image right, back to the first and on to the last one.</summary>
    Friend Shared Sub AddMaterial(ByVal g As frmGridMaterials, ByVal name As String)
        AnswerDialogs(Sub() g.ToolStripButton_Add.PerformClick(), Sub(f)
                                                                      Dim add As frmAddNewMaterial = TryCast(f, frmAddNewMaterial)
                                                                      If add Is Nothing Then Return
                                                                      add.txtMaterialName.Text = name
                                                                      add.txtMaterialResistivity.Text = "7E-08"
                                                                      ' Right, then left twice, moves one image on, back
                                                                      ' to the first, then around to the last, which the
                                                                      ' add test expects to be generic11.png.
                                                                      add.btnRightArrow.PerformClick()
                                                                      add.btnLeftArrow.PerformClick()
                                                                      add.btnLeftArrow.PerformClick()
                                                                      add.btnAdd.PerformClick()
                                                                  End Sub)
    End Sub

    <Fact>
    Public Sub Add_Refuses_Bad_Fields_Then_Adds_With_The_Chosen_Image()
        OnCopper(Sub(main)
                     Dim message As String = ""
                     Dim colours() As Integer = Nothing
                     Dim headers() As String = Nothing
                     Dim nameWidth As Integer
                     ' Double-clicking the picture opens the same editor as the Edit Materials
                     ' menu.
                     InEditor(Sub() Raise(main.PictureBox1, "OnDoubleClick", EventArgs.Empty),
                              Sub(g)
                                  headers = g.DataGridView_Materials.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText).ToArray()
                                  nameWidth = g.DataGridView_Materials.Columns(1).Width
                                  AnswerDialogs(Sub() g.ToolStripButton_Add.PerformClick(),
                                                Sub(f)
                                                    Dim add As frmAddNewMaterial = TryCast(f, frmAddNewMaterial)
                                                    If add Is Nothing Then Return
                                                    ' The reserved import name is upper-cased to show
                                                    ' that the reserved-name check ignores case. "1.2.3"
                                                    ' is not a number, so a single message lists both
                                                    ' refused fields, and the dialog stays open after
                                                    ' OK.
                                                    add.txtMaterialName.Text = TRCStrings._STR_MATERIAL_SI_IMPORT.ToUpper()
                                                    add.txtMaterialResistivity.Text = "1.2.3"
                                                    message = AnswerDialogs(Sub() add.btnAdd.PerformClick(), Sub(m) Press(m, "OK")).Single()
                                                    ' The colours are read while the dialog is still
                                                    ' open, and Cancel then discards the bad entry so
                                                    ' that only Brass is added.
                                                    colours = {add.txtMaterialName.BackColor.ToArgb(), add.txtMaterialResistivity.BackColor.ToArgb(), add.txtMaterialConductivity.BackColor.ToArgb()}
                                                    add.btnCancel.PerformClick()
                                                End Sub)
                                  AddMaterial(g, "Brass")
                              End Sub)
                     ' The grid shows six visible columns, with the name first at a width of 150.
                     Assert.Equal(6, headers.Length)
                     Assert.Equal(TRCStrings._STR_MATERIAL_NAME, headers(0))
                     Assert.Equal(150, nameWidth)
                     Assert.Contains("- " & TRCStrings._STR_MATERIAL_NAME & " (" & TRCStrings._STR_CANNOT_USE_RESERVED_SI9000_MATERIAL_NAME & ")", message)
                     Assert.Contains("- " & TRCStrings._STR_RESISTIVITY, message)
                     Assert.DoesNotContain(TRCStrings._STR_CONDUCTIVITY, message)
                     ' Refused fields turn the red (255, 150, 150), while the untouched
                     ' conductivity field stays pale green (230, 252, 230).
                     Dim red As Integer = Color.FromArgb(255, 150, 150).ToArgb()
                     Assert.Equal({red, red, Color.FromArgb(230, 252, 230).ToArgb()}, colours)
                     Assert.Equal("Brass", Names(main).Last())
                     Dim brass As CMaterial = main.TRCPlusEngineRef.MaterialCollection.Last()
                     Assert.Equal(0.00000007, brass.Resistivity)
                     Assert.Equal("generic11.png", brass.MaterialImageFileName)
                     ' There were nine materials before, so Brass makes ten and is appended last
                     ' with the 7E-08 resistivity.
                     Assert.Equal(10, Names(main).Length)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Edit_Changes_The_Chosen_Material_And_The_Result_Follows()
        OnCopper(Sub(main)
                     Dim message As String = ""
                     InEditor(Sub() main.MenuItem_EditMaterials.PerformClick(),
                              Sub(g) OnRow(g, 2, g.ToolStripButton_Edit,
                                           Sub(f)
                                               Dim dialog As frmEditMaterial2 = TryCast(f, frmEditMaterial2)
                                               If dialog Is Nothing Then Return
                                               ' "hot" is refused with an operating-temperature
                                               ' message and the dialog stays open. The same dialog
                                               ' is then corrected to 20 and saved as a plain edit.
                                               dialog.txtOperatingTemp.Text = "hot"
                                               message = AnswerDialogs(Sub() dialog.btnOK.PerformClick(), Sub(m) Press(m, "OK")).Single()
                                               dialog.txtOperatingTemp.Text = "20"
                                               Edit(f, "Copper 2x", False)
                                           End Sub))
                     Assert.Contains("- " & TRCStrings._STR_OPERATING_TEMP, message)
                     ' A plain edit replaces material 2 in place: the count stays at 9, the main
                     ' list keeps it selected under its new name, and the result doubles to
                     ' 1.0176.
                     Assert.Equal(9, Names(main).Length)
                     Assert.Equal("Copper 2x", main.ComboBox_Materials_Resistivity.Text)
                     Assert.Equal("3.36E-08 Ωm", main.txtResistivityVal.Text)
                     Assert.Equal("1.0176", main.txtResistanceResult_SingleTrack.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Edit_As_New_Keeps_The_Original_And_Appends_The_Edited_Copy()
        OnCopper(Sub(main)
                     Dim copper As CMaterial = main.TRCPlusEngineRef.MaterialCollection(2)
                     ' With "add as new", the original keeps its index, name and resistivity, and
                     ' the copy is appended with its own UID. The result stays at 0.5088 because
                     ' copper remains selected.
                     InEditor(Sub() main.MenuItem_EditMaterials.PerformClick(), Sub(g) OnRow(g, 2, g.ToolStripButton_Edit, Sub(f) Edit(f, "Copper 2x", True)))
                     Assert.Equal({"Copper", "Copper 2x"}, {Names(main)(2), Names(main).Last()})
                     Dim copy As CMaterial = main.TRCPlusEngineRef.MaterialCollection.Last()
                     Assert.NotEqual(copper.UID, copy.UID)
                     Assert.Equal(0.0000000336, copy.Resistivity)
                     Assert.Equal(0.0000000168, copper.Resistivity)
                     Assert.Equal("0.5088", main.txtResistanceResult_SingleTrack.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Duplicate_Appends_A_Copy_And_The_Protected_Entry_Copies_As_Unknown()
        OnCopper(Sub(main)
                     InEditor(Sub() main.MenuItem_EditMaterials.PerformClick(),
                              Sub(g)
                                  ' Nothing is passed as the answer because duplicating shows no
                                  ' dialog here. Gold in row 4 lands at index 9 with the same
                                  ' resistivity and a new UID. The protected row 0 copies to index
                                  ' 10 as unknown, with a UID other than the protected one.
                                  OnRow(g, 4, g.ToolStripButton_Duplicate, Nothing)
                                  OnRow(g, 0, g.ToolStripButton_Duplicate, Nothing)
                              End Sub)
                     Dim all As CMaterial_Collection = main.TRCPlusEngineRef.MaterialCollection
                     Assert.Equal({"Gold", TRCStrings._STR_MATERIAL_UNKNOWN}, {all(9).MaterialName, all(10).MaterialName})
                     Assert.Equal(all(4).Resistivity, all(9).Resistivity)
                     Assert.NotEqual(all(4).UID, all(9).UID)
                     Assert.NotEqual("M0000000000000000", all(10).UID)
                     Assert.Equal(11, Names(main).Length)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Delete_Refuses_The_Protected_Entry_And_Removes_The_Chosen_Material()
        OnCopper(Sub(main)
                     ' Selecting index 8 first shows what the main window picks once that material
                     ' is deleted: Silver, with a result of 0.4815.
                     main.ComboBox_Materials_Resistivity.SelectedIndex = 8
                     Dim refused As New List(Of String)
                     InEditor(Sub() main.MenuItem_EditMaterials.PerformClick(),
                              Sub(g)
                                  ' Row 0 refuses both Edit and Delete with one message each,
                                  ' answered with OK, while deleting row 8 asks for confirmation,
                                  ' answered with Yes.
                                  refused.AddRange(OnRow(g, 0, g.ToolStripButton_Edit, Sub(m) Press(m, "OK")))
                                  refused.AddRange(OnRow(g, 0, g.ToolStripButton_Delete, Sub(m) Press(m, "OK")))
                                  OnRow(g, 8, g.ToolStripButton_Delete, Sub(m) Press(m, "Yes"))
                              End Sub)
                     Assert.Equal(2, refused.Count)
                     Assert.Contains("This material can not be edited.", refused(0))
                     Assert.Contains(TRCStrings._STR_CANNOT_DELETE_SI9000_MATERIAL, refused(1))
                     ' Tin is gone, and the protected entry still sits at index 0.
                     Assert.Equal(8, Names(main).Length)
                     Assert.DoesNotContain("Tin", Names(main))
                     Assert.Equal("M0000000000000000", main.TRCPlusEngineRef.MaterialCollection(0).UID)
                     Assert.Equal("Silver", main.ComboBox_Materials_Resistivity.Text)
                     Assert.Equal("0.4815", main.txtResistanceResult_SingleTrack.Text)
                 End Sub)
    End Sub

End Class
