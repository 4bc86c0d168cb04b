<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCoefficientCalculator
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCoefficientCalculator))
        Me.txtP1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtP2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtT2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtT1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtCoefficientResult = New System.Windows.Forms.TextBox
        Me.btnCalculateTCR = New System.Windows.Forms.Button
        Me.lblCoefficientResult = New System.Windows.Forms.Label
        Me.btnClear = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCoefficientResult_Percentage = New System.Windows.Forms.TextBox
        Me.lblCoefficientResult_Percent = New System.Windows.Forms.Label
        Me.txtCoefficientResult_PartsPerMillion = New System.Windows.Forms.TextBox
        Me.lblCoefficientResult_PartsPerMillion = New System.Windows.Forms.Label
        Me.btnCopyRawValue = New System.Windows.Forms.Button
        Me.ToolTip_CopyButton = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnClose = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtP1
        '
        resources.ApplyResources(Me.txtP1, "txtP1")
        Me.txtP1.Name = "txtP1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtP2
        '
        resources.ApplyResources(Me.txtP2, "txtP2")
        Me.txtP2.Name = "txtP2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtT2
        '
        resources.ApplyResources(Me.txtT2, "txtT2")
        Me.txtT2.Name = "txtT2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtT1
        '
        resources.ApplyResources(Me.txtT1, "txtT1")
        Me.txtT1.Name = "txtT1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtCoefficientResult
        '
        resources.ApplyResources(Me.txtCoefficientResult, "txtCoefficientResult")
        Me.txtCoefficientResult.Name = "txtCoefficientResult"
        Me.txtCoefficientResult.ReadOnly = True
        '
        'btnCalculateTCR
        '
        resources.ApplyResources(Me.btnCalculateTCR, "btnCalculateTCR")
        Me.btnCalculateTCR.Name = "btnCalculateTCR"
        Me.btnCalculateTCR.UseVisualStyleBackColor = True
        '
        'lblCoefficientResult
        '
        resources.ApplyResources(Me.lblCoefficientResult, "lblCoefficientResult")
        Me.lblCoefficientResult.Name = "lblCoefficientResult"
        '
        'btnClear
        '
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Name = "btnClear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtCoefficientResult_Percentage
        '
        resources.ApplyResources(Me.txtCoefficientResult_Percentage, "txtCoefficientResult_Percentage")
        Me.txtCoefficientResult_Percentage.Name = "txtCoefficientResult_Percentage"
        Me.txtCoefficientResult_Percentage.ReadOnly = True
        '
        'lblCoefficientResult_Percent
        '
        resources.ApplyResources(Me.lblCoefficientResult_Percent, "lblCoefficientResult_Percent")
        Me.lblCoefficientResult_Percent.Name = "lblCoefficientResult_Percent"
        '
        'txtCoefficientResult_PartsPerMillion
        '
        resources.ApplyResources(Me.txtCoefficientResult_PartsPerMillion, "txtCoefficientResult_PartsPerMillion")
        Me.txtCoefficientResult_PartsPerMillion.Name = "txtCoefficientResult_PartsPerMillion"
        Me.txtCoefficientResult_PartsPerMillion.ReadOnly = True
        '
        'lblCoefficientResult_PartsPerMillion
        '
        resources.ApplyResources(Me.lblCoefficientResult_PartsPerMillion, "lblCoefficientResult_PartsPerMillion")
        Me.lblCoefficientResult_PartsPerMillion.Name = "lblCoefficientResult_PartsPerMillion"
        '
        'btnCopyRawValue
        '
        resources.ApplyResources(Me.btnCopyRawValue, "btnCopyRawValue")
        Me.btnCopyRawValue.Name = "btnCopyRawValue"
        Me.btnCopyRawValue.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblCoefficientResult_PartsPerMillion)
        Me.GroupBox1.Controls.Add(Me.txtCoefficientResult)
        Me.GroupBox1.Controls.Add(Me.btnCopyRawValue)
        Me.GroupBox1.Controls.Add(Me.txtCoefficientResult_Percentage)
        Me.GroupBox1.Controls.Add(Me.lblCoefficientResult)
        Me.GroupBox1.Controls.Add(Me.txtCoefficientResult_PartsPerMillion)
        Me.GroupBox1.Controls.Add(Me.lblCoefficientResult_Percent)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'frmCoefficientCalculator
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnCalculateTCR)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtT2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtT1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtP2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtP1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCoefficientCalculator"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtP1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtP2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtT2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtT1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCoefficientResult As System.Windows.Forms.TextBox
    Friend WithEvents btnCalculateTCR As System.Windows.Forms.Button
    Friend WithEvents lblCoefficientResult As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCoefficientResult_Percentage As System.Windows.Forms.TextBox
    Friend WithEvents lblCoefficientResult_Percent As System.Windows.Forms.Label
    Friend WithEvents txtCoefficientResult_PartsPerMillion As System.Windows.Forms.TextBox
    Friend WithEvents lblCoefficientResult_PartsPerMillion As System.Windows.Forms.Label
    Friend WithEvents btnCopyRawValue As System.Windows.Forms.Button
    Friend WithEvents ToolTip_CopyButton As System.Windows.Forms.ToolTip
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
