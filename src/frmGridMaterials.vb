' Shows the engine's materials in a read-only grid and lets the user add, edit, duplicate and
' delete them. New copies the engine's MaterialCollection into a private DataTable whose column
' order matches the _idx constants, then binds and styles the grid through Init_Load_DataGridView.
' Each change is made to the table first and the grid is rebuilt from it.
' UpdateCollectionFromDataTable then sends every row back through UpdateOrAddSingleMaterial, while
' deletions go to the engine directly by UID. The row whose UID equals _strSIAPP_UID cannot be
' deleted or edited, and a duplicate of it gets a generic name.
Imports System.Resources
Imports System.Globalization

Public Class frmGridMaterials

    ''' <summary>
    ''' Taken from frmMain in New. It is the source of the materials when the form loads and the
    ''' target of every write-back and delete.
    ''' </summary>
    Private _trcPlusEngineRef As CTRCPlus_Engine

    ''' <summary>
    ''' The grid's only data source. Add, Duplicate and Edit change this table, never the engine's
    ''' collection directly, and the grid is rebound to it afterwards.
    ''' </summary>
    Private _dataTable As DataTable

    ''' <summary>
    ''' Row whose Name cell is selected in New and again in Load. It must be a valid grid row: with
    ''' five materials only 0 to 4 work, and any other value makes Rows(...) throw.
    ''' </summary>
    Private _intSelectedMaterialIndex As Integer = 0

    ''' <summary>
    ''' Grid column positions. They hold only because the grid generates its columns from _dataTable
    ''' in the order ConvertCollectionToDataTable adds them, so a column added or moved there must
    ''' be matched here.
    ''' </summary>
    Private Const _idxUID As Integer = 0
    Private Const _idxName As Integer = 1
    Private Const _idxResistivity As Integer = 2
    Private Const _idxConductivity As Integer = 3
    Private Const _idxRefTemp As Integer = 4
    Private Const _idxOpTemp As Integer = 5
    Private Const _idxTempCoeff As Integer = 6


    ''' <summary>
    ''' Hidden geometry columns. Rows created by Add, Duplicate and Edit-as-new put 0 in all four of
    ''' them.
    ''' </summary>
    Private Const _idxLength As Integer = 7
    Private Const _idxT1 As Integer = 8
    Private Const _idxW1 As Integer = 9
    Private Const _idxW2 As Integer = 10

    ''' <summary>
    ''' Last column. It is hidden, but Duplicate and Edit read it and Edit writes it.
    ''' </summary>
    Private Const _idxImageFileName As Integer = 11


    ''' <summary>
    ''' Runs as part of construction, before the body of New. It finds the string resources by
    ''' loading the assembly named TRCPlus.
    ''' </summary>
    Private ReadOnly _myResources As System.Reflection.Assembly = System.Reflection.Assembly.Load("TRCPlus")

    ''' <summary>
    ''' Header texts and message texts are looked up here by key. ResourceManager.GetString returns
    ''' Nothing for a key it does not find.
    ''' </summary>
    Private _locStringResource As ResourceManager = New ResourceManager("TRCPlus.TRCStrings", _myResources)

    ''' <summary>
    ''' The order matters here. InitializeComponent creates the grid, the engine reference must be
    ''' set before ConvertCollectionToDataTable reads its collection, and the table must exist
    ''' before Init_Load_DataGridView binds it. The final selection needs at least one material.
    ''' </summary>
    Public Sub New(ByVal pintSelectedMaterialIndex As Integer)
        InitializeComponent()

        SetGridToDoubleBuffered()

        ' The engine is read from frmMain rather than passed in, so frmMain must hold it before
        ' this form is built.
        _trcPlusEngineRef = frmMain.TRCPlusEngineRef
        _intSelectedMaterialIndex = pintSelectedMaterialIndex

        ConvertCollectionToDataTable()
        Init_Load_DataGridView()

        ' The Name column is selected because it is the first visible column; UID is hidden by
        ' Init_Load_DataGridView.
        DataGridView_Materials.Rows(_intSelectedMaterialIndex).Cells(_idxName).Selected = True

    End Sub


    ''' <summary>
    ''' Mono binds the grid again when its handle is created, which regenerates the columns, so the
    ''' column setup and the selection made in New are applied again here.
    ''' </summary>
    Private Sub frmGridMaterials_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init_Load_DataGridView()
        DataGridView_Materials.Rows(_intSelectedMaterialIndex).Cells(_idxName).Selected = True
    End Sub


    ''' <summary>
    ''' Builds a new table on each call. Row P of the table comes from collection item P, for P from
    ''' 0 to Count - 1, so at load the table order follows the collection order. An empty collection
    ''' gives a table with columns but no rows.
    ''' </summary>
    Private Sub ConvertCollectionToDataTable()

        Dim strUID, strMaterialName, strMaterialImageFileName As String
        Dim dblResistivity, dblConductivity, dblRefTemp, dblOpTemp, dblTempCoeff As Double
        Dim dblT1, dblW1, dblW2, dblLL As Double

        '-- converts CMaterialCollection to a DataTable

        _dataTable = New DataTable
        ' With the invariant culture, string comparisons in the table (for example when sorting by
        ' UID) do not depend on the user's culture.
        _dataTable.Locale = CultureInfo.InvariantCulture
        ' Columns are added in _idx order. The trailing comments mark positions 0, 4, 7, 8 and the
        ' last one, 11.
        _dataTable.Columns.Add(_strHEADER_UID, GetType(String))                      '0
        _dataTable.Columns.Add(_strHEADER_MATERIALNAME, GetType(String))
        _dataTable.Columns.Add(_strHEADER_RESISTIVITY, GetType(Double))
        _dataTable.Columns.Add(_strHEADER_CONDUCTIVITY, GetType(Double))
        _dataTable.Columns.Add(_strHEADER_REFERENCETEMPERATURE, GetType(Double))     '4
        _dataTable.Columns.Add(_strHEADER_OPERATINGTEMPERATURE, GetType(Double))
        _dataTable.Columns.Add(_strHEADER_TEMPERATURECOEFFICIENT, GetType(Double))

        _dataTable.Columns.Add(_strHEADER_LL, GetType(Double))                     '7

        _dataTable.Columns.Add(_strHEADER_T1, GetType(Double))                     '8
        _dataTable.Columns.Add(_strHEADER_W1, GetType(Double))
        _dataTable.Columns.Add(_strHEADER_W2, GetType(Double))
        _dataTable.Columns.Add(_strHEADER_IMAGE_FILENAME, GetType(String))       'Last

        For P As Integer = 0 To _trcPlusEngineRef.MaterialCollection.Count - 1

            strUID = _trcPlusEngineRef.MaterialCollection.Item(P).UID
            strMaterialName = _trcPlusEngineRef.MaterialCollection.Item(P).MaterialName
            dblResistivity = _trcPlusEngineRef.MaterialCollection.Item(P).Resistivity
            dblConductivity = _trcPlusEngineRef.MaterialCollection.Item(P).Conductivity
            dblRefTemp = _trcPlusEngineRef.MaterialCollection.Item(P).ReferenceTemperature
            dblOpTemp = _trcPlusEngineRef.MaterialCollection.Item(P).OperatingTemperature
            dblTempCoeff = _trcPlusEngineRef.MaterialCollection.Item(P).TemperatureCoefficient
            dblLL = _trcPlusEngineRef.MaterialCollection.Item(P).Length

            dblT1 = _trcPlusEngineRef.MaterialCollection.Item(P).T1
            dblW1 = _trcPlusEngineRef.MaterialCollection.Item(P).W1
            dblW2 = _trcPlusEngineRef.MaterialCollection.Item(P).W2

            strMaterialImageFileName = _trcPlusEngineRef.MaterialCollection.Item(P).MaterialImageFileName

            ' Rows.Add assigns values by position, so this argument order must match the columns
            ' above. That places dblLL before T1, W1 and W2, unlike the engine call in
            ' UpdateCollectionFromDataTable.
            _dataTable.Rows.Add(strUID, strMaterialName, dblResistivity, dblConductivity,
                                dblRefTemp, dblOpTemp, dblTempCoeff, dblLL, dblT1, dblW1, dblW2, strMaterialImageFileName)

        Next

    End Sub


    Private Sub Init_Load_DataGridView()

        '-- Formats the DataGridView and loads the materials collection

        DataGridView_Materials.ReadOnly = True

        '-- load
        DataGridView_Materials.DataSource = Nothing
        DataGridView_Materials.DataSource = _dataTable

        ' The Columns(...) indexing below relies on one generated column per table column, in
        ' table order.
        DataGridView_Materials.AutoGenerateColumns = True

        DataGridView_Materials.AllowUserToResizeColumns = True
        DataGridView_Materials.AllowUserToResizeRows = False
        DataGridView_Materials.MultiSelect = False

        DataGridView_Materials.CellBorderStyle = DataGridViewCellBorderStyle.Single
        DataGridView_Materials.RowHeadersWidth = 4
        DataGridView_Materials.RowHeadersVisible = False

        ' New style objects are created on each call and some are shared. ndvcsTemperature serves
        ' both temperature columns, and ndvcsNumber serves UID and all the hidden columns.
        Dim ndvcsName As New DataGridViewCellStyle With {.Alignment = DataGridViewContentAlignment.MiddleLeft}

        Dim ndvcsResistivity As New DataGridViewCellStyle With {.Alignment = DataGridViewContentAlignment.MiddleRight, .ForeColor = Color.Navy}

        ndvcsResistivity.Font = New Font("Arial", 9, FontStyle.Bold)
        ' "E-" shows the exponent sign only when it is negative, and the optional # drops a
        ' trailing zero. For example, 1.72E-08 shows as 1.720E-08, while 5.96E+07 would show as
        ' 5.960E07.
        ndvcsResistivity.Format = "0.000#E-00"

        Dim ndvcsConductivity As New DataGridViewCellStyle With {.Alignment = DataGridViewContentAlignment.MiddleRight, .ForeColor = Color.DarkGreen}

        ndvcsConductivity.Font = New Font("Arial", 9, FontStyle.Bold)
        ' "E+" always shows the exponent sign, so 5.96E+07 shows as 5.960E+07.
        ndvcsConductivity.Format = "0.000#E+00"

        Dim ndvcsTemperature As New DataGridViewCellStyle With {.Alignment = DataGridViewContentAlignment.MiddleRight, .ForeColor = Color.DarkOrange}

        ndvcsTemperature.Font = New Font("Arial", 9, FontStyle.Bold)
        ' One decimal place, so 20 shows as 20.0. The operating temperature column shares this
        ' style.
        ndvcsTemperature.Format = "0.0"

        Dim ndvcsTCR As New DataGridViewCellStyle With {.Alignment = DataGridViewContentAlignment.MiddleRight, .ForeColor = Color.Purple}

        ndvcsTCR.Font = New Font("Arial", 9, FontStyle.Bold)
        ' Five decimal places, so 0.00393 shows as 0.00393.
        ndvcsTCR.Format = "0.00000"


        Dim ndvcsNumber As New DataGridViewCellStyle With {.Alignment = DataGridViewContentAlignment.MiddleRight, .ForeColor = Color.LightGray}

        ndvcsNumber.Font = New Font("Arial", 9, FontStyle.Regular)

        '-- UID
        '---------------------------------------------------------------------------------------------------------
        DataGridView_Materials.Columns(_idxUID).HeaderText = _locStringResource.GetString("_STR_MATERIAL_UID")

        ' The UID column stays in the grid while hidden. Delete, Edit, Duplicate and the mouse
        ' handler all read the UID from its cells.
        DataGridView_Materials.Columns(_idxUID).DefaultCellStyle = ndvcsNumber

        DataGridView_Materials.Columns(_idxUID).Visible = False
        '---------------------------------------------------------------------------------------------------------

        '-- Name
        '---------------------------------------------------------------------------------------------------------
        DataGridView_Materials.Columns(_idxName).HeaderText = _locStringResource.GetString("_STR_MATERIAL_NAME")

        DataGridView_Materials.Columns(_idxName).DefaultCellStyle = ndvcsName
        ' Keeps the name readable when the user resizes columns, since AllowUserToResizeColumns is
        ' True.
        DataGridView_Materials.Columns(_idxName).MinimumWidth = 150
        '---------------------------------------------------------------------------------------------------------

        '-- Resistivity
        '---------------------------------------------------------------------------------------------------------
        DataGridView_Materials.Columns(_idxResistivity).HeaderText = _locStringResource.GetString("_STR_RESISTIVITY")

        DataGridView_Materials.Columns(_idxResistivity).DefaultCellStyle = ndvcsResistivity
        '---------------------------------------------------------------------------------------------------------

        '-- Conductivity
        '---------------------------------------------------------------------------------------------------------
        DataGridView_Materials.Columns(_idxConductivity).HeaderText = _locStringResource.GetString("_STR_CONDUCTIVITY")

        DataGridView_Materials.Columns(_idxConductivity).DefaultCellStyle = ndvcsConductivity
        '---------------------------------------------------------------------------------------------------------

        '-- Reference Temperature
        '---------------------------------------------------------------------------------------------------------
        DataGridView_Materials.Columns(_idxRefTemp).HeaderText = _locStringResource.GetString("_STR_REFERENCE_TEMP") + " " + ChrW(176) + "C"

        ' The header above is the localized text followed by a space, ChrW(176) (the degree sign)
        ' and C.
        DataGridView_Materials.Columns(_idxRefTemp).DefaultCellStyle = ndvcsTemperature
        '---------------------------------------------------------------------------------------------------------

        '-- Operating Temperature
        '---------------------------------------------------------------------------------------------------------
        DataGridView_Materials.Columns(_idxOpTemp).HeaderText = _locStringResource.GetString("_STR_OPERATING_TEMP") + " " + ChrW(176) + "C"

        DataGridView_Materials.Columns(_idxOpTemp).DefaultCellStyle = ndvcsTemperature
        '---------------------------------------------------------------------------------------------------------

        '-- Temperature Coefficient
        '---------------------------------------------------------------------------------------------------------
        DataGridView_Materials.Columns(_idxTempCoeff).HeaderText = _locStringResource.GetString("_STR_TEMP_COEFFICIENT") + " " + "(TCR) /" + ChrW(176) + "C"

        ' The header gets "(TCR) /" and the degree sign appended, which marks the value as a
        ' per-degree coefficient.
        DataGridView_Materials.Columns(_idxTempCoeff).DefaultCellStyle = ndvcsTCR
        '---------------------------------------------------------------------------------------------------------

        '-- Material Length
        '---------------------------------------------------------------------------------------------------------
        DataGridView_Materials.Columns(_idxLength).DefaultCellStyle = ndvcsNumber

        ' Length, T1, W1, W2 and the image file name get no header text and are hidden. They stay
        ' in the table because UpdateCollectionFromDataTable reads them back.
        DataGridView_Materials.Columns(_idxLength).Visible = False
        '---------------------------------------------------------------------------------------------------------

        '-- PRC T1 Thickness
        '---------------------------------------------------------------------------------------------------------
        DataGridView_Materials.Columns(_idxT1).DefaultCellStyle = ndvcsNumber

        DataGridView_Materials.Columns(_idxT1).Visible = False
        '---------------------------------------------------------------------------------------------------------

        '-- PRC W1 Width
        '---------------------------------------------------------------------------------------------------------
        DataGridView_Materials.Columns(_idxW1).DefaultCellStyle = ndvcsNumber

        DataGridView_Materials.Columns(_idxW1).Visible = False
        '---------------------------------------------------------------------------------------------------------

        '-- PRC W2 Width
        '---------------------------------------------------------------------------------------------------------
        DataGridView_Materials.Columns(_idxW2).DefaultCellStyle = ndvcsNumber

        DataGridView_Materials.Columns(_idxW2).Visible = False
        '---------------------------------------------------------------------------------------------------------

        '-- Image File Name
        '---------------------------------------------------------------------------------------------------------
        DataGridView_Materials.Columns(_idxImageFileName).DefaultCellStyle = ndvcsNumber

        DataGridView_Materials.Columns(_idxImageFileName).Visible = False
        '----------------------------------------------------------------------------------------------------------

        ' Mono fills the columns only on layout, so the widths follow the hidden columns from here.
        DataGridView_Materials.PerformLayout()

    End Sub


    ''' <summary>
    ''' Sends every row of the table to the engine, whether or not it changed. New rows and edited
    ''' rows therefore reach the engine through the same UpdateOrAddSingleMaterial call, together
    ''' with their UID. Cells are read by column name rather than by position. No conductivity value
    ''' is read from the rows here.
    ''' </summary>
    Private Sub UpdateCollectionFromDataTable()

        '-- converts a DataTable to CMaterialCollection
        Dim strUID, strMaterialName, strMaterialImageFileName As String
        Dim dblResistivity, dblConductivity, dblRefTemp, dblOpTemp, dblTempCoeff As Double
        Dim dblT1, dblW1, dblW2, dblLL As Double


        For Each row As DataRow In _dataTable.Rows

            strUID = CType(row(_strHEADER_UID), String)
            strMaterialName = CType(row(_strHEADER_MATERIALNAME), String)
            dblResistivity = CType(row(_strHEADER_RESISTIVITY), Double)
            dblRefTemp = CType(row(_strHEADER_REFERENCETEMPERATURE), Double)
            dblOpTemp = CType(row(_strHEADER_OPERATINGTEMPERATURE), Double)
            dblTempCoeff = CType(row(_strHEADER_TEMPERATURECOEFFICIENT), Double)
            strMaterialImageFileName = CType(row(_strHEADER_IMAGE_FILENAME), String)

            ' Each row's bitmap is fetched from the engine's image store by file name and passed
            ' along with that name.
            Dim imgMaterialChoice As System.Drawing.Bitmap = _trcPlusEngineRef.MaterialImages.GetImage_From_ImageName(strMaterialImageFileName, False)

            dblW1 = CType(row(_strHEADER_W1), Double)
            dblW2 = CType(row(_strHEADER_W2), Double)
            dblT1 = CType(row(_strHEADER_T1), Double)
            dblLL = CType(row(_strHEADER_LL), Double)

            ' The argument order here is W1, W2, T1, LL, which differs from the table's column
            ' order. Because the values were read by column name, the difference does no harm.
            _trcPlusEngineRef.UpdateOrAddSingleMaterial(strUID, strMaterialName, dblResistivity,
                    dblRefTemp, dblOpTemp, dblTempCoeff, imgMaterialChoice, strMaterialImageFileName,
                    dblW1, dblW2, dblT1, dblLL)
        Next

    End Sub

    ''' <summary>
    ''' Writes the whole table back before closing. Only this button's Click runs the write-back;
    ''' closing the window any other way skips it.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        UpdateCollectionFromDataTable()

        Me.Close()

    End Sub


    ''' <summary>
    ''' Opens the editor for the selected row, with the same rules that apply from the menu and the
    ''' toolbar.
    ''' </summary>
    Private Sub DataGridView_Materials_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView_Materials.DoubleClick

        Edit_Material()

    End Sub

    ''' <summary>
    ''' Keeps the selection in line with where the mouse goes down. A right-click on a cell selects
    ''' that row alone, unless it is already selected, so the context menu acts on the clicked row.
    ''' A right-click off the cells clears the selection and disables the menu, and a left-click off
    ''' the cells only clears the selection.
    ''' </summary>
    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView_Materials.MouseDown

        Dim intSelectedRowIdx As Integer = -1
        Dim strUID As String

        If e.Button = MouseButtons.Right Then

            ContextMenuStrip_Materials.Enabled = True

            ' sender is typed Object, so HitTest is resolved at run time. It is always
            ' DataGridView_Materials here, because only that grid's MouseDown is handled.
            Dim hti As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)

            If hti.Type = DataGridViewHitTestType.Cell Then
                If Not DataGridView_Materials.Rows(hti.RowIndex).Selected Then

                    DataGridView_Materials.ClearSelection()
                    DataGridView_Materials.Rows(hti.RowIndex).Selected = True

                    ' Index 0 is the row just selected, because ClearSelection ran first and
                    ' MultiSelect is False.
                    intSelectedRowIdx = DataGridView_Materials.SelectedRows(0).Index

                    '-- retrieve UID
                    '--------------------------------------------------------------------------------
                    strUID = CStr(DataGridView_Materials.Rows(intSelectedRowIdx).Cells(_idxUID).Value)
                End If

            Else 'handling the else part by clearing all selections

                DataGridView_Materials.ClearSelection()
                ' The menu stays disabled until the next right-click, which enables it again
                ' first.
                ContextMenuStrip_Materials.Enabled = False

            End If

        ElseIf e.Button = MouseButtons.Left Then

            Dim hti As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)

            If hti.Type = DataGridViewHitTestType.Cell Then

                If Not DataGridView_Materials.RowCount = 0 Then

                    intSelectedRowIdx = hti.RowIndex

                    '-- retrieve UID
                    '--------------------------------------------------------------------------------
                    strUID = CStr(DataGridView_Materials.Rows(intSelectedRowIdx).Cells(_idxUID).Value)

                End If
            Else
                DataGridView_Materials.ClearSelection()

            End If
        End If

    End Sub


    Private Sub MenuItem_AddNewMaterial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_AddNewMaterial.Click

        Add_Material()

    End Sub


    Private Sub MenuItem_EditMaterial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_EditMaterial.Click

        Edit_Material()

    End Sub


    Private Sub MenuItem_DeleteMaterial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_DeleteMaterial.Click

        Delete_Material()

    End Sub

    Private Sub MenuItem_DuplicateMaterial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_DuplicateMaterial.Click

        Duplicate_Material()

    End Sub


    ''' <summary>
    ''' Shows the add dialog with the engine's images. On OK it appends a row using the UID the
    ''' dialog returns, rebinds the grid and writes all rows to the engine. The last grid row is
    ''' selected afterwards whatever the dialog result.
    ''' </summary>
    Private Sub Add_Material()

        Dim imageRef As CImages = _trcPlusEngineRef.MaterialImages

        Dim frm As New frmAddNewMaterial(imageRef)
        frm.StartPosition = FormStartPosition.CenterParent

        '-- allowing you to set your own UID
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim strNewUID As String = frm.UID
            Dim strMaterialName As String = frm.MaterialName
            Dim dblResistivity As Double = frm.Resistivity
            Dim dblConductivity As Double = frm.Conductivity
            Dim dblRefTemp As Double = frm.ReferenceTemperature
            Dim dblOpTemp As Double = frm.OperatingTemperature
            Dim dblTempCoeff As Double = frm.TemperatureCoefficient
            Dim strImageFileName As String = frm.ImageFileName

            '-- add new data to the datatable
            _dataTable.Rows.Add(strNewUID, strMaterialName, dblResistivity, dblConductivity, dblRefTemp, dblOpTemp, dblTempCoeff, 0, 0, 0, 0, strImageFileName)

            ' The row added just above has 0 for length, T1, W1 and W2. Rebinding redisplays the
            ' table with that row at the end.
            Init_Load_DataGridView()

            UpdateCollectionFromDataTable()

        End If
        frm.Dispose()
        ' Rows are appended, so after an add the new material is the last grid row.
        Dim intSelectedRowIdx As Integer = DataGridView_Materials.RowCount - 1
        DataGridView_Materials.Rows(intSelectedRowIdx).Cells(_idxName).Selected = True

    End Sub


    ''' <summary>
    ''' Works on the first selected row only. The protected UID is refused with a message. Any
    ''' answer other than No to the confirmation removes the row from the table and then from the
    ''' engine by UID. This path does not use UpdateCollectionFromDataTable.
    ''' </summary>
    Private Sub Delete_Material()

        Dim strUID As String
        Dim intSelectedRow As Integer = -1

        ' Rows here are never accepted. Deleting the row's DataRowView therefore drops the DataRow
        ' from _dataTable.Rows instead of leaving it marked Deleted, and UpdateCollectionFromDataTable
        ' could not read a row marked Deleted. Calling AcceptChanges would change this. (Under Mono,
        ' Rows.RemoveAt on the bound grid leaves the DataRow in the table.)
        If DataGridView_Materials.SelectedRows.Count > 0 Then
            ' Takes only the first selected row; with MultiSelect False there is at most one.
            For i = 0 To DataGridView_Materials.SelectedRows.Count - 1
                intSelectedRow = DataGridView_Materials.SelectedRows(i).Index
                Exit For
            Next

        End If

        ' Stays -1 when nothing is selected, and then nothing happens.
        If intSelectedRow > -1 Then

            strUID = CStr(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxUID).Value)

            If strUID = _strSIAPP_UID Then

                '-- can not delete the protected Si material.
                MsgBox(_locStringResource.GetString("_STR_CANNOT_DELETE_SI9000_MATERIAL"), MsgBoxStyle.Information, "")

            ElseIf MsgBox(_locStringResource.GetString("_STR_DELETE_MESSAGE"), MsgBoxStyle.YesNo, "") <> MsgBoxResult.No Then

                '-- get the UID of the element
                strUID = CStr(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxUID).Value)
                '-- delete the selected material from the grid
                CType(DataGridView_Materials.Rows(intSelectedRow).DataBoundItem, DataRowView).Delete()
                '-- delete selected material from the collection
                _trcPlusEngineRef.DeleteExistingMaterial(strUID)

                ' The grid is rebuilt from the table, which no longer holds the deleted row.
                Init_Load_DataGridView()

            End If

        End If

    End Sub


    ''' <summary>
    ''' Copies the first selected row under a new UID from CGenericMethods.GenerateUniqueID. The
    ''' visible values and the image file name are copied from the grid cells. The four hidden
    ''' geometry values are set to 0 rather than copied.
    ''' </summary>
    Private Sub Duplicate_Material()

        Dim intSelectedRow As Integer


        If DataGridView_Materials.SelectedRows.Count > 0 Then
            For i = 0 To DataGridView_Materials.SelectedRows.Count - 1
                intSelectedRow = DataGridView_Materials.SelectedRows(i).Index
                Exit For
            Next

            If intSelectedRow > -1 Then

                Dim strNewUID As String
                strNewUID = CGenericMethods.GenerateUniqueID()

                ' The source UID is used only for the protected-material check below.
                Dim strUID As String = CStr(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxUID).Value)
                Dim strMaterialName As String = CStr(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxName).Value)
                Dim dblResistivity As Double = CDbl(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxResistivity).Value)
                Dim dblConductivity As Double = CDbl(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxConductivity).Value)
                Dim dblRefTemp As Double = CDbl(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxRefTemp).Value)
                Dim dblOpTemp As Double = CDbl(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxOpTemp).Value)
                Dim dblTempCoeff As Double = CDbl(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxTempCoeff).Value)

                Dim strImageFileName As String = CStr(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxImageFileName).Value)

                If strUID = _strSIAPP_UID Then

                    '-- The protected Si material has been selected.  Use the generic "Unknown" name when generating this new copy. 
                    strMaterialName = _locStringResource.GetString("_STR_MATERIAL_UNKNOWN")

                End If

                '-- add new data to the datatable
                _dataTable.Rows.Add(strNewUID, strMaterialName, dblResistivity, dblConductivity, dblRefTemp, dblOpTemp, dblTempCoeff, 0, 0, 0, 0, strImageFileName)

                ' Rebinds, writes all rows back so the engine gets the copy, then rebinds again
                ' and selects the last row, where the appended copy sits.
                Init_Load_DataGridView()

                UpdateCollectionFromDataTable()

                Init_Load_DataGridView()
                Dim intSelectedRowIdx As Integer = DataGridView_Materials.RowCount - 1
                DataGridView_Materials.Rows(intSelectedRowIdx).Cells(_idxName).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits the first selected row through frmEditMaterial2, prefilled from its cells. The
    ''' protected UID is refused with a fixed English message rather than a resource string. On OK,
    ''' the dialog's checkbox chooses between two paths: appending a new row with a new UID, or
    ''' overwriting the row in place. The grid is rebound and all rows are written back either way.
    ''' </summary>
    Private Sub Edit_Material()

        Dim intSelectedRow As Integer


        If DataGridView_Materials.SelectedRows.Count > 0 Then
            For i = 0 To DataGridView_Materials.SelectedRows.Count - 1
                intSelectedRow = DataGridView_Materials.SelectedRows(i).Index
                Exit For
            Next

            If intSelectedRow > -1 Then

                Dim strUID As String = CStr(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxUID).Value)

                If strUID = _strSIAPP_UID Then

                    '-- The protected Si material can not be edited - it would give a false non-compliance result.
                    MsgBox("This material can not be edited.")

                Else

                    Dim strMaterialName As String = CStr(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxName).Value)
                    Dim dblResistivity As Double = CDbl(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxResistivity).Value)
                    Dim dblConductivity As Double = CDbl(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxConductivity).Value)
                    Dim dblRefTemp As Double = CDbl(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxRefTemp).Value)
                    Dim dblOpTemp As Double = CDbl(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxOpTemp).Value)
                    Dim dblTempCoeff As Double = CDbl(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxTempCoeff).Value)

                    Dim strImageFileName As String = CStr(DataGridView_Materials.Rows(intSelectedRow).Cells(_idxImageFileName).Value)

                    Dim frm As New frmEditMaterial2(strMaterialName, dblResistivity, dblConductivity,
                                                    dblRefTemp, dblOpTemp, dblTempCoeff, strImageFileName,
                                                    _trcPlusEngineRef.MaterialImages)
                    frm.StartPosition = FormStartPosition.CenterParent

                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

                        ' The dialog's checkbox is read directly. When it is checked, the original
                        ' row is left as it was and a new row is appended.
                        If frm.chkAddAsNewMaterial.Checked Then

                            strUID = CGenericMethods.GenerateUniqueID()
                            strMaterialName = frm.MaterialName
                            dblResistivity = frm.Resistivity
                            dblConductivity = frm.Conductivity
                            dblRefTemp = frm.ReferenceTemperature
                            dblOpTemp = frm.OperatingTemperature
                            dblTempCoeff = frm.TemperatureCoefficient
                            strImageFileName = frm.ImageFileName

                            '-- add new data to the datatable
                            _dataTable.Rows.Add(strUID, strMaterialName, dblResistivity, dblConductivity, dblRefTemp, dblOpTemp, dblTempCoeff, 0, 0, 0, 0, strImageFileName)

                        Else

                            '-- Update the datatable
                            DataGridView_Materials.Rows(intSelectedRow).Cells(_idxName).Value = frm.MaterialName
                            ' These cell writes go through the binding into the DataRow behind the
                            ' row, where the write-back reads them. ReadOnly only blocks typing in
                            ' the grid. The hidden geometry values of an edited row keep their old
                            ' values.
                            DataGridView_Materials.Rows(intSelectedRow).Cells(_idxResistivity).Value = frm.Resistivity
                            DataGridView_Materials.Rows(intSelectedRow).Cells(_idxConductivity).Value = frm.Conductivity
                            DataGridView_Materials.Rows(intSelectedRow).Cells(_idxRefTemp).Value = frm.ReferenceTemperature
                            DataGridView_Materials.Rows(intSelectedRow).Cells(_idxOpTemp).Value = frm.OperatingTemperature
                            DataGridView_Materials.Rows(intSelectedRow).Cells(_idxTempCoeff).Value = frm.TemperatureCoefficient
                            DataGridView_Materials.Rows(intSelectedRow).Cells(_idxImageFileName).Value = frm.ImageFileName

                        End If

                    End If

                    ' Runs after the dialog closes, whatever its result. The checkbox is read
                    ' here, before frm.Dispose below; when it is checked, the last row, which
                    ' holds the appended material, is selected.
                    Init_Load_DataGridView()
                    If frm.chkAddAsNewMaterial.Checked = True Then
                        Dim intSelectedRowIdx As Integer = DataGridView_Materials.RowCount - 1
                        DataGridView_Materials.Rows(intSelectedRowIdx).Cells(_idxName).Selected = True
                    End If

                    ' The write-back also runs when the dialog was cancelled. In that case it
                    ' sends the unchanged rows.
                    UpdateCollectionFromDataTable()

                    frm.Dispose()

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler and the next two have no Handles clause in this class. They call the same
    ''' routines as the menu and the toolbar.
    ''' </summary>
    Private Sub Button_Add_Material_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Add_Material()

    End Sub

    Private Sub Button_Remove_Material_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Delete_Material()

    End Sub

    Private Sub Button_Edit_Material_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Edit_Material()

    End Sub
    ''' <summary>
    ''' DoubleBuffered is a protected property of Control, so it is set through reflection using the
    ''' Instance and NonPublic flags.
    ''' </summary>
    Private Sub SetGridToDoubleBuffered()
        'Set DataGridView to Double Buffered to improve apperance performance
        Me.DataGridView_Materials.[GetType]().GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(Me.DataGridView_Materials, True, Nothing)
    End Sub

    ''' <summary>
    ''' Sorts the grid's view by UID, so grid row indices change while the table's row order does
    ''' not. Delete, Edit and Duplicate read values from grid cells, so they still find the right
    ''' row.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        DataGridView_Materials.Sort(DataGridView_Materials.Columns(_idxUID), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        DataGridView_Materials.Sort(DataGridView_Materials.Columns(_idxUID), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Sub DataGridView_Materials_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Materials.CellEndEdit

    End Sub

    Private Sub DataGridView_Materials_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView_Materials.CellBeginEdit

    End Sub

    Private Sub DataGridView_Materials_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Materials.CellValueChanged

    End Sub

    ''' <summary>
    ''' The toolbar buttons call the same four routines as the context menu and the double-click, so
    ''' each action behaves the same from every entry point.
    ''' </summary>
    Private Sub ToolStripButton_Add_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Add.Click
        Add_Material()
    End Sub

    Private Sub ToolStripButton_Edit_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Edit.Click
        Edit_Material()

    End Sub

    Private Sub ToolStripButton_Duplicate_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Duplicate.Click
        Duplicate_Material()

    End Sub

    Private Sub ToolStripButton_Delete_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Delete.Click
        Delete_Material()

    End Sub
End Class
