<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class shiwuchuli
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(shiwuchuli))
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.swmcbox = New System.Windows.Forms.TextBox
        Me.swbhLabel = New System.Windows.Forms.Label
        Me.czyLabel = New System.Windows.Forms.Label
        Me.djrqLabel = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.blyqbox = New System.Windows.Forms.TextBox
        Me.swnrbox = New System.Windows.Forms.TextBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.swlybox = New System.Windows.Forms.TextBox
        Me.blqxbox = New System.Windows.Forms.DateTimePicker
        Me.swblqkbox = New System.Windows.Forms.TextBox
        Me.swlxbox = New System.Windows.Forms.ComboBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.ryxzGroupBox = New System.Windows.Forms.Panel
        Me.qzbox = New System.Windows.Forms.ComboBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.bmbmbox = New System.Windows.Forms.ComboBox
        Me.ryxzdgv = New System.Windows.Forms.CheckedListBox
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.blrybox = New System.Windows.Forms.TextBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ryxzGroupBox.SuspendLayout()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox18
        '
        Me.PictureBox18.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox18.BackgroundImage = My.Resources.Resources.fasongdx6
        Me.PictureBox18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox18.Location = New System.Drawing.Point(43, 569)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(62, 32)
        Me.PictureBox18.TabIndex = 61
        Me.PictureBox18.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox18, "即时发送短信提醒给相关办理人员，已作废的事务" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "则发送事务取消短信提醒")
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox14.BackgroundImage = My.Resources.Resources.prn2
        Me.PictureBox14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox14.Location = New System.Drawing.Point(170, 569)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(52, 32)
        Me.PictureBox14.TabIndex = 58
        Me.PictureBox14.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox14, "打印预览")
        '
        'PictureBox21
        '
        Me.PictureBox21.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox21.BackgroundImage = My.Resources.Resources.tuichu5
        Me.PictureBox21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox21.Location = New System.Drawing.Point(588, 569)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(46, 32)
        Me.PictureBox21.TabIndex = 62
        Me.PictureBox21.TabStop = False
        '
        'swmcbox
        '
        Me.swmcbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.swmcbox.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.swmcbox.Location = New System.Drawing.Point(96, 144)
        Me.swmcbox.Name = "swmcbox"
        Me.swmcbox.Size = New System.Drawing.Size(355, 16)
        Me.swmcbox.TabIndex = 1
        '
        'swbhLabel
        '
        Me.swbhLabel.AutoSize = True
        Me.swbhLabel.BackColor = System.Drawing.Color.Transparent
        Me.swbhLabel.Location = New System.Drawing.Point(523, 107)
        Me.swbhLabel.MinimumSize = New System.Drawing.Size(1, 0)
        Me.swbhLabel.Name = "swbhLabel"
        Me.swbhLabel.Size = New System.Drawing.Size(0, 12)
        Me.swbhLabel.TabIndex = 27
        '
        'czyLabel
        '
        Me.czyLabel.AutoSize = True
        Me.czyLabel.BackColor = System.Drawing.Color.Transparent
        Me.czyLabel.Location = New System.Drawing.Point(336, 107)
        Me.czyLabel.Name = "czyLabel"
        Me.czyLabel.Size = New System.Drawing.Size(0, 12)
        Me.czyLabel.TabIndex = 26
        '
        'djrqLabel
        '
        Me.djrqLabel.AutoSize = True
        Me.djrqLabel.BackColor = System.Drawing.Color.Transparent
        Me.djrqLabel.Location = New System.Drawing.Point(80, 107)
        Me.djrqLabel.Name = "djrqLabel"
        Me.djrqLabel.Size = New System.Drawing.Size(0, 12)
        Me.djrqLabel.TabIndex = 25
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox3.BackgroundImage = My.Resources.Resources.x20
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Location = New System.Drawing.Point(627, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(46, 36)
        Me.PictureBox3.TabIndex = 24
        Me.PictureBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "关闭窗口")
        '
        'blyqbox
        '
        Me.blyqbox.BackColor = System.Drawing.Color.AntiqueWhite
        Me.blyqbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.blyqbox.Location = New System.Drawing.Point(93, 305)
        Me.blyqbox.Multiline = True
        Me.blyqbox.Name = "blyqbox"
        Me.blyqbox.Size = New System.Drawing.Size(244, 73)
        Me.blyqbox.TabIndex = 10
        '
        'swnrbox
        '
        Me.swnrbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.swnrbox.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.swnrbox.Location = New System.Drawing.Point(93, 213)
        Me.swnrbox.Multiline = True
        Me.swnrbox.Name = "swnrbox"
        Me.swnrbox.Size = New System.Drawing.Size(560, 85)
        Me.swnrbox.TabIndex = 9
        '
        'PictureBox16
        '
        Me.PictureBox16.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox16.BackgroundImage = My.Resources.Resources.btunew5
        Me.PictureBox16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox16.Location = New System.Drawing.Point(317, 569)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(61, 32)
        Me.PictureBox16.TabIndex = 59
        Me.PictureBox16.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox16, "新建事务登记")
        '
        'swlybox
        '
        Me.swlybox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.swlybox.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.swlybox.Location = New System.Drawing.Point(96, 181)
        Me.swlybox.Name = "swlybox"
        Me.swlybox.Size = New System.Drawing.Size(355, 16)
        Me.swlybox.TabIndex = 4
        '
        'blqxbox
        '
        Me.blqxbox.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.blqxbox.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.blqxbox.Location = New System.Drawing.Point(529, 179)
        Me.blqxbox.Name = "blqxbox"
        Me.blqxbox.Size = New System.Drawing.Size(112, 21)
        Me.blqxbox.TabIndex = 7
        '
        'swblqkbox
        '
        Me.swblqkbox.BackColor = System.Drawing.Color.AliceBlue
        Me.swblqkbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.swblqkbox.Location = New System.Drawing.Point(93, 384)
        Me.swblqkbox.Multiline = True
        Me.swblqkbox.Name = "swblqkbox"
        Me.swblqkbox.ReadOnly = True
        Me.swblqkbox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.swblqkbox.Size = New System.Drawing.Size(560, 165)
        Me.swblqkbox.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.swblqkbox, "双击输入办理内容")
        '
        'swlxbox
        '
        Me.swlxbox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.swlxbox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.swlxbox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.swlxbox.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.swlxbox.FormattingEnabled = True
        Me.swlxbox.Location = New System.Drawing.Point(529, 140)
        Me.swlxbox.Name = "swlxbox"
        Me.swlxbox.Size = New System.Drawing.Size(112, 22)
        Me.swlxbox.TabIndex = 3
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox17.BackgroundImage = My.Resources.Resources.btureset1
        Me.PictureBox17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox17.Location = New System.Drawing.Point(379, 569)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(49, 32)
        Me.PictureBox17.TabIndex = 60
        Me.PictureBox17.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox17, "恢复已作废的事务登记到正常状态")
        Me.PictureBox17.Visible = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox8.BackgroundImage = My.Resources.Resources.btusave1
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox8.Location = New System.Drawing.Point(491, 569)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(61, 32)
        Me.PictureBox8.TabIndex = 57
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox7.BackgroundImage = My.Resources.Resources.btu作废0
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox7.Location = New System.Drawing.Point(379, 569)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(49, 32)
        Me.PictureBox7.TabIndex = 56
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox6.BackgroundImage = My.Resources.Resources.btu打印0
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Location = New System.Drawing.Point(114, 569)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(53, 32)
        Me.PictureBox6.TabIndex = 55
        Me.PictureBox6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox6, "打印事务办理单")
        '
        'ryxzGroupBox
        '
        Me.ryxzGroupBox.Controls.Add(Me.qzbox)
        Me.ryxzGroupBox.Controls.Add(Me.CheckBox1)
        Me.ryxzGroupBox.Controls.Add(Me.bmbmbox)
        Me.ryxzGroupBox.Controls.Add(Me.ryxzdgv)
        Me.ryxzGroupBox.Controls.Add(Me.PictureBox20)
        Me.ryxzGroupBox.Controls.Add(Me.PictureBox19)
        Me.ryxzGroupBox.Controls.Add(Me.PictureBox9)
        Me.ryxzGroupBox.Controls.Add(Me.PictureBox10)
        Me.ryxzGroupBox.Controls.Add(Me.Panel3)
        Me.ryxzGroupBox.Controls.Add(Me.PictureBox13)
        Me.ryxzGroupBox.Location = New System.Drawing.Point(301, 107)
        Me.ryxzGroupBox.Name = "ryxzGroupBox"
        Me.ryxzGroupBox.Size = New System.Drawing.Size(222, 375)
        Me.ryxzGroupBox.TabIndex = 46
        '
        'qzbox
        '
        Me.qzbox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qzbox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.qzbox.FormattingEnabled = True
        Me.qzbox.Location = New System.Drawing.Point(64, 30)
        Me.qzbox.Name = "qzbox"
        Me.qzbox.Size = New System.Drawing.Size(146, 20)
        Me.qzbox.TabIndex = 20
        Me.qzbox.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.PowderBlue
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Location = New System.Drawing.Point(7, 32)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(45, 16)
        Me.CheckBox1.TabIndex = 19
        Me.CheckBox1.Text = "部门"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'bmbmbox
        '
        Me.bmbmbox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.bmbmbox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bmbmbox.FormattingEnabled = True
        Me.bmbmbox.Location = New System.Drawing.Point(64, 30)
        Me.bmbmbox.Name = "bmbmbox"
        Me.bmbmbox.Size = New System.Drawing.Size(146, 20)
        Me.bmbmbox.TabIndex = 18
        '
        'ryxzdgv
        '
        Me.ryxzdgv.FormattingEnabled = True
        Me.ryxzdgv.Location = New System.Drawing.Point(3, 51)
        Me.ryxzdgv.Name = "ryxzdgv"
        Me.ryxzdgv.Size = New System.Drawing.Size(216, 276)
        Me.ryxzdgv.TabIndex = 8
        '
        'PictureBox20
        '
        Me.PictureBox20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox20.BackgroundImage = My.Resources.Resources.UNDO
        Me.PictureBox20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox20.Location = New System.Drawing.Point(32, 344)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(21, 16)
        Me.PictureBox20.TabIndex = 11
        Me.PictureBox20.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox20, "清空选择")
        '
        'PictureBox19
        '
        Me.PictureBox19.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox19.BackgroundImage = My.Resources.Resources.checked
        Me.PictureBox19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox19.Location = New System.Drawing.Point(5, 344)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(21, 16)
        Me.PictureBox19.TabIndex = 10
        Me.PictureBox19.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox19, "全选")
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox9.BackgroundImage = My.Resources.Resources.btu取消1
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox9.Location = New System.Drawing.Point(150, 338)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(70, 32)
        Me.PictureBox9.TabIndex = 7
        Me.PictureBox9.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox10.BackgroundImage = My.Resources.Resources.btu确认0
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox10.Location = New System.Drawing.Point(78, 338)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(70, 32)
        Me.PictureBox10.TabIndex = 6
        Me.PictureBox10.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.PictureBox11)
        Me.Panel3.Controls.Add(Me.PictureBox12)
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(222, 27)
        Me.Panel3.TabIndex = 4
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox11.BackgroundImage = My.Resources.Resources.x20
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox11.Location = New System.Drawing.Point(190, 0)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(27, 27)
        Me.PictureBox11.TabIndex = 1
        Me.PictureBox11.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.BackgroundImage = My.Resources.Resources.人员选择k1
        Me.PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox12.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(222, 27)
        Me.PictureBox12.TabIndex = 0
        Me.PictureBox12.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.BackgroundImage = My.Resources.Resources.rybg1
        Me.PictureBox13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox13.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(222, 375)
        Me.PictureBox13.TabIndex = 5
        Me.PictureBox13.TabStop = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox15.BackgroundImage = My.Resources.Resources.mix11
        Me.PictureBox15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox15.Location = New System.Drawing.Point(602, 0)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(32, 36)
        Me.PictureBox15.TabIndex = 48
        Me.PictureBox15.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox15, "最小化窗口")
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImage = My.Resources.Resources.btu人员选择0
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Location = New System.Drawing.Point(586, 349)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(64, 29)
        Me.PictureBox5.TabIndex = 31
        Me.PictureBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "选择参加会议人员")
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.btu办结
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Location = New System.Drawing.Point(434, 569)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(44, 32)
        Me.PictureBox2.TabIndex = 64
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "置事务单办理完毕状态。")
        '
        'PictureBox22
        '
        Me.PictureBox22.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox22.Location = New System.Drawing.Point(1, 554)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(670, 57)
        Me.PictureBox22.TabIndex = 63
        Me.PictureBox22.TabStop = False
        '
        'blrybox
        '
        Me.blrybox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.blrybox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.blrybox.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.blrybox.Location = New System.Drawing.Point(403, 303)
        Me.blrybox.Multiline = True
        Me.blrybox.Name = "blrybox"
        Me.blrybox.Size = New System.Drawing.Size(250, 75)
        Me.blrybox.TabIndex = 11
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.BackgroundImage = My.Resources.Resources.hydjnewtop11
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox4.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(673, 42)
        Me.PictureBox4.TabIndex = 28
        Me.PictureBox4.TabStop = False
        '
        'Timer1
        '
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.top
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox18)
        Me.Panel1.Controls.Add(Me.ryxzGroupBox)
        Me.Panel1.Controls.Add(Me.PictureBox14)
        Me.Panel1.Controls.Add(Me.PictureBox15)
        Me.Panel1.Controls.Add(Me.PictureBox21)
        Me.Panel1.Controls.Add(Me.PictureBox5)
        Me.Panel1.Controls.Add(Me.PictureBox16)
        Me.Panel1.Controls.Add(Me.blrybox)
        Me.Panel1.Controls.Add(Me.PictureBox17)
        Me.Panel1.Controls.Add(Me.swmcbox)
        Me.Panel1.Controls.Add(Me.PictureBox8)
        Me.Panel1.Controls.Add(Me.PictureBox7)
        Me.Panel1.Controls.Add(Me.swbhLabel)
        Me.Panel1.Controls.Add(Me.PictureBox6)
        Me.Panel1.Controls.Add(Me.czyLabel)
        Me.Panel1.Controls.Add(Me.djrqLabel)
        Me.Panel1.Controls.Add(Me.PictureBox22)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.blyqbox)
        Me.Panel1.Controls.Add(Me.swnrbox)
        Me.Panel1.Controls.Add(Me.swlybox)
        Me.Panel1.Controls.Add(Me.blqxbox)
        Me.Panel1.Controls.Add(Me.swblqkbox)
        Me.Panel1.Controls.Add(Me.swlxbox)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(673, 614)
        Me.Panel1.TabIndex = 54
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.shiwulrr
        Me.PictureBox1.Location = New System.Drawing.Point(0, 42)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(673, 569)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'shiwuchuli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(673, 606)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "shiwuchuli"
        Me.Text = "事务登记处理单"
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ryxzGroupBox.ResumeLayout(False)
        Me.ryxzGroupBox.PerformLayout()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents swmcbox As System.Windows.Forms.TextBox
    Friend WithEvents swbhLabel As System.Windows.Forms.Label
    Friend WithEvents czyLabel As System.Windows.Forms.Label
    Friend WithEvents djrqLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents blyqbox As System.Windows.Forms.TextBox
    Friend WithEvents swnrbox As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents swlybox As System.Windows.Forms.TextBox
    Friend WithEvents blqxbox As System.Windows.Forms.DateTimePicker
    Friend WithEvents swblqkbox As System.Windows.Forms.TextBox
    Friend WithEvents swlxbox As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents ryxzGroupBox As System.Windows.Forms.Panel
    Friend WithEvents qzbox As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents bmbmbox As System.Windows.Forms.ComboBox
    Friend WithEvents ryxzdgv As System.Windows.Forms.CheckedListBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents blrybox As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
