<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditMaterial2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditMaterial2))
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox_Image = New System.Windows.Forms.GroupBox()
        Me.btnRightArrow = New System.Windows.Forms.Button()
        Me.btnLeftArrow = New System.Windows.Forms.Button()
        Me.PictureBox_MaterialImages = New System.Windows.Forms.PictureBox()
        Me.txtMaterialConductivity = New System.Windows.Forms.TextBox()
        Me.lblConductivity = New System.Windows.Forms.Label()
        Me.txtMaterialResistivity = New System.Windows.Forms.TextBox()
        Me.lblMaterialResistivity = New System.Windows.Forms.Label()
        Me.txtMaterialName = New System.Windows.Forms.TextBox()
        Me.lblMaterialName = New System.Windows.Forms.Label()
        Me.txtRefTemp = New System.Windows.Forms.TextBox()
        Me.txtTempCoefficient = New System.Windows.Forms.TextBox()
        Me.lblRefTemp = New System.Windows.Forms.Label()
        Me.lblTempCoefficient = New System.Windows.Forms.Label()
        Me.lblLink = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtOperatingTemp = New System.Windows.Forms.TextBox()
        Me.lblOperatingTemp = New System.Windows.Forms.Label()
        Me.chkAddAsNewMaterial = New System.Windows.Forms.CheckBox()
        Me.GroupBox_Image.SuspendLayout()
        CType(Me.PictureBox_MaterialImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'GroupBox_Image
        '
        Me.GroupBox_Image.Controls.Add(Me.btnRightArrow)
        Me.GroupBox_Image.Controls.Add(Me.btnLeftArrow)
        Me.GroupBox_Image.Controls.Add(Me.PictureBox_MaterialImages)
        resources.ApplyResources(Me.GroupBox_Image, "GroupBox_Image")
        Me.GroupBox_Image.Name = "GroupBox_Image"
        Me.GroupBox_Image.TabStop = False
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
        'txtMaterialResistivity
        '
        resources.ApplyResources(Me.txtMaterialResistivity, "txtMaterialResistivity")
        Me.txtMaterialResistivity.Name = "txtMaterialResistivity"
        '
        'lblMaterialResistivity
        '
        resources.ApplyResources(Me.lblMaterialResistivity, "lblMaterialResistivity")
        Me.lblMaterialResistivity.Name = "lblMaterialResistivity"
        '
        'txtMaterialName
        '
        resources.ApplyResources(Me.txtMaterialName, "txtMaterialName")
        Me.txtMaterialName.Name = "txtMaterialName"
        '
        'lblMaterialName
        '
        resources.ApplyResources(Me.lblMaterialName, "lblMaterialName")
        Me.lblMaterialName.Name = "lblMaterialName"
        '
        'txtRefTemp
        '
        resources.ApplyResources(Me.txtRefTemp, "txtRefTemp")
        Me.txtRefTemp.Name = "txtRefTemp"
        '
        'txtTempCoefficient
        '
        resources.ApplyResources(Me.txtTempCoefficient, "txtTempCoefficient")
        Me.txtTempCoefficient.Name = "txtTempCoefficient"
        '
        'lblRefTemp
        '
        resources.ApplyResources(Me.lblRefTemp, "lblRefTemp")
        Me.lblRefTemp.Name = "lblRefTemp"
        '
        'lblTempCoefficient
        '
        resources.ApplyResources(Me.lblTempCoefficient, "lblTempCoefficient")
        Me.lblTempCoefficient.Name = "lblTempCoefficient"
        '
        'lblLink
        '
        resources.ApplyResources(Me.lblLink, "lblLink")
        Me.lblLink.Name = "lblLink"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtOperatingTemp
        '
        resources.ApplyResources(Me.txtOperatingTemp, "txtOperatingTemp")
        Me.txtOperatingTemp.Name = "txtOperatingTemp"
        '
        'lblOperatingTemp
        '
        resources.ApplyResources(Me.lblOperatingTemp, "lblOperatingTemp")
        Me.lblOperatingTemp.Name = "lblOperatingTemp"
        '
        'chkAddAsNewMaterial
        '
        resources.ApplyResources(Me.chkAddAsNewMaterial, "chkAddAsNewMaterial")
        Me.chkAddAsNewMaterial.Name = "chkAddAsNewMaterial"
        Me.chkAddAsNewMaterial.UseVisualStyleBackColor = True
        '
        'frmEditMaterial2
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.chkAddAsNewMaterial)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.lblTempCoefficient)
        Me.Controls.Add(Me.lblOperatingTemp)
        Me.Controls.Add(Me.lblRefTemp)
        Me.Controls.Add(Me.txtTempCoefficient)
        Me.Controls.Add(Me.txtOperatingTemp)
        Me.Controls.Add(Me.txtRefTemp)
        Me.Controls.Add(Me.GroupBox_Image)
        Me.Controls.Add(Me.txtMaterialConductivity)
        Me.Controls.Add(Me.lblConductivity)
        Me.Controls.Add(Me.txtMaterialResistivity)
        Me.Controls.Add(Me.lblMaterialResistivity)
        Me.Controls.Add(Me.txtMaterialName)
        Me.Controls.Add(Me.lblMaterialName)
        Me.Controls.Add(Me.lblLink)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditMaterial2"
        Me.ShowInTaskbar = False
        Me.GroupBox_Image.ResumeLayout(False)
        CType(Me.PictureBox_MaterialImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Image As System.Windows.Forms.GroupBox
    Friend WithEvents btnRightArrow As System.Windows.Forms.Button
    Friend WithEvents btnLeftArrow As System.Windows.Forms.Button
    Friend WithEvents PictureBox_MaterialImages As System.Windows.Forms.PictureBox
    Friend WithEvents txtMaterialConductivity As System.Windows.Forms.TextBox
    Friend WithEvents lblConductivity As System.Windows.Forms.Label
    Friend WithEvents txtMaterialResistivity As System.Windows.Forms.TextBox
    Friend WithEvents lblMaterialResistivity As System.Windows.Forms.Label
    Friend WithEvents txtMaterialName As System.Windows.Forms.TextBox
    Friend WithEvents lblMaterialName As System.Windows.Forms.Label
    Friend WithEvents txtRefTemp As System.Windows.Forms.TextBox
    Friend WithEvents txtTempCoefficient As System.Windows.Forms.TextBox
    Friend WithEvents lblRefTemp As System.Windows.Forms.Label
    Friend WithEvents lblTempCoefficient As System.Windows.Forms.Label
    Friend WithEvents lblLink As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtOperatingTemp As System.Windows.Forms.TextBox
    Friend WithEvents lblOperatingTemp As System.Windows.Forms.Label
    Friend WithEvents chkAddAsNewMaterial As System.Windows.Forms.CheckBox

End Class
