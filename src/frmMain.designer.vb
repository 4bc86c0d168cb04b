Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ComboBox_Materials_Resistivity = New System.Windows.Forms.ComboBox
        Me.GroupBox_Material = New System.Windows.Forms.GroupBox
        Me.lblCalculatedImpedance2 = New System.Windows.Forms.Label
        Me.lblCalculatedImpedance1 = New System.Windows.Forms.Label
        Me.txtCalculatedImpedance = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtOperatingTempVal = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtResistivityVal = New System.Windows.Forms.TextBox
        Me.txtConductivityVal = New System.Windows.Forms.TextBox
        Me.txtRefTempVal = New System.Windows.Forms.TextBox
        Me.txtCoefficientVal = New System.Windows.Forms.TextBox
        Me.lblTempCoefficient = New System.Windows.Forms.Label
        Me.lblRefTemp = New System.Windows.Forms.Label
        Me.lblConductivity = New System.Windows.Forms.Label
        Me.lblResistivity = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_EditMaterials = New System.Windows.Forms.ToolStripMenuItem
        Me.NumberAccuracyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResistanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_3_DP = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_4_DP = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_5_DP = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_6_DP = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_7_DP = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_8_DP = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_ParameterEntry = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_ParameterEntry_Global = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_ParameterEntry_Individual = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_BackgroundColour = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_BackgroundColourDefault = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_BackgroundColourCustom = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_CalculateTCR = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_DeleteSettingsFileOnExit = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_ApplicationNote = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_About = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_Debug_DisplayApplicationDataPath = New System.Windows.Forms.ToolStripMenuItem
        Me.DebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckCollectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GraphShowDatapointsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GraphSetStartingResistanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CalculateLAt04ResistanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GraphShowTextRegionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GraphShowDebugDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox_Units = New System.Windows.Forms.GroupBox
        Me.RadioButton_Unit_Millimetre = New System.Windows.Forms.RadioButton
        Me.RadioButton_Unit_Micron = New System.Windows.Forms.RadioButton
        Me.RadioButton_Unit_Inch = New System.Windows.Forms.RadioButton
        Me.RadioButton_Unit_Thou = New System.Windows.Forms.RadioButton
        Me.GroupBox_Track_Dimensions = New System.Windows.Forms.GroupBox
        Me.txtLength = New System.Windows.Forms.TextBox
        Me.txtT1 = New System.Windows.Forms.TextBox
        Me.txtW2 = New System.Windows.Forms.TextBox
        Me.txtW1 = New System.Windows.Forms.TextBox
        Me.lblL = New System.Windows.Forms.Label
        Me.lblLength = New System.Windows.Forms.Label
        Me.lblT1 = New System.Windows.Forms.Label
        Me.lblThickness = New System.Windows.Forms.Label
        Me.lblW2 = New System.Windows.Forms.Label
        Me.lblWidth2 = New System.Windows.Forms.Label
        Me.lblW1 = New System.Windows.Forms.Label
        Me.lblWidth1 = New System.Windows.Forms.Label
        Me.GroupBox_DC_Resistance = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtResistanceResult_TwoTrack = New System.Windows.Forms.TextBox
        Me.txtResistanceResult_SingleTrack = New System.Windows.Forms.TextBox
        Me.GroupBox_Voltage_Drop = New System.Windows.Forms.GroupBox
        Me.lblVoltageDrop = New System.Windows.Forms.Label
        Me.lblCurrent = New System.Windows.Forms.Label
        Me.txtVoltageDrop = New System.Windows.Forms.TextBox
        Me.txtCurrent = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.chkShowGrid = New System.Windows.Forms.CheckBox
        Me.nudBorderLeft = New System.Windows.Forms.NumericUpDown
        Me.lblBorderLeft = New System.Windows.Forms.Label
        Me.lblBorderBottom = New System.Windows.Forms.Label
        Me.nudBorderBottom = New System.Windows.Forms.NumericUpDown
        Me.chkTracking = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkTDRMode = New System.Windows.Forms.CheckBox
        Me.chkDarkMode = New System.Windows.Forms.CheckBox
        Me.btnTDRViewHelp = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnYScaleDown = New System.Windows.Forms.Button
        Me.btnYScaleUp = New System.Windows.Forms.Button
        Me.MyToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me._chartGraphicsSurface = New TRCPlus.CChartGraphicsSurface
        Me.btnLargeChart = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Material.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox_Units.SuspendLayout()
        Me.GroupBox_Track_Dimensions.SuspendLayout()
        Me.GroupBox_DC_Resistance.SuspendLayout()
        Me.GroupBox_Voltage_Drop.SuspendLayout()
        CType(Me.nudBorderLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBorderBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me._chartGraphicsSurface.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.LightCoral
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'ComboBox_Materials_Resistivity
        '
        Me.ComboBox_Materials_Resistivity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBox_Materials_Resistivity, "ComboBox_Materials_Resistivity")
        Me.ComboBox_Materials_Resistivity.FormattingEnabled = True
        Me.ComboBox_Materials_Resistivity.Name = "ComboBox_Materials_Resistivity"
        '
        'GroupBox_Material
        '
        Me.GroupBox_Material.Controls.Add(Me.lblCalculatedImpedance2)
        Me.GroupBox_Material.Controls.Add(Me.lblCalculatedImpedance1)
        Me.GroupBox_Material.Controls.Add(Me.txtCalculatedImpedance)
        Me.GroupBox_Material.Controls.Add(Me.Label2)
        Me.GroupBox_Material.Controls.Add(Me.txtOperatingTempVal)
        Me.GroupBox_Material.Controls.Add(Me.Label1)
        Me.GroupBox_Material.Controls.Add(Me.txtResistivityVal)
        Me.GroupBox_Material.Controls.Add(Me.txtConductivityVal)
        Me.GroupBox_Material.Controls.Add(Me.txtRefTempVal)
        Me.GroupBox_Material.Controls.Add(Me.txtCoefficientVal)
        Me.GroupBox_Material.Controls.Add(Me.lblTempCoefficient)
        Me.GroupBox_Material.Controls.Add(Me.lblRefTemp)
        Me.GroupBox_Material.Controls.Add(Me.lblConductivity)
        Me.GroupBox_Material.Controls.Add(Me.lblResistivity)
        Me.GroupBox_Material.Controls.Add(Me.ComboBox_Materials_Resistivity)
        resources.ApplyResources(Me.GroupBox_Material, "GroupBox_Material")
        Me.GroupBox_Material.Name = "GroupBox_Material"
        Me.GroupBox_Material.TabStop = False
        '
        'lblCalculatedImpedance2
        '
        resources.ApplyResources(Me.lblCalculatedImpedance2, "lblCalculatedImpedance2")
        Me.lblCalculatedImpedance2.Name = "lblCalculatedImpedance2"
        '
        'lblCalculatedImpedance1
        '
        resources.ApplyResources(Me.lblCalculatedImpedance1, "lblCalculatedImpedance1")
        Me.lblCalculatedImpedance1.Name = "lblCalculatedImpedance1"
        '
        'txtCalculatedImpedance
        '
        Me.txtCalculatedImpedance.BackColor = System.Drawing.Color.Azure
        resources.ApplyResources(Me.txtCalculatedImpedance, "txtCalculatedImpedance")
        Me.txtCalculatedImpedance.Name = "txtCalculatedImpedance"
        Me.txtCalculatedImpedance.ReadOnly = True
        Me.txtCalculatedImpedance.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtOperatingTempVal
        '
        Me.txtOperatingTempVal.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtOperatingTempVal, "txtOperatingTempVal")
        Me.txtOperatingTempVal.Name = "txtOperatingTempVal"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtResistivityVal
        '
        Me.txtResistivityVal.BackColor = System.Drawing.Color.Azure
        resources.ApplyResources(Me.txtResistivityVal, "txtResistivityVal")
        Me.txtResistivityVal.Name = "txtResistivityVal"
        Me.txtResistivityVal.ReadOnly = True
        Me.txtResistivityVal.TabStop = False
        '
        'txtConductivityVal
        '
        Me.txtConductivityVal.BackColor = System.Drawing.Color.Azure
        resources.ApplyResources(Me.txtConductivityVal, "txtConductivityVal")
        Me.txtConductivityVal.Name = "txtConductivityVal"
        Me.txtConductivityVal.ReadOnly = True
        Me.txtConductivityVal.TabStop = False
        '
        'txtRefTempVal
        '
        Me.txtRefTempVal.BackColor = System.Drawing.Color.Azure
        resources.ApplyResources(Me.txtRefTempVal, "txtRefTempVal")
        Me.txtRefTempVal.Name = "txtRefTempVal"
        Me.txtRefTempVal.ReadOnly = True
        Me.txtRefTempVal.TabStop = False
        '
        'txtCoefficientVal
        '
        Me.txtCoefficientVal.BackColor = System.Drawing.Color.Azure
        resources.ApplyResources(Me.txtCoefficientVal, "txtCoefficientVal")
        Me.txtCoefficientVal.Name = "txtCoefficientVal"
        Me.txtCoefficientVal.ReadOnly = True
        Me.txtCoefficientVal.TabStop = False
        '
        'lblTempCoefficient
        '
        resources.ApplyResources(Me.lblTempCoefficient, "lblTempCoefficient")
        Me.lblTempCoefficient.Name = "lblTempCoefficient"
        '
        'lblRefTemp
        '
        resources.ApplyResources(Me.lblRefTemp, "lblRefTemp")
        Me.lblRefTemp.Name = "lblRefTemp"
        '
        'lblConductivity
        '
        resources.ApplyResources(Me.lblConductivity, "lblConductivity")
        Me.lblConductivity.Name = "lblConductivity"
        '
        'lblResistivity
        '
        resources.ApplyResources(Me.lblResistivity, "lblResistivity")
        Me.lblResistivity.Name = "lblResistivity"
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem, Me.DebugToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem, Me.MenuItem_Exit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'PrintToolStripMenuItem
        '
        resources.ApplyResources(Me.PrintToolStripMenuItem, "PrintToolStripMenuItem")
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        '
        'MenuItem_Exit
        '
        Me.MenuItem_Exit.Name = "MenuItem_Exit"
        resources.ApplyResources(Me.MenuItem_Exit, "MenuItem_Exit")
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.MenuItem_EditMaterials, Me.NumberAccuracyToolStripMenuItem, Me.MenuItem_ParameterEntry, Me.MenuItem_BackgroundColour, Me.MenuItem_CalculateTCR, Me.ToolStripMenuItem_DeleteSettingsFileOnExit})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        resources.ApplyResources(Me.ToolsToolStripMenuItem, "ToolsToolStripMenuItem")
        '
        'OptionsToolStripMenuItem
        '
        resources.ApplyResources(Me.OptionsToolStripMenuItem, "OptionsToolStripMenuItem")
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        '
        'MenuItem_EditMaterials
        '
        Me.MenuItem_EditMaterials.Name = "MenuItem_EditMaterials"
        resources.ApplyResources(Me.MenuItem_EditMaterials, "MenuItem_EditMaterials")
        '
        'NumberAccuracyToolStripMenuItem
        '
        Me.NumberAccuracyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResistanceToolStripMenuItem})
        Me.NumberAccuracyToolStripMenuItem.Name = "NumberAccuracyToolStripMenuItem"
        resources.ApplyResources(Me.NumberAccuracyToolStripMenuItem, "NumberAccuracyToolStripMenuItem")
        '
        'ResistanceToolStripMenuItem
        '
        Me.ResistanceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_3_DP, Me.MenuItem_4_DP, Me.MenuItem_5_DP, Me.MenuItem_6_DP, Me.MenuItem_7_DP, Me.MenuItem_8_DP})
        Me.ResistanceToolStripMenuItem.Name = "ResistanceToolStripMenuItem"
        resources.ApplyResources(Me.ResistanceToolStripMenuItem, "ResistanceToolStripMenuItem")
        '
        'MenuItem_3_DP
        '
        Me.MenuItem_3_DP.Name = "MenuItem_3_DP"
        resources.ApplyResources(Me.MenuItem_3_DP, "MenuItem_3_DP")
        '
        'MenuItem_4_DP
        '
        Me.MenuItem_4_DP.Name = "MenuItem_4_DP"
        resources.ApplyResources(Me.MenuItem_4_DP, "MenuItem_4_DP")
        '
        'MenuItem_5_DP
        '
        Me.MenuItem_5_DP.Name = "MenuItem_5_DP"
        resources.ApplyResources(Me.MenuItem_5_DP, "MenuItem_5_DP")
        '
        'MenuItem_6_DP
        '
        Me.MenuItem_6_DP.Name = "MenuItem_6_DP"
        resources.ApplyResources(Me.MenuItem_6_DP, "MenuItem_6_DP")
        '
        'MenuItem_7_DP
        '
        Me.MenuItem_7_DP.Name = "MenuItem_7_DP"
        resources.ApplyResources(Me.MenuItem_7_DP, "MenuItem_7_DP")
        '
        'MenuItem_8_DP
        '
        Me.MenuItem_8_DP.Name = "MenuItem_8_DP"
        resources.ApplyResources(Me.MenuItem_8_DP, "MenuItem_8_DP")
        '
        'MenuItem_ParameterEntry
        '
        Me.MenuItem_ParameterEntry.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_ParameterEntry_Global, Me.MenuItem_ParameterEntry_Individual})
        Me.MenuItem_ParameterEntry.Name = "MenuItem_ParameterEntry"
        resources.ApplyResources(Me.MenuItem_ParameterEntry, "MenuItem_ParameterEntry")
        '
        'MenuItem_ParameterEntry_Global
        '
        Me.MenuItem_ParameterEntry_Global.CheckOnClick = True
        Me.MenuItem_ParameterEntry_Global.Name = "MenuItem_ParameterEntry_Global"
        resources.ApplyResources(Me.MenuItem_ParameterEntry_Global, "MenuItem_ParameterEntry_Global")
        '
        'MenuItem_ParameterEntry_Individual
        '
        Me.MenuItem_ParameterEntry_Individual.CheckOnClick = True
        Me.MenuItem_ParameterEntry_Individual.Name = "MenuItem_ParameterEntry_Individual"
        resources.ApplyResources(Me.MenuItem_ParameterEntry_Individual, "MenuItem_ParameterEntry_Individual")
        '
        'MenuItem_BackgroundColour
        '
        Me.MenuItem_BackgroundColour.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_BackgroundColourDefault, Me.MenuItem_BackgroundColourCustom})
        Me.MenuItem_BackgroundColour.Name = "MenuItem_BackgroundColour"
        resources.ApplyResources(Me.MenuItem_BackgroundColour, "MenuItem_BackgroundColour")
        '
        'MenuItem_BackgroundColourDefault
        '
        Me.MenuItem_BackgroundColourDefault.Name = "MenuItem_BackgroundColourDefault"
        resources.ApplyResources(Me.MenuItem_BackgroundColourDefault, "MenuItem_BackgroundColourDefault")
        '
        'MenuItem_BackgroundColourCustom
        '
        Me.MenuItem_BackgroundColourCustom.Name = "MenuItem_BackgroundColourCustom"
        resources.ApplyResources(Me.MenuItem_BackgroundColourCustom, "MenuItem_BackgroundColourCustom")
        '
        'MenuItem_CalculateTCR
        '
        Me.MenuItem_CalculateTCR.Name = "MenuItem_CalculateTCR"
        resources.ApplyResources(Me.MenuItem_CalculateTCR, "MenuItem_CalculateTCR")
        '
        'ToolStripMenuItem_DeleteSettingsFileOnExit
        '
        Me.ToolStripMenuItem_DeleteSettingsFileOnExit.Name = "ToolStripMenuItem_DeleteSettingsFileOnExit"
        resources.ApplyResources(Me.ToolStripMenuItem_DeleteSettingsFileOnExit, "ToolStripMenuItem_DeleteSettingsFileOnExit")
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_ApplicationNote, Me.MenuItem_About, Me.MenuItem_Debug_DisplayApplicationDataPath})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'MenuItem_ApplicationNote
        '
        Me.MenuItem_ApplicationNote.Name = "MenuItem_ApplicationNote"
        resources.ApplyResources(Me.MenuItem_ApplicationNote, "MenuItem_ApplicationNote")
        '
        'MenuItem_About
        '
        Me.MenuItem_About.Name = "MenuItem_About"
        resources.ApplyResources(Me.MenuItem_About, "MenuItem_About")
        '
        'MenuItem_Debug_DisplayApplicationDataPath
        '
        Me.MenuItem_Debug_DisplayApplicationDataPath.Name = "MenuItem_Debug_DisplayApplicationDataPath"
        resources.ApplyResources(Me.MenuItem_Debug_DisplayApplicationDataPath, "MenuItem_Debug_DisplayApplicationDataPath")
        '
        'DebugToolStripMenuItem
        '
        Me.DebugToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckCollectionToolStripMenuItem, Me.GraphShowDatapointsToolStripMenuItem, Me.GraphSetStartingResistanceToolStripMenuItem, Me.CalculateLAt04ResistanceToolStripMenuItem, Me.GraphShowTextRegionsToolStripMenuItem, Me.GraphShowDebugDataToolStripMenuItem})
        resources.ApplyResources(Me.DebugToolStripMenuItem, "DebugToolStripMenuItem")
        Me.DebugToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.DebugToolStripMenuItem.Name = "DebugToolStripMenuItem"
        '
        'CheckCollectionToolStripMenuItem
        '
        resources.ApplyResources(Me.CheckCollectionToolStripMenuItem, "CheckCollectionToolStripMenuItem")
        Me.CheckCollectionToolStripMenuItem.Name = "CheckCollectionToolStripMenuItem"
        '
        'GraphShowDatapointsToolStripMenuItem
        '
        resources.ApplyResources(Me.GraphShowDatapointsToolStripMenuItem, "GraphShowDatapointsToolStripMenuItem")
        Me.GraphShowDatapointsToolStripMenuItem.Name = "GraphShowDatapointsToolStripMenuItem"
        '
        'GraphSetStartingResistanceToolStripMenuItem
        '
        resources.ApplyResources(Me.GraphSetStartingResistanceToolStripMenuItem, "GraphSetStartingResistanceToolStripMenuItem")
        Me.GraphSetStartingResistanceToolStripMenuItem.Name = "GraphSetStartingResistanceToolStripMenuItem"
        '
        'CalculateLAt04ResistanceToolStripMenuItem
        '
        resources.ApplyResources(Me.CalculateLAt04ResistanceToolStripMenuItem, "CalculateLAt04ResistanceToolStripMenuItem")
        Me.CalculateLAt04ResistanceToolStripMenuItem.Name = "CalculateLAt04ResistanceToolStripMenuItem"
        '
        'GraphShowTextRegionsToolStripMenuItem
        '
        Me.GraphShowTextRegionsToolStripMenuItem.CheckOnClick = True
        Me.GraphShowTextRegionsToolStripMenuItem.Name = "GraphShowTextRegionsToolStripMenuItem"
        resources.ApplyResources(Me.GraphShowTextRegionsToolStripMenuItem, "GraphShowTextRegionsToolStripMenuItem")
        '
        'GraphShowDebugDataToolStripMenuItem
        '
        Me.GraphShowDebugDataToolStripMenuItem.Name = "GraphShowDebugDataToolStripMenuItem"
        resources.ApplyResources(Me.GraphShowDebugDataToolStripMenuItem, "GraphShowDebugDataToolStripMenuItem")
        '
        'GroupBox_Units
        '
        Me.GroupBox_Units.Controls.Add(Me.RadioButton_Unit_Millimetre)
        Me.GroupBox_Units.Controls.Add(Me.RadioButton_Unit_Micron)
        Me.GroupBox_Units.Controls.Add(Me.RadioButton_Unit_Inch)
        Me.GroupBox_Units.Controls.Add(Me.RadioButton_Unit_Thou)
        resources.ApplyResources(Me.GroupBox_Units, "GroupBox_Units")
        Me.GroupBox_Units.Name = "GroupBox_Units"
        Me.GroupBox_Units.TabStop = False
        '
        'RadioButton_Unit_Millimetre
        '
        resources.ApplyResources(Me.RadioButton_Unit_Millimetre, "RadioButton_Unit_Millimetre")
        Me.RadioButton_Unit_Millimetre.Name = "RadioButton_Unit_Millimetre"
        Me.RadioButton_Unit_Millimetre.TabStop = True
        Me.RadioButton_Unit_Millimetre.UseVisualStyleBackColor = True
        '
        'RadioButton_Unit_Micron
        '
        resources.ApplyResources(Me.RadioButton_Unit_Micron, "RadioButton_Unit_Micron")
        Me.RadioButton_Unit_Micron.Name = "RadioButton_Unit_Micron"
        Me.RadioButton_Unit_Micron.TabStop = True
        Me.RadioButton_Unit_Micron.UseVisualStyleBackColor = True
        '
        'RadioButton_Unit_Inch
        '
        resources.ApplyResources(Me.RadioButton_Unit_Inch, "RadioButton_Unit_Inch")
        Me.RadioButton_Unit_Inch.Name = "RadioButton_Unit_Inch"
        Me.RadioButton_Unit_Inch.TabStop = True
        Me.RadioButton_Unit_Inch.UseVisualStyleBackColor = True
        '
        'RadioButton_Unit_Thou
        '
        resources.ApplyResources(Me.RadioButton_Unit_Thou, "RadioButton_Unit_Thou")
        Me.RadioButton_Unit_Thou.Name = "RadioButton_Unit_Thou"
        Me.RadioButton_Unit_Thou.TabStop = True
        Me.RadioButton_Unit_Thou.UseVisualStyleBackColor = True
        '
        'GroupBox_Track_Dimensions
        '
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.txtLength)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.txtT1)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.txtW2)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.txtW1)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblL)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblLength)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblT1)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblThickness)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblW2)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblWidth2)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblW1)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblWidth1)
        resources.ApplyResources(Me.GroupBox_Track_Dimensions, "GroupBox_Track_Dimensions")
        Me.GroupBox_Track_Dimensions.Name = "GroupBox_Track_Dimensions"
        Me.GroupBox_Track_Dimensions.TabStop = False
        '
        'txtLength
        '
        resources.ApplyResources(Me.txtLength, "txtLength")
        Me.txtLength.Name = "txtLength"
        '
        'txtT1
        '
        resources.ApplyResources(Me.txtT1, "txtT1")
        Me.txtT1.Name = "txtT1"
        '
        'txtW2
        '
        resources.ApplyResources(Me.txtW2, "txtW2")
        Me.txtW2.Name = "txtW2"
        '
        'txtW1
        '
        resources.ApplyResources(Me.txtW1, "txtW1")
        Me.txtW1.Name = "txtW1"
        '
        'lblL
        '
        resources.ApplyResources(Me.lblL, "lblL")
        Me.lblL.Name = "lblL"
        '
        'lblLength
        '
        resources.ApplyResources(Me.lblLength, "lblLength")
        Me.lblLength.Name = "lblLength"
        '
        'lblT1
        '
        resources.ApplyResources(Me.lblT1, "lblT1")
        Me.lblT1.Name = "lblT1"
        '
        'lblThickness
        '
        resources.ApplyResources(Me.lblThickness, "lblThickness")
        Me.lblThickness.Name = "lblThickness"
        '
        'lblW2
        '
        resources.ApplyResources(Me.lblW2, "lblW2")
        Me.lblW2.Name = "lblW2"
        '
        'lblWidth2
        '
        resources.ApplyResources(Me.lblWidth2, "lblWidth2")
        Me.lblWidth2.Name = "lblWidth2"
        '
        'lblW1
        '
        resources.ApplyResources(Me.lblW1, "lblW1")
        Me.lblW1.Name = "lblW1"
        '
        'lblWidth1
        '
        resources.ApplyResources(Me.lblWidth1, "lblWidth1")
        Me.lblWidth1.Name = "lblWidth1"
        '
        'GroupBox_DC_Resistance
        '
        Me.GroupBox_DC_Resistance.Controls.Add(Me.Label4)
        Me.GroupBox_DC_Resistance.Controls.Add(Me.Label3)
        Me.GroupBox_DC_Resistance.Controls.Add(Me.txtResistanceResult_TwoTrack)
        Me.GroupBox_DC_Resistance.Controls.Add(Me.txtResistanceResult_SingleTrack)
        resources.ApplyResources(Me.GroupBox_DC_Resistance, "GroupBox_DC_Resistance")
        Me.GroupBox_DC_Resistance.Name = "GroupBox_DC_Resistance"
        Me.GroupBox_DC_Resistance.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtResistanceResult_TwoTrack
        '
        Me.txtResistanceResult_TwoTrack.BackColor = System.Drawing.Color.Azure
        resources.ApplyResources(Me.txtResistanceResult_TwoTrack, "txtResistanceResult_TwoTrack")
        Me.txtResistanceResult_TwoTrack.Name = "txtResistanceResult_TwoTrack"
        Me.txtResistanceResult_TwoTrack.ReadOnly = True
        Me.txtResistanceResult_TwoTrack.TabStop = False
        '
        'txtResistanceResult_SingleTrack
        '
        Me.txtResistanceResult_SingleTrack.BackColor = System.Drawing.Color.Azure
        resources.ApplyResources(Me.txtResistanceResult_SingleTrack, "txtResistanceResult_SingleTrack")
        Me.txtResistanceResult_SingleTrack.Name = "txtResistanceResult_SingleTrack"
        Me.txtResistanceResult_SingleTrack.ReadOnly = True
        Me.txtResistanceResult_SingleTrack.TabStop = False
        '
        'GroupBox_Voltage_Drop
        '
        Me.GroupBox_Voltage_Drop.Controls.Add(Me.lblVoltageDrop)
        Me.GroupBox_Voltage_Drop.Controls.Add(Me.lblCurrent)
        Me.GroupBox_Voltage_Drop.Controls.Add(Me.txtVoltageDrop)
        Me.GroupBox_Voltage_Drop.Controls.Add(Me.txtCurrent)
        resources.ApplyResources(Me.GroupBox_Voltage_Drop, "GroupBox_Voltage_Drop")
        Me.GroupBox_Voltage_Drop.Name = "GroupBox_Voltage_Drop"
        Me.GroupBox_Voltage_Drop.TabStop = False
        '
        'lblVoltageDrop
        '
        resources.ApplyResources(Me.lblVoltageDrop, "lblVoltageDrop")
        Me.lblVoltageDrop.Name = "lblVoltageDrop"
        '
        'lblCurrent
        '
        resources.ApplyResources(Me.lblCurrent, "lblCurrent")
        Me.lblCurrent.Name = "lblCurrent"
        '
        'txtVoltageDrop
        '
        Me.txtVoltageDrop.BackColor = System.Drawing.Color.Azure
        resources.ApplyResources(Me.txtVoltageDrop, "txtVoltageDrop")
        Me.txtVoltageDrop.Name = "txtVoltageDrop"
        Me.txtVoltageDrop.ReadOnly = True
        Me.txtVoltageDrop.TabStop = False
        '
        'txtCurrent
        '
        resources.ApplyResources(Me.txtCurrent, "txtCurrent")
        Me.txtCurrent.Name = "txtCurrent"
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'chkShowGrid
        '
        resources.ApplyResources(Me.chkShowGrid, "chkShowGrid")
        Me.chkShowGrid.Name = "chkShowGrid"
        Me.chkShowGrid.UseVisualStyleBackColor = True
        '
        'nudBorderLeft
        '
        resources.ApplyResources(Me.nudBorderLeft, "nudBorderLeft")
        Me.nudBorderLeft.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudBorderLeft.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudBorderLeft.Name = "nudBorderLeft"
        Me.nudBorderLeft.Value = New Decimal(New Integer() {22, 0, 0, 0})
        '
        'lblBorderLeft
        '
        resources.ApplyResources(Me.lblBorderLeft, "lblBorderLeft")
        Me.lblBorderLeft.Name = "lblBorderLeft"
        '
        'lblBorderBottom
        '
        resources.ApplyResources(Me.lblBorderBottom, "lblBorderBottom")
        Me.lblBorderBottom.Name = "lblBorderBottom"
        '
        'nudBorderBottom
        '
        resources.ApplyResources(Me.nudBorderBottom, "nudBorderBottom")
        Me.nudBorderBottom.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudBorderBottom.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudBorderBottom.Name = "nudBorderBottom"
        Me.nudBorderBottom.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'chkTracking
        '
        resources.ApplyResources(Me.chkTracking, "chkTracking")
        Me.chkTracking.Name = "chkTracking"
        Me.chkTracking.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nudBorderLeft)
        Me.GroupBox1.Controls.Add(Me.lblBorderLeft)
        Me.GroupBox1.Controls.Add(Me.lblBorderBottom)
        Me.GroupBox1.Controls.Add(Me.nudBorderBottom)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkTDRMode
        '
        resources.ApplyResources(Me.chkTDRMode, "chkTDRMode")
        Me.chkTDRMode.Name = "chkTDRMode"
        Me.chkTDRMode.UseVisualStyleBackColor = True
        '
        'chkDarkMode
        '
        resources.ApplyResources(Me.chkDarkMode, "chkDarkMode")
        Me.chkDarkMode.Name = "chkDarkMode"
        Me.chkDarkMode.UseVisualStyleBackColor = True
        '
        'btnTDRViewHelp
        '
        resources.ApplyResources(Me.btnTDRViewHelp, "btnTDRViewHelp")
        Me.btnTDRViewHelp.Name = "btnTDRViewHelp"
        Me.btnTDRViewHelp.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnYScaleDown)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.btnYScaleUp)
        Me.GroupBox2.Controls.Add(Me.chkTDRMode)
        Me.GroupBox2.Controls.Add(Me.btnTDRViewHelp)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnYScaleDown
        '
        resources.ApplyResources(Me.btnYScaleDown, "btnYScaleDown")
        Me.btnYScaleDown.Name = "btnYScaleDown"
        Me.btnYScaleDown.UseVisualStyleBackColor = True
        '
        'btnYScaleUp
        '
        resources.ApplyResources(Me.btnYScaleUp, "btnYScaleUp")
        Me.btnYScaleUp.Name = "btnYScaleUp"
        Me.btnYScaleUp.UseVisualStyleBackColor = True
        '
        '_chartGraphicsSurface
        '
        Me._chartGraphicsSurface.Alt_TDR_Mode = False
        resources.ApplyResources(Me._chartGraphicsSurface, "_chartGraphicsSurface")
        Me._chartGraphicsSurface.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._chartGraphicsSurface.BorderBottom = 20.0!
        Me._chartGraphicsSurface.BorderLeft = 20.0!
        Me._chartGraphicsSurface.Controls.Add(Me.btnLargeChart)
        Me._chartGraphicsSurface.CurrentZoomValue = 1.0!
        Me._chartGraphicsSurface.Cursor = System.Windows.Forms.Cursors.Default
        Me._chartGraphicsSurface.DebugShowMouseAndGraphData = False
        Me._chartGraphicsSurface.Name = "_chartGraphicsSurface"
        Me._chartGraphicsSurface.ShowDebugTextRects = False
        Me._chartGraphicsSurface.ShowGridLines = False
        Me._chartGraphicsSurface.ShowTrackingDataPoint = False
        Me._chartGraphicsSurface.TickCountX = 0
        Me._chartGraphicsSurface.TickCountY = 0
        Me._chartGraphicsSurface.TickSpacingX_GraphUnits = 1.0!
        Me._chartGraphicsSurface.TickSpacingY_GraphUnits = 1.0!
        Me._chartGraphicsSurface.Units = TRCPlus.mConstants.eUNITS.Thou_Mils
        Me._chartGraphicsSurface.XAxis_RangeMax_GraphUnits = 10.0R
        Me._chartGraphicsSurface.XAxis_RangeMin_GraphUnits = 0.0R
        Me._chartGraphicsSurface.YAxis_RangeMax_GraphUnits = 10.0R
        Me._chartGraphicsSurface.YAxis_RangeMin_GraphUnits = 0.0R
        Me._chartGraphicsSurface.YAxisLabelName = "Resistance  Ω  "
        '
        'btnLargeChart
        '
        resources.ApplyResources(Me.btnLargeChart, "btnLargeChart")
        Me.btnLargeChart.BackColor = System.Drawing.Color.Transparent
        Me.btnLargeChart.FlatAppearance.BorderSize = 0
        Me.btnLargeChart.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnLargeChart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnLargeChart.Name = "btnLargeChart"
        Me.MyToolTip.SetToolTip(Me.btnLargeChart, resources.GetString("btnLargeChart.ToolTip"))
        Me.btnLargeChart.UseVisualStyleBackColor = False
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.chkDarkMode)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkTracking)
        Me.Controls.Add(Me.chkShowGrid)
        Me.Controls.Add(Me._chartGraphicsSurface)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox_Voltage_Drop)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox_DC_Resistance)
        Me.Controls.Add(Me.GroupBox_Track_Dimensions)
        Me.Controls.Add(Me.GroupBox_Units)
        Me.Controls.Add(Me.GroupBox_Material)
        Me.Controls.Add(Me.PictureBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Material.ResumeLayout(False)
        Me.GroupBox_Material.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox_Units.ResumeLayout(False)
        Me.GroupBox_Units.PerformLayout()
        Me.GroupBox_Track_Dimensions.ResumeLayout(False)
        Me.GroupBox_Track_Dimensions.PerformLayout()
        Me.GroupBox_DC_Resistance.ResumeLayout(False)
        Me.GroupBox_DC_Resistance.PerformLayout()
        Me.GroupBox_Voltage_Drop.ResumeLayout(False)
        Me.GroupBox_Voltage_Drop.PerformLayout()
        CType(Me.nudBorderLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBorderBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me._chartGraphicsSurface.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
