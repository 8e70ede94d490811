Partial Public NotInheritable Class ArchiveEditorForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ArchiveEditorForm))
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.FirstToolButton = New System.Windows.Forms.ToolStripButton()
        Me.SecondToolButton = New System.Windows.Forms.ToolStripButton()
        Me.ThirdToolButton = New System.Windows.Forms.ToolStripButton()
        Me.FourthToolButton = New System.Windows.Forms.ToolStripButton()
        Me.NameGroupBox = New System.Windows.Forms.GroupBox()
        Me.InputTextBox = New System.Windows.Forms.TextBox()
        Me.FirstLabel = New System.Windows.Forms.Label()
        Me.SecondLabel = New System.Windows.Forms.Label()
        Me.ThirdLabel = New System.Windows.Forms.Label()
        Me.FourthLabel = New System.Windows.Forms.Label()
        Me.FifthLabel = New System.Windows.Forms.Label()
        Me.SixthLabel = New System.Windows.Forms.Label()
        Me.SeventhLabel = New System.Windows.Forms.Label()
        Me.EighthLabel = New System.Windows.Forms.Label()
        Me.FirstProgressBar = New System.Windows.Forms.ProgressBar()
        Me.FirstNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.SecondNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.SecondProgressBar = New System.Windows.Forms.ProgressBar()
        Me.ThirdNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.ThirdProgressBar = New System.Windows.Forms.ProgressBar()
        Me.FourthNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.FourthProgressBar = New System.Windows.Forms.ProgressBar()
        Me.FifthNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.FifthProgressBar = New System.Windows.Forms.ProgressBar()
        Me.SixthNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.SixthProgressBar = New System.Windows.Forms.ProgressBar()
        Me.SeventhNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.SeventhProgressBar = New System.Windows.Forms.ProgressBar()
        Me.EighthNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.EighthProgressBar = New System.Windows.Forms.ProgressBar()
        Me.FirstButton = New System.Windows.Forms.Button()
        Me.SecondButton = New System.Windows.Forms.Button()
        Me.ThirdButton = New System.Windows.Forms.Button()
        Me.FourthButton = New System.Windows.Forms.Button()
        Me.FifthButton = New System.Windows.Forms.Button()
        Me.SixthButton = New System.Windows.Forms.Button()
        Me.SeventhButton = New System.Windows.Forms.Button()
        Me.EighthButton = New System.Windows.Forms.Button()
        Me.NinthButton = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.MainToolStrip.SuspendLayout()
        Me.NameGroupBox.SuspendLayout()
        CType(Me.FirstNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThirdNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FourthNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FifthNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SixthNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeventhNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EighthNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainToolStrip
        '
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FirstToolButton, Me.SecondToolButton, Me.ThirdToolButton, Me.FourthToolButton})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "toplevel"
        Me.MainToolStrip.Size = New System.Drawing.Size(536, 31)
        Me.MainToolStrip.TabIndex = 0
        Me.MainToolStrip.Text = "toplevel"
        '
        'FirstToolButton
        '
        Me.FirstToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FirstToolButton.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.FirstToolButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FirstToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FirstToolButton.Name = "ToolStripButton1"
        Me.FirstToolButton.Size = New System.Drawing.Size(28, 28)
        Me.FirstToolButton.ToolTipText = "Save"
        '
        'SecondToolButton
        '
        Me.SecondToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SecondToolButton.Image = CType(resources.GetObject("SeeATPsToolStripButton.Image"), System.Drawing.Image)
        Me.SecondToolButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SecondToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SecondToolButton.Name = "SeeATPsToolStripButton"
        Me.SecondToolButton.Size = New System.Drawing.Size(28, 28)
        Me.SecondToolButton.ToolTipText = "Toggles ATP Viewer"
        '
        'ThirdToolButton
        '
        Me.ThirdToolButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ThirdToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ThirdToolButton.Image = CType(resources.GetObject("ExitToolStripButton.Image"), System.Drawing.Image)
        Me.ThirdToolButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ThirdToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ThirdToolButton.Name = "ExitToolStripButton"
        Me.ThirdToolButton.Size = New System.Drawing.Size(28, 28)
        Me.ThirdToolButton.ToolTipText = "Exit"
        '
        'FourthToolButton
        '
        Me.FourthToolButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.FourthToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FourthToolButton.Image = CType(resources.GetObject("spinTransform.Image"), System.Drawing.Image)
        Me.FourthToolButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FourthToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FourthToolButton.Name = "spinTransform"
        Me.FourthToolButton.Size = New System.Drawing.Size(28, 28)
        Me.FourthToolButton.ToolTipText = "Spin Transform Attack"
        '
        'NameGroupBox
        '
        Me.NameGroupBox.Controls.Add(Me.InputTextBox)
        Me.NameGroupBox.Location = New System.Drawing.Point(171, 34)
        Me.NameGroupBox.Name = ""
        Me.NameGroupBox.Size = New System.Drawing.Size(214, 52)
        Me.NameGroupBox.TabIndex = 1
        Me.NameGroupBox.TabStop = False
        Me.NameGroupBox.Text = ""
        '
        'InputTextBox
        '
        Me.InputTextBox.Location = New System.Drawing.Point(6, 19)
        Me.InputTextBox.MaxLength = 15
        Me.InputTextBox.Name = ""
        Me.InputTextBox.Size = New System.Drawing.Size(202, 20)
        Me.InputTextBox.TabIndex = 0
        '
        'FirstLabel
        '
        Me.FirstLabel.AutoSize = True
        Me.FirstLabel.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstLabel.Location = New System.Drawing.Point(109, 93)
        Me.FirstLabel.Name = ""
        Me.FirstLabel.Size = New System.Drawing.Size(56, 22)
        Me.FirstLabel.TabIndex = 2
        Me.FirstLabel.Text = ""
        '
        'SecondLabel
        '
        Me.SecondLabel.AutoSize = True
        Me.SecondLabel.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondLabel.Location = New System.Drawing.Point(67, 121)
        Me.SecondLabel.Name = ""
        Me.SecondLabel.Size = New System.Drawing.Size(98, 22)
        Me.SecondLabel.TabIndex = 3
        Me.SecondLabel.Text = ""
        '
        'ThirdLabel
        '
        Me.ThirdLabel.AutoSize = True
        Me.ThirdLabel.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdLabel.Location = New System.Drawing.Point(59, 151)
        Me.ThirdLabel.Name = ""
        Me.ThirdLabel.Size = New System.Drawing.Size(110, 22)
        Me.ThirdLabel.TabIndex = 4
        Me.ThirdLabel.Text = ""
        '
        'FourthLabel
        '
        Me.FourthLabel.AutoSize = True
        Me.FourthLabel.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthLabel.Location = New System.Drawing.Point(67, 180)
        Me.FourthLabel.Name = ""
        Me.FourthLabel.Size = New System.Drawing.Size(98, 22)
        Me.FourthLabel.TabIndex = 5
        Me.FourthLabel.Text = ""
        '
        'FifthLabel
        '
        Me.FifthLabel.AutoSize = True
        Me.FifthLabel.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthLabel.Location = New System.Drawing.Point(72, 209)
        Me.FifthLabel.Name = ""
        Me.FifthLabel.Size = New System.Drawing.Size(94, 22)
        Me.FifthLabel.TabIndex = 6
        Me.FifthLabel.Text = ""
        '
        'SixthLabel
        '
        Me.SixthLabel.AutoSize = True
        Me.SixthLabel.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixthLabel.Location = New System.Drawing.Point(59, 238)
        Me.SixthLabel.Name = ""
        Me.SixthLabel.Size = New System.Drawing.Size(107, 22)
        Me.SixthLabel.TabIndex = 7
        Me.SixthLabel.Text = ""
        '
        'SeventhLabel
        '
        Me.SeventhLabel.AutoSize = True
        Me.SeventhLabel.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventhLabel.Location = New System.Drawing.Point(46, 267)
        Me.SeventhLabel.Name = ""
        Me.SeventhLabel.Size = New System.Drawing.Size(119, 22)
        Me.SeventhLabel.TabIndex = 8
        Me.SeventhLabel.Text = ""
        '
        'EighthLabel
        '
        Me.EighthLabel.AutoSize = True
        Me.EighthLabel.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EighthLabel.Location = New System.Drawing.Point(11, 296)
        Me.EighthLabel.Name = ""
        Me.EighthLabel.Size = New System.Drawing.Size(155, 22)
        Me.EighthLabel.TabIndex = 9
        Me.EighthLabel.Text = ""
        '
        'FirstProgressBar
        '
        Me.FirstProgressBar.Location = New System.Drawing.Point(171, 92)
        Me.FirstProgressBar.Maximum = 5100
        Me.FirstProgressBar.Name = ""
        Me.FirstProgressBar.Size = New System.Drawing.Size(214, 23)
        Me.FirstProgressBar.Step = 1
        Me.FirstProgressBar.TabIndex = 10
        '
        'FirstNumericUpDown
        '
        Me.FirstNumericUpDown.Location = New System.Drawing.Point(391, 92)
        Me.FirstNumericUpDown.Maximum = New Decimal(New Integer() {5100, 0, 0, 0})
        Me.FirstNumericUpDown.Name = ""
        Me.FirstNumericUpDown.Size = New System.Drawing.Size(71, 20)
        Me.FirstNumericUpDown.TabIndex = 18
        Me.FirstNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SecondNumericUpDown
        '
        Me.SecondNumericUpDown.Location = New System.Drawing.Point(391, 122)
        Me.SecondNumericUpDown.Maximum = New Decimal(New Integer() {5100, 0, 0, 0})
        Me.SecondNumericUpDown.Name = ""
        Me.SecondNumericUpDown.Size = New System.Drawing.Size(71, 20)
        Me.SecondNumericUpDown.TabIndex = 20
        Me.SecondNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SecondProgressBar
        '
        Me.SecondProgressBar.Location = New System.Drawing.Point(171, 121)
        Me.SecondProgressBar.Maximum = 5100
        Me.SecondProgressBar.Name = ""
        Me.SecondProgressBar.Size = New System.Drawing.Size(214, 23)
        Me.SecondProgressBar.Step = 1
        Me.SecondProgressBar.TabIndex = 19
        '
        'ThirdNumericUpDown
        '
        Me.ThirdNumericUpDown.Location = New System.Drawing.Point(391, 150)
        Me.ThirdNumericUpDown.Maximum = New Decimal(New Integer() {5100, 0, 0, 0})
        Me.ThirdNumericUpDown.Name = ""
        Me.ThirdNumericUpDown.Size = New System.Drawing.Size(71, 20)
        Me.ThirdNumericUpDown.TabIndex = 22
        Me.ThirdNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ThirdProgressBar
        '
        Me.ThirdProgressBar.Location = New System.Drawing.Point(171, 150)
        Me.ThirdProgressBar.Maximum = 5100
        Me.ThirdProgressBar.Name = ""
        Me.ThirdProgressBar.Size = New System.Drawing.Size(214, 23)
        Me.ThirdProgressBar.Step = 1
        Me.ThirdProgressBar.TabIndex = 21
        '
        'FourthNumericUpDown
        '
        Me.FourthNumericUpDown.Location = New System.Drawing.Point(391, 179)
        Me.FourthNumericUpDown.Maximum = New Decimal(New Integer() {5100, 0, 0, 0})
        Me.FourthNumericUpDown.Name = ""
        Me.FourthNumericUpDown.Size = New System.Drawing.Size(71, 20)
        Me.FourthNumericUpDown.TabIndex = 24
        Me.FourthNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FourthProgressBar
        '
        Me.FourthProgressBar.Location = New System.Drawing.Point(171, 179)
        Me.FourthProgressBar.Maximum = 5100
        Me.FourthProgressBar.Name = ""
        Me.FourthProgressBar.Size = New System.Drawing.Size(214, 23)
        Me.FourthProgressBar.Step = 1
        Me.FourthProgressBar.TabIndex = 23
        '
        'FifthNumericUpDown
        '
        Me.FifthNumericUpDown.Location = New System.Drawing.Point(391, 207)
        Me.FifthNumericUpDown.Maximum = New Decimal(New Integer() {5100, 0, 0, 0})
        Me.FifthNumericUpDown.Name = ""
        Me.FifthNumericUpDown.Size = New System.Drawing.Size(71, 20)
        Me.FifthNumericUpDown.TabIndex = 26
        Me.FifthNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FifthProgressBar
        '
        Me.FifthProgressBar.Location = New System.Drawing.Point(171, 207)
        Me.FifthProgressBar.Maximum = 5100
        Me.FifthProgressBar.Name = ""
        Me.FifthProgressBar.Size = New System.Drawing.Size(214, 23)
        Me.FifthProgressBar.Step = 1
        Me.FifthProgressBar.TabIndex = 25
        '
        'SixthNumericUpDown
        '
        Me.SixthNumericUpDown.Location = New System.Drawing.Point(391, 236)
        Me.SixthNumericUpDown.Maximum = New Decimal(New Integer() {5100, 0, 0, 0})
        Me.SixthNumericUpDown.Name = ""
        Me.SixthNumericUpDown.Size = New System.Drawing.Size(71, 20)
        Me.SixthNumericUpDown.TabIndex = 28
        Me.SixthNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SixthProgressBar
        '
        Me.SixthProgressBar.Location = New System.Drawing.Point(171, 236)
        Me.SixthProgressBar.Maximum = 5100
        Me.SixthProgressBar.Name = ""
        Me.SixthProgressBar.Size = New System.Drawing.Size(214, 23)
        Me.SixthProgressBar.Step = 1
        Me.SixthProgressBar.TabIndex = 27
        '
        'SeventhNumericUpDown
        '
        Me.SeventhNumericUpDown.Location = New System.Drawing.Point(391, 265)
        Me.SeventhNumericUpDown.Maximum = New Decimal(New Integer() {5100, 0, 0, 0})
        Me.SeventhNumericUpDown.Name = ""
        Me.SeventhNumericUpDown.Size = New System.Drawing.Size(71, 20)
        Me.SeventhNumericUpDown.TabIndex = 30
        Me.SeventhNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SeventhProgressBar
        '
        Me.SeventhProgressBar.Location = New System.Drawing.Point(171, 265)
        Me.SeventhProgressBar.Maximum = 5100
        Me.SeventhProgressBar.Name = ""
        Me.SeventhProgressBar.Size = New System.Drawing.Size(214, 23)
        Me.SeventhProgressBar.Step = 1
        Me.SeventhProgressBar.TabIndex = 29
        '
        'EighthNumericUpDown
        '
        Me.EighthNumericUpDown.Location = New System.Drawing.Point(391, 294)
        Me.EighthNumericUpDown.Maximum = New Decimal(New Integer() {5100, 0, 0, 0})
        Me.EighthNumericUpDown.Name = ""
        Me.EighthNumericUpDown.Size = New System.Drawing.Size(71, 20)
        Me.EighthNumericUpDown.TabIndex = 32
        Me.EighthNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EighthProgressBar
        '
        Me.EighthProgressBar.Location = New System.Drawing.Point(171, 294)
        Me.EighthProgressBar.Maximum = 5100
        Me.EighthProgressBar.Name = ""
        Me.EighthProgressBar.Size = New System.Drawing.Size(214, 23)
        Me.EighthProgressBar.Step = 1
        Me.EighthProgressBar.TabIndex = 31
        '
        'FirstButton
        '
        Me.FirstButton.Location = New System.Drawing.Point(391, 42)
        Me.FirstButton.Name = ""
        Me.FirstButton.Size = New System.Drawing.Size(139, 44)
        Me.FirstButton.TabIndex = 33
        Me.FirstButton.Text = ""
        Me.FirstButton.UseVisualStyleBackColor = True
        '
        'SecondButton
        '
        Me.SecondButton.Location = New System.Drawing.Point(468, 92)
        Me.SecondButton.Name = ""
        Me.SecondButton.Size = New System.Drawing.Size(62, 22)
        Me.SecondButton.TabIndex = 34
        Me.SecondButton.Text = ""
        Me.SecondButton.UseVisualStyleBackColor = True
        '
        'ThirdButton
        '
        Me.ThirdButton.Location = New System.Drawing.Point(468, 121)
        Me.ThirdButton.Name = ""
        Me.ThirdButton.Size = New System.Drawing.Size(62, 22)
        Me.ThirdButton.TabIndex = 35
        Me.ThirdButton.Text = ""
        Me.ThirdButton.UseVisualStyleBackColor = True
        '
        'FourthButton
        '
        Me.FourthButton.Location = New System.Drawing.Point(468, 150)
        Me.FourthButton.Name = ""
        Me.FourthButton.Size = New System.Drawing.Size(62, 22)
        Me.FourthButton.TabIndex = 36
        Me.FourthButton.Text = ""
        Me.FourthButton.UseVisualStyleBackColor = True
        '
        'FifthButton
        '
        Me.FifthButton.Location = New System.Drawing.Point(468, 179)
        Me.FifthButton.Name = ""
        Me.FifthButton.Size = New System.Drawing.Size(62, 22)
        Me.FifthButton.TabIndex = 37
        Me.FifthButton.Text = ""
        Me.FifthButton.UseVisualStyleBackColor = True
        '
        'SixthButton
        '
        Me.SixthButton.Location = New System.Drawing.Point(468, 207)
        Me.SixthButton.Name = ""
        Me.SixthButton.Size = New System.Drawing.Size(62, 22)
        Me.SixthButton.TabIndex = 38
        Me.SixthButton.Text = ""
        Me.SixthButton.UseVisualStyleBackColor = True
        '
        'SeventhButton
        '
        Me.SeventhButton.Location = New System.Drawing.Point(468, 236)
        Me.SeventhButton.Name = ""
        Me.SeventhButton.Size = New System.Drawing.Size(62, 22)
        Me.SeventhButton.TabIndex = 39
        Me.SeventhButton.Text = ""
        Me.SeventhButton.UseVisualStyleBackColor = True
        '
        'EighthButton
        '
        Me.EighthButton.Location = New System.Drawing.Point(468, 265)
        Me.EighthButton.Name = ""
        Me.EighthButton.Size = New System.Drawing.Size(62, 22)
        Me.EighthButton.TabIndex = 40
        Me.EighthButton.Text = ""
        Me.EighthButton.UseVisualStyleBackColor = True
        '
        'NinthButton
        '
        Me.NinthButton.Location = New System.Drawing.Point(468, 294)
        Me.NinthButton.Name = ""
        Me.NinthButton.Size = New System.Drawing.Size(62, 22)
        Me.NinthButton.TabIndex = 41
        Me.NinthButton.Text = ""
        Me.NinthButton.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(6, 18)
        Me.ComboBox1.Name = ""
        Me.ComboBox1.Size = New System.Drawing.Size(142, 21)
        Me.ComboBox1.TabIndex = 42
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 34)
        Me.GroupBox2.Name = ""
        Me.GroupBox2.Size = New System.Drawing.Size(154, 52)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = ""
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(417, 323)
        Me.LinkLabel1.Name = ""
        Me.LinkLabel1.Size = New System.Drawing.Size(107, 13)
        Me.LinkLabel1.TabIndex = 44
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = ""
        '
        'ArchiveEditorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 345)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.NinthButton)
        Me.Controls.Add(Me.EighthButton)
        Me.Controls.Add(Me.SeventhButton)
        Me.Controls.Add(Me.SixthButton)
        Me.Controls.Add(Me.FifthButton)
        Me.Controls.Add(Me.FourthButton)
        Me.Controls.Add(Me.ThirdButton)
        Me.Controls.Add(Me.SecondButton)
        Me.Controls.Add(Me.FirstButton)
        Me.Controls.Add(Me.EighthNumericUpDown)
        Me.Controls.Add(Me.EighthProgressBar)
        Me.Controls.Add(Me.SeventhNumericUpDown)
        Me.Controls.Add(Me.SeventhProgressBar)
        Me.Controls.Add(Me.SixthNumericUpDown)
        Me.Controls.Add(Me.SixthProgressBar)
        Me.Controls.Add(Me.FifthNumericUpDown)
        Me.Controls.Add(Me.FifthProgressBar)
        Me.Controls.Add(Me.FourthNumericUpDown)
        Me.Controls.Add(Me.FourthProgressBar)
        Me.Controls.Add(Me.ThirdNumericUpDown)
        Me.Controls.Add(Me.ThirdProgressBar)
        Me.Controls.Add(Me.SecondNumericUpDown)
        Me.Controls.Add(Me.SecondProgressBar)
        Me.Controls.Add(Me.FirstNumericUpDown)
        Me.Controls.Add(Me.FirstProgressBar)
        Me.Controls.Add(Me.EighthLabel)
        Me.Controls.Add(Me.SeventhLabel)
        Me.Controls.Add(Me.SixthLabel)
        Me.Controls.Add(Me.FifthLabel)
        Me.Controls.Add(Me.FourthLabel)
        Me.Controls.Add(Me.ThirdLabel)
        Me.Controls.Add(Me.SecondLabel)
        Me.Controls.Add(Me.FirstLabel)
        Me.Controls.Add(Me.NameGroupBox)
        Me.Controls.Add(Me.MainToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "ArchiveEditorForm"
        Me.Text = "DragonBallZ Ultimate Tenchaichi"
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.NameGroupBox.ResumeLayout(False)
        Me.NameGroupBox.PerformLayout()
        CType(Me.FirstNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThirdNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FourthNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FifthNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SixthNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeventhNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EighthNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
