<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.GroupBox_AppInfo = New System.Windows.Forms.GroupBox()
        Me.linkLabel_Polar = New System.Windows.Forms.LinkLabel()
        Me.lblProductName = New System.Windows.Forms.Label()
        Me.lbProductVersion = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblExecutablePath = New System.Windows.Forms.Label()
        Me.lblDotNetFramework = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox_AppInfo.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_AppInfo
        '
        Me.GroupBox_AppInfo.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox_AppInfo.Controls.Add(Me.linkLabel_Polar)
        Me.GroupBox_AppInfo.Controls.Add(Me.lblProductName)
        Me.GroupBox_AppInfo.Controls.Add(Me.lbProductVersion)
        Me.GroupBox_AppInfo.Controls.Add(Me.lblCopyright)
        Me.GroupBox_AppInfo.Controls.Add(Me.lblExecutablePath)
        Me.GroupBox_AppInfo.Controls.Add(Me.lblDotNetFramework)
        Me.GroupBox_AppInfo.Location = New System.Drawing.Point(154, 2)
        Me.GroupBox_AppInfo.Name = "GroupBox_AppInfo"
        Me.GroupBox_AppInfo.Size = New System.Drawing.Size(348, 140)
        Me.GroupBox_AppInfo.TabIndex = 7
        Me.GroupBox_AppInfo.TabStop = False
        '
        'linkLabel_Polar
        '
        Me.linkLabel_Polar.AutoSize = True
        Me.linkLabel_Polar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkLabel_Polar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.linkLabel_Polar.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.linkLabel_Polar.Location = New System.Drawing.Point(7, 116)
        Me.linkLabel_Polar.Name = "linkLabel_Polar"
        Me.linkLabel_Polar.Size = New System.Drawing.Size(110, 16)
        Me.linkLabel_Polar.TabIndex = 2
        Me.linkLabel_Polar.TabStop = True
        Me.linkLabel_Polar.Text = "Northwind Devices"
        '
        'lblProductName
        '
        Me.lblProductName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.ForeColor = System.Drawing.Color.Black
        Me.lblProductName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblProductName.Location = New System.Drawing.Point(7, 12)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(320, 18)
        Me.lblProductName.TabIndex = 1
        Me.lblProductName.Text = "Product Name"
        Me.lblProductName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbProductVersion
        '
        Me.lbProductVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProductVersion.ForeColor = System.Drawing.Color.Black
        Me.lbProductVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbProductVersion.Location = New System.Drawing.Point(7, 33)
        Me.lbProductVersion.Name = "lbProductVersion"
        Me.lbProductVersion.Size = New System.Drawing.Size(320, 18)
        Me.lbProductVersion.TabIndex = 1
        Me.lbProductVersion.Text = "Product Version"
        Me.lbProductVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCopyright
        '
        Me.lblCopyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.ForeColor = System.Drawing.Color.Black
        Me.lblCopyright.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCopyright.Location = New System.Drawing.Point(123, 114)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(215, 18)
        Me.lblCopyright.TabIndex = 1
        Me.lblCopyright.Text = "Copyright"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblExecutablePath
        '
        Me.lblExecutablePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExecutablePath.ForeColor = System.Drawing.Color.Black
        Me.lblExecutablePath.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblExecutablePath.Location = New System.Drawing.Point(7, 54)
        Me.lblExecutablePath.Name = "lblExecutablePath"
        Me.lblExecutablePath.Size = New System.Drawing.Size(320, 18)
        Me.lblExecutablePath.TabIndex = 1
        Me.lblExecutablePath.Text = "Executable"
        Me.lblExecutablePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDotNetFramework
        '
        Me.lblDotNetFramework.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDotNetFramework.ForeColor = System.Drawing.Color.Black
        Me.lblDotNetFramework.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDotNetFramework.Location = New System.Drawing.Point(7, 75)
        Me.lblDotNetFramework.Name = "lblDotNetFramework"
        Me.lblDotNetFramework.Size = New System.Drawing.Size(320, 18)
        Me.lblDotNetFramework.TabIndex = 1
        Me.lblDotNetFramework.Text = ".NET CLR : "
        Me.lblDotNetFramework.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(427, 271)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(140, 140)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(6, 18)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(236, 16)
        Me.LinkLabel2.TabIndex = 11
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Temperature Coefficient of Resistance"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.LinkLabel4)
        Me.GroupBox1.Controls.Add(Me.LinkLabel2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 148)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(494, 114)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Resources"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(6, 48)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(284, 16)
        Me.LinkLabel4.TabIndex = 13
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Resistivity and Temperature Coefficient at 20 C"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(6, 78)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(296, 16)
        Me.LinkLabel1.TabIndex = 14
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Temperature Coefficients For Common Materials"
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 306)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox_AppInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAbout"
        Me.Text = "About"
        Me.GroupBox_AppInfo.ResumeLayout(False)
        Me.GroupBox_AppInfo.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_AppInfo As System.Windows.Forms.GroupBox
    Friend WithEvents linkLabel_Polar As System.Windows.Forms.LinkLabel
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents lbProductVersion As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblExecutablePath As System.Windows.Forms.Label
    Friend WithEvents lblDotNetFramework As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
