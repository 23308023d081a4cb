<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class hydjnew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(hydjnew))
        Me.Panel1 = New System.Windows.Forms.Panel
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
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.jhrbox = New System.Windows.Forms.ComboBox
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.cjrbox = New System.Windows.Forms.TextBox
        Me.hymcbox = New System.Windows.Forms.TextBox
        Me.hybhLabel = New System.Windows.Forms.Label
        Me.czyLabel = New System.Windows.Forms.Label
        Me.djrqLabel = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.ldpsbox = New System.Windows.Forms.TextBox
        Me.hynrbox = New System.Windows.Forms.TextBox
        Me.ldhmbox = New System.Windows.Forms.TextBox
        Me.zclgbox = New System.Windows.Forms.TextBox
        Me.hydzbox = New System.Windows.Forms.TextBox
        Me.hysjbox = New System.Windows.Forms.DateTimePicker
        Me.tzdwbox = New System.Windows.Forms.TextBox
        Me.tzfsbox = New System.Windows.Forms.ComboBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        Me.ryxzGroupBox.SuspendLayout()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.top
        Me.Panel1.Controls.Add(Me.ryxzGroupBox)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox23)
        Me.Panel1.Controls.Add(Me.jhrbox)
        Me.Panel1.Controls.Add(Me.PictureBox15)
        Me.Panel1.Controls.Add(Me.PictureBox5)
        Me.Panel1.Controls.Add(Me.cjrbox)
        Me.Panel1.Controls.Add(Me.hymcbox)
        Me.Panel1.Controls.Add(Me.hybhLabel)
        Me.Panel1.Controls.Add(Me.czyLabel)
        Me.Panel1.Controls.Add(Me.djrqLabel)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.ldpsbox)
        Me.Panel1.Controls.Add(Me.hynrbox)
        Me.Panel1.Controls.Add(Me.ldhmbox)
        Me.Panel1.Controls.Add(Me.zclgbox)
        Me.Panel1.Controls.Add(Me.hydzbox)
        Me.Panel1.Controls.Add(Me.hysjbox)
        Me.Panel1.Controls.Add(Me.tzdwbox)
        Me.Panel1.Controls.Add(Me.tzfsbox)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(577, 538)
        Me.Panel1.TabIndex = 0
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
        Me.ryxzGroupBox.Location = New System.Drawing.Point(182, 100)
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
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.ddd1
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Location = New System.Drawing.Point(301, 173)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox2.TabIndex = 50
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "查询单位")
        '
        'PictureBox23
        '
        Me.PictureBox23.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox23.BackgroundImage = My.Resources.Resources.jia1
        Me.PictureBox23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox23.Location = New System.Drawing.Point(323, 183)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox23.TabIndex = 51
        Me.PictureBox23.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox23, "保存联系单位信息")
        '
        'jhrbox
        '
        Me.jhrbox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.jhrbox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.jhrbox.FormattingEnabled = True
        Me.jhrbox.Location = New System.Drawing.Point(503, 169)
        Me.jhrbox.Name = "jhrbox"
        Me.jhrbox.Size = New System.Drawing.Size(54, 20)
        Me.jhrbox.TabIndex = 49
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox15.BackgroundImage = My.Resources.Resources.mix11
        Me.PictureBox15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox15.Location = New System.Drawing.Point(495, 0)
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
        Me.PictureBox5.Location = New System.Drawing.Point(489, 475)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(73, 32)
        Me.PictureBox5.TabIndex = 31
        Me.PictureBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "选择参加会议人员")
        '
        'cjrbox
        '
        Me.cjrbox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cjrbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.cjrbox.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cjrbox.Location = New System.Drawing.Point(79, 447)
        Me.cjrbox.Multiline = True
        Me.cjrbox.Name = "cjrbox"
        Me.cjrbox.Size = New System.Drawing.Size(483, 79)
        Me.cjrbox.TabIndex = 11
        '
        'hymcbox
        '
        Me.hymcbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.hymcbox.Location = New System.Drawing.Point(86, 136)
        Me.hymcbox.Name = "hymcbox"
        Me.hymcbox.Size = New System.Drawing.Size(230, 14)
        Me.hymcbox.TabIndex = 1
        '
        'hybhLabel
        '
        Me.hybhLabel.AutoSize = True
        Me.hybhLabel.BackColor = System.Drawing.Color.Transparent
        Me.hybhLabel.Location = New System.Drawing.Point(493, 100)
        Me.hybhLabel.MinimumSize = New System.Drawing.Size(1, 0)
        Me.hybhLabel.Name = "hybhLabel"
        Me.hybhLabel.Size = New System.Drawing.Size(0, 12)
        Me.hybhLabel.TabIndex = 27
        '
        'czyLabel
        '
        Me.czyLabel.AutoSize = True
        Me.czyLabel.BackColor = System.Drawing.Color.Transparent
        Me.czyLabel.Location = New System.Drawing.Point(293, 100)
        Me.czyLabel.Name = "czyLabel"
        Me.czyLabel.Size = New System.Drawing.Size(0, 12)
        Me.czyLabel.TabIndex = 26
        '
        'djrqLabel
        '
        Me.djrqLabel.AutoSize = True
        Me.djrqLabel.BackColor = System.Drawing.Color.Transparent
        Me.djrqLabel.Location = New System.Drawing.Point(77, 100)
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
        Me.PictureBox3.Location = New System.Drawing.Point(527, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(46, 36)
        Me.PictureBox3.TabIndex = 24
        Me.PictureBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "关闭窗口")
        '
        'ldpsbox
        '
        Me.ldpsbox.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ldpsbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ldpsbox.Location = New System.Drawing.Point(79, 342)
        Me.ldpsbox.Multiline = True
        Me.ldpsbox.Name = "ldpsbox"
        Me.ldpsbox.Size = New System.Drawing.Size(480, 100)
        Me.ldpsbox.TabIndex = 10
        '
        'hynrbox
        '
        Me.hynrbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.hynrbox.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.hynrbox.Location = New System.Drawing.Point(80, 245)
        Me.hynrbox.Multiline = True
        Me.hynrbox.Name = "hynrbox"
        Me.hynrbox.Size = New System.Drawing.Size(480, 93)
        Me.hynrbox.TabIndex = 9
        '
        'ldhmbox
        '
        Me.ldhmbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ldhmbox.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ldhmbox.Location = New System.Drawing.Point(386, 170)
        Me.ldhmbox.Name = "ldhmbox"
        Me.ldhmbox.Size = New System.Drawing.Size(50, 16)
        Me.ldhmbox.TabIndex = 5
        '
        'zclgbox
        '
        Me.zclgbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.zclgbox.Location = New System.Drawing.Point(386, 136)
        Me.zclgbox.Name = "zclgbox"
        Me.zclgbox.Size = New System.Drawing.Size(50, 14)
        Me.zclgbox.TabIndex = 2
        '
        'hydzbox
        '
        Me.hydzbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.hydzbox.Location = New System.Drawing.Point(279, 211)
        Me.hydzbox.Name = "hydzbox"
        Me.hydzbox.Size = New System.Drawing.Size(270, 14)
        Me.hydzbox.TabIndex = 8
        '
        'hysjbox
        '
        Me.hysjbox.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.hysjbox.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.hysjbox.Location = New System.Drawing.Point(82, 206)
        Me.hysjbox.Name = "hysjbox"
        Me.hysjbox.ShowUpDown = True
        Me.hysjbox.Size = New System.Drawing.Size(126, 21)
        Me.hysjbox.TabIndex = 7
        '
        'tzdwbox
        '
        Me.tzdwbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tzdwbox.Location = New System.Drawing.Point(84, 174)
        Me.tzdwbox.Name = "tzdwbox"
        Me.tzdwbox.Size = New System.Drawing.Size(230, 14)
        Me.tzdwbox.TabIndex = 4
        '
        'tzfsbox
        '
        Me.tzfsbox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tzfsbox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tzfsbox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tzfsbox.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tzfsbox.FormattingEnabled = True
        Me.tzfsbox.Location = New System.Drawing.Point(503, 130)
        Me.tzfsbox.Name = "tzfsbox"
        Me.tzfsbox.Size = New System.Drawing.Size(55, 22)
        Me.tzfsbox.TabIndex = 3
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.BackgroundImage = My.Resources.Resources.hydjnewtop11
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox4.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(577, 42)
        Me.PictureBox4.TabIndex = 28
        Me.PictureBox4.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.hydjb1
        Me.PictureBox1.Location = New System.Drawing.Point(0, 42)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(577, 499)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox14.BackgroundImage = My.Resources.Resources.prn2
        Me.PictureBox14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox14.Location = New System.Drawing.Point(142, 547)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(52, 32)
        Me.PictureBox14.TabIndex = 47
        Me.PictureBox14.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox14, "打印预览")
        '
        'PictureBox18
        '
        Me.PictureBox18.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox18.BackgroundImage = My.Resources.Resources.fasongdx6
        Me.PictureBox18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox18.Location = New System.Drawing.Point(15, 547)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(62, 32)
        Me.PictureBox18.TabIndex = 51
        Me.PictureBox18.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox18, "即时发送该会议短信提醒，已作废的会议登记" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "则发送会议取消短信提醒")
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox17.BackgroundImage = My.Resources.Resources.btureset1
        Me.PictureBox17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox17.Location = New System.Drawing.Point(382, 547)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(46, 32)
        Me.PictureBox17.TabIndex = 50
        Me.PictureBox17.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox17, "恢复已作废的会议登记到正常状态")
        Me.PictureBox17.Visible = False
        '
        'PictureBox16
        '
        Me.PictureBox16.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox16.BackgroundImage = My.Resources.Resources.btunew5
        Me.PictureBox16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox16.Location = New System.Drawing.Point(312, 547)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(61, 32)
        Me.PictureBox16.TabIndex = 49
        Me.PictureBox16.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox16, "新建会议登记")
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox8.BackgroundImage = My.Resources.Resources.btusave1
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox8.Location = New System.Drawing.Point(434, 547)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(61, 32)
        Me.PictureBox8.TabIndex = 34
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox7.BackgroundImage = My.Resources.Resources.btu作废0
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox7.Location = New System.Drawing.Point(382, 547)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(46, 32)
        Me.PictureBox7.TabIndex = 33
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox6.BackgroundImage = My.Resources.Resources.btu打印0
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Location = New System.Drawing.Point(86, 547)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(53, 32)
        Me.PictureBox6.TabIndex = 32
        Me.PictureBox6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox6, "打印会议登记单，会议登记单模板格式在" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "【系统设置-参数设置】中设置。")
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
        'PictureBox21
        '
        Me.PictureBox21.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox21.BackgroundImage = My.Resources.Resources.tuichu5
        Me.PictureBox21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox21.Location = New System.Drawing.Point(519, 547)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(46, 32)
        Me.PictureBox21.TabIndex = 52
        Me.PictureBox21.TabStop = False
        '
        'PictureBox22
        '
        Me.PictureBox22.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox22.Location = New System.Drawing.Point(0, 532)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(577, 57)
        Me.PictureBox22.TabIndex = 53
        Me.PictureBox22.TabStop = False
        '
        'hydjnew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.top
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(577, 590)
        Me.Controls.Add(Me.PictureBox18)
        Me.Controls.Add(Me.PictureBox14)
        Me.Controls.Add(Me.PictureBox21)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox16)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox22)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "hydjnew"
        Me.Opacity = 0
        Me.Text = "会议登记办理"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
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
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tzfsbox As System.Windows.Forms.ComboBox
    Friend WithEvents tzdwbox As System.Windows.Forms.TextBox
    Friend WithEvents hysjbox As System.Windows.Forms.DateTimePicker
    Friend WithEvents hydzbox As System.Windows.Forms.TextBox
    Friend WithEvents zclgbox As System.Windows.Forms.TextBox
    Friend WithEvents ldhmbox As System.Windows.Forms.TextBox
    Friend WithEvents hynrbox As System.Windows.Forms.TextBox
    Friend WithEvents ldpsbox As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents djrqLabel As System.Windows.Forms.Label
    Friend WithEvents hybhLabel As System.Windows.Forms.Label
    Friend WithEvents czyLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents hymcbox As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents ryxzGroupBox As System.Windows.Forms.Panel
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents cjrbox As System.Windows.Forms.TextBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents ryxzdgv As System.Windows.Forms.CheckedListBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents jhrbox As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents bmbmbox As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents qzbox As System.Windows.Forms.ComboBox
End Class
