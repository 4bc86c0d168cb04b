Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBox_Materials_Resistivity As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox_Material As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox_Units As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_Unit_Millimetre As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Unit_Micron As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Unit_Inch As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Unit_Thou As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox_Track_Dimensions As System.Windows.Forms.GroupBox
    Friend WithEvents lblThickness As System.Windows.Forms.Label
    Friend WithEvents lblWidth2 As System.Windows.Forms.Label
    Friend WithEvents lblWidth1 As System.Windows.Forms.Label
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents txtT1 As System.Windows.Forms.TextBox
    Friend WithEvents txtW2 As System.Windows.Forms.TextBox
    Friend WithEvents txtW1 As System.Windows.Forms.TextBox
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents lblT1 As System.Windows.Forms.Label
    Friend WithEvents lblW2 As System.Windows.Forms.Label
    Friend WithEvents lblW1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_DC_Resistance As System.Windows.Forms.GroupBox
    Friend WithEvents txtResistanceResult_SingleTrack As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem_EditMaterials As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumberAccuracyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_ApplicationNote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_ParameterEntry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_ParameterEntry_Global As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_ParameterEntry_Individual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox_Voltage_Drop As System.Windows.Forms.GroupBox
    Friend WithEvents txtVoltageDrop As System.Windows.Forms.TextBox
    Friend WithEvents txtCurrent As System.Windows.Forms.TextBox
    Friend WithEvents lblVoltageDrop As System.Windows.Forms.Label
    Friend WithEvents lblCurrent As System.Windows.Forms.Label
    Friend WithEvents MenuItem_Debug_DisplayApplicationDataPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblConductivity As System.Windows.Forms.Label
    Friend WithEvents lblResistivity As System.Windows.Forms.Label
    Friend WithEvents MenuItem_BackgroundColour As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebugToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTempCoefficient As System.Windows.Forms.Label

End Class
