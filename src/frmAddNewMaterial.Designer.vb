<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddNewMaterial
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddNewMaterial))
        Me.lblMaterialName = New System.Windows.Forms.Label()
        Me.txtMaterialName = New System.Windows.Forms.TextBox()
        Me.lblMaterialResistivity = New System.Windows.Forms.Label()
        Me.txtMaterialResistivity = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnRightArrow = New System.Windows.Forms.Button()
        Me.btnLeftArrow = New System.Windows.Forms.Button()
        Me.PictureBox_MaterialImages = New System.Windows.Forms.PictureBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtRefTemp = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTempCoefficient = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMaterialConductivity = New System.Windows.Forms.TextBox()
        Me.lblConductivity = New System.Windows.Forms.Label()
        Me.lblLink = New System.Windows.Forms.Label()
        Me.lblOperatingTemp = New System.Windows.Forms.Label()
        Me.txtOperatingTemp = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox_MaterialImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMaterialName
        '
        resources.ApplyResources(Me.lblMaterialName, "lblMaterialName")
        Me.lblMaterialName.Name = "lblMaterialName"
        '
        'txtMaterialName
        '
        resources.ApplyResources(Me.txtMaterialName, "txtMaterialName")
        Me.txtMaterialName.Name = "txtMaterialName"
        '
        'lblMaterialResistivity
        '
        resources.ApplyResources(Me.lblMaterialResistivity, "lblMaterialResistivity")
        Me.lblMaterialResistivity.Name = "lblMaterialResistivity"
        '
        'txtMaterialResistivity
        '
        resources.ApplyResources(Me.txtMaterialResistivity, "txtMaterialResistivity")
        Me.txtMaterialResistivity.Name = "txtMaterialResistivity"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnRightArrow)
        Me.GroupBox1.Controls.Add(Me.btnLeftArrow)
        Me.GroupBox1.Controls.Add(Me.PictureBox_MaterialImages)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnRightArrow
        '
        resources.ApplyResources(Me.btnRightArrow, "btnRightArrow")
        Me.btnRightArrow.Name = "btnRightArrow"
        Me.btnRightArrow.UseVisualStyleBackColor = True
        '
        'btnLeftArrow
        '
        resources.ApplyResources(Me.btnLeftArrow, "btnLeftArrow")
        Me.btnLeftArrow.Name = "btnLeftArrow"
        Me.btnLeftArrow.UseVisualStyleBackColor = True
        '
        'PictureBox_MaterialImages
        '
        Me.PictureBox_MaterialImages.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.PictureBox_MaterialImages, "PictureBox_MaterialImages")
        Me.PictureBox_MaterialImages.Name = "PictureBox_MaterialImages"
        Me.PictureBox_MaterialImages.TabStop = False
        '
        'btnAdd
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtRefTemp
        '
        resources.ApplyResources(Me.txtRefTemp, "txtRefTemp")
        Me.txtRefTemp.Name = "txtRefTemp"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtTempCoefficient
        '
        resources.ApplyResources(Me.txtTempCoefficient, "txtTempCoefficient")
        Me.txtTempCoefficient.Name = "txtTempCoefficient"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtMaterialConductivity
        '
        resources.ApplyResources(Me.txtMaterialConductivity, "txtMaterialConductivity")
        Me.txtMaterialConductivity.Name = "txtMaterialConductivity"
        '
        'lblConductivity
        '
        resources.ApplyResources(Me.lblConductivity, "lblConductivity")
        Me.lblConductivity.Name = "lblConductivity"
        '
        'lblLink
        '
        resources.ApplyResources(Me.lblLink, "lblLink")
        Me.lblLink.Name = "lblLink"
        '
        'lblOperatingTemp
        '
        resources.ApplyResources(Me.lblOperatingTemp, "lblOperatingTemp")
        Me.lblOperatingTemp.Name = "lblOperatingTemp"
        '
        'txtOperatingTemp
        '
        resources.ApplyResources(Me.txtOperatingTemp, "txtOperatingTemp")
        Me.txtOperatingTemp.Name = "txtOperatingTemp"
        '
        'frmAddNewMaterial
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblOperatingTemp)
        Me.Controls.Add(Me.txtOperatingTemp)
        Me.Controls.Add(Me.txtMaterialConductivity)
        Me.Controls.Add(Me.lblConductivity)
        Me.Controls.Add(Me.txtTempCoefficient)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtRefTemp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtMaterialResistivity)
        Me.Controls.Add(Me.lblMaterialResistivity)
        Me.Controls.Add(Me.txtMaterialName)
        Me.Controls.Add(Me.lblMaterialName)
        Me.Controls.Add(Me.lblLink)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddNewMaterial"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox_MaterialImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMaterialName As System.Windows.Forms.Label
    Friend WithEvents txtMaterialName As System.Windows.Forms.TextBox
    Friend WithEvents lblMaterialResistivity As System.Windows.Forms.Label
    Friend WithEvents txtMaterialResistivity As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox_MaterialImages As System.Windows.Forms.PictureBox
    Friend WithEvents btnRightArrow As System.Windows.Forms.Button
    Friend WithEvents btnLeftArrow As System.Windows.Forms.Button
    Friend WithEvents btnAdd As Windows.Forms.Button
    Friend WithEvents btnCancel As Windows.Forms.Button
    Friend WithEvents txtRefTemp As Windows.Forms.TextBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents txtTempCoefficient As Windows.Forms.TextBox
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents txtMaterialConductivity As Windows.Forms.TextBox
    Friend WithEvents lblConductivity As Windows.Forms.Label
    Friend WithEvents lblLink As Windows.Forms.Label
    Friend WithEvents lblOperatingTemp As Windows.Forms.Label
    Friend WithEvents txtOperatingTemp As Windows.Forms.TextBox
End Class
