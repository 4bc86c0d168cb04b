<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGridMaterials
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGridMaterials))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView_Materials = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip_Materials = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItem_AddNewMaterial = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_EditMaterial = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_DuplicateMaterial = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_DeleteMaterial = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ToolStrip_Main = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Add = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Edit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Duplicate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Delete = New System.Windows.Forms.ToolStripButton()
        Me.CMaterialCollectionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.DataGridView_Materials, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Materials.SuspendLayout()
        Me.ToolStrip_Main.SuspendLayout()
        CType(Me.CMaterialCollectionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView_Materials
        '
        Me.DataGridView_Materials.AllowUserToAddRows = False
        Me.DataGridView_Materials.AllowUserToResizeColumns = False
        Me.DataGridView_Materials.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DataGridView_Materials, "DataGridView_Materials")
        Me.DataGridView_Materials.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Materials.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.DataGridView_Materials.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Materials.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Materials.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Materials.ContextMenuStrip = Me.ContextMenuStrip_Materials
        Me.DataGridView_Materials.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView_Materials.Name = "DataGridView_Materials"
        Me.DataGridView_Materials.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_Materials.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ContextMenuStrip_Materials
        '
        Me.ContextMenuStrip_Materials.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_AddNewMaterial, Me.MenuItem_EditMaterial, Me.MenuItem_DuplicateMaterial, Me.MenuItem_DeleteMaterial})
        Me.ContextMenuStrip_Materials.Name = "MaterialsContextMenuStrip"
        resources.ApplyResources(Me.ContextMenuStrip_Materials, "ContextMenuStrip_Materials")
        '
        'MenuItem_AddNewMaterial
        '
        Me.MenuItem_AddNewMaterial.Name = "MenuItem_AddNewMaterial"
        resources.ApplyResources(Me.MenuItem_AddNewMaterial, "MenuItem_AddNewMaterial")
        '
        'MenuItem_EditMaterial
        '
        Me.MenuItem_EditMaterial.Name = "MenuItem_EditMaterial"
        resources.ApplyResources(Me.MenuItem_EditMaterial, "MenuItem_EditMaterial")
        '
        'MenuItem_DuplicateMaterial
        '
        Me.MenuItem_DuplicateMaterial.Name = "MenuItem_DuplicateMaterial"
        resources.ApplyResources(Me.MenuItem_DuplicateMaterial, "MenuItem_DuplicateMaterial")
        '
        'MenuItem_DeleteMaterial
        '
        Me.MenuItem_DeleteMaterial.Name = "MenuItem_DeleteMaterial"
        resources.ApplyResources(Me.MenuItem_DeleteMaterial, "MenuItem_DeleteMaterial")
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ToolStrip_Main
        '
        resources.ApplyResources(Me.ToolStrip_Main, "ToolStrip_Main")
        Me.ToolStrip_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Add, Me.ToolStripButton_Edit, Me.ToolStripButton_Duplicate, Me.ToolStripSeparator1, Me.ToolStripButton_Delete})
        Me.ToolStrip_Main.Name = "ToolStrip_Main"
        '
        'ToolStripButton_Add
        '
        resources.ApplyResources(Me.ToolStripButton_Add, "ToolStripButton_Add")
        Me.ToolStripButton_Add.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Add.Name = "ToolStripButton_Add"
        '
        'ToolStripButton_Edit
        '
        resources.ApplyResources(Me.ToolStripButton_Edit, "ToolStripButton_Edit")
        Me.ToolStripButton_Edit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Edit.Name = "ToolStripButton_Edit"
        '
        'ToolStripButton_Duplicate
        '
        resources.ApplyResources(Me.ToolStripButton_Duplicate, "ToolStripButton_Duplicate")
        Me.ToolStripButton_Duplicate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Duplicate.Name = "ToolStripButton_Duplicate"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripButton_Delete
        '
        resources.ApplyResources(Me.ToolStripButton_Delete, "ToolStripButton_Delete")
        Me.ToolStripButton_Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Delete.Name = "ToolStripButton_Delete"
        '
        'CMaterialCollectionBindingSource
        '
        Me.CMaterialCollectionBindingSource.DataSource = GetType(CMaterial_Collection)
        '
        'frmGridMaterials
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip_Main)
        Me.Controls.Add(Me.DataGridView_Materials)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmGridMaterials"
        CType(Me.DataGridView_Materials, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Materials.ResumeLayout(False)
        Me.ToolStrip_Main.ResumeLayout(False)
        Me.ToolStrip_Main.PerformLayout()
        CType(Me.CMaterialCollectionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView_Materials As System.Windows.Forms.DataGridView
    Friend WithEvents CMaterialCollectionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ContextMenuStrip_Materials As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem_AddNewMaterial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_EditMaterial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_DeleteMaterial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ToolStrip_Main As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Duplicate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_DuplicateMaterial As System.Windows.Forms.ToolStripMenuItem
End Class
