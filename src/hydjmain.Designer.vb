<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class hydjmain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(hydjmain))
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.系统设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.参数设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.打印格式设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.会议单格式设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.事务单格式设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.事务类型设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.操作员设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.权限设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.部门设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.人员设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.人员关联设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.人员群组设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator
        Me.后台服务控制ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.运行服务ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.暂停服务ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.退出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.会议管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.会议登记ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.登记查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.事务录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.事务处理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.事务类型ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.短信管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.发送短信ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.批量导入发送ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.余额查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.短信发送管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.定时任务管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.生日短信发送ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.统计查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.会议登记清册ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.事务登记清册ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.短信发送清册ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.短信接收清册ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.系统日志ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帮助信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.操作说明ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.关于ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.conquit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.quitme = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.conquit.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = My.Resources.Resources.x20
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Location = New System.Drawing.Point(336, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(34, 40)
        Me.PictureBox3.TabIndex = 18
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.mix11
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Location = New System.Drawing.Point(301, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(34, 40)
        Me.PictureBox2.TabIndex = 17
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.主界面2
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(370, 40)
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Location = New System.Drawing.Point(9, 0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox4.TabIndex = 19
        Me.PictureBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "打开或隐藏主菜单")
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.MenuStrip1)
        Me.Panel1.Location = New System.Drawing.Point(0, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(373, 24)
        Me.Panel1.TabIndex = 21
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.系统设置ToolStripMenuItem, Me.会议管理ToolStripMenuItem, Me.ToolStripMenuItem9, Me.短信管理ToolStripMenuItem, Me.统计查询ToolStripMenuItem, Me.帮助信息ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(373, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '系统设置ToolStripMenuItem
        '
        Me.系统设置ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.参数设置ToolStripMenuItem, Me.打印格式设置ToolStripMenuItem, Me.事务类型设置ToolStripMenuItem, Me.ToolStripMenuItem1, Me.操作员设置ToolStripMenuItem, Me.权限设置ToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem7, Me.部门设置ToolStripMenuItem, Me.人员设置ToolStripMenuItem, Me.ToolStripMenuItem5, Me.人员关联设置ToolStripMenuItem, Me.人员群组设置ToolStripMenuItem, Me.ToolStripMenuItem14, Me.后台服务控制ToolStripMenuItem, Me.ToolStripMenuItem3, Me.退出ToolStripMenuItem})
        Me.系统设置ToolStripMenuItem.Name = "系统设置ToolStripMenuItem"
        Me.系统设置ToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.系统设置ToolStripMenuItem.Text = "系统设置"
        '
        '参数设置ToolStripMenuItem
        '
        Me.参数设置ToolStripMenuItem.Name = "参数设置ToolStripMenuItem"
        Me.参数设置ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.参数设置ToolStripMenuItem.Text = "参数设置"
        '
        '打印格式设置ToolStripMenuItem
        '
        Me.打印格式设置ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.会议单格式设置ToolStripMenuItem, Me.事务单格式设置ToolStripMenuItem})
        Me.打印格式设置ToolStripMenuItem.Enabled = False
        Me.打印格式设置ToolStripMenuItem.Name = "打印格式设置ToolStripMenuItem"
        Me.打印格式设置ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.打印格式设置ToolStripMenuItem.Text = "打印格式设置"
        '
        '会议单格式设置ToolStripMenuItem
        '
        Me.会议单格式设置ToolStripMenuItem.Name = "会议单格式设置ToolStripMenuItem"
        Me.会议单格式设置ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.会议单格式设置ToolStripMenuItem.Text = "会议单格式设置"
        '
        '事务单格式设置ToolStripMenuItem
        '
        Me.事务单格式设置ToolStripMenuItem.Name = "事务单格式设置ToolStripMenuItem"
        Me.事务单格式设置ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.事务单格式设置ToolStripMenuItem.Text = "事务单格式设置"
        '
        '事务类型设置ToolStripMenuItem
        '
        Me.事务类型设置ToolStripMenuItem.Enabled = False
        Me.事务类型设置ToolStripMenuItem.Name = "事务类型设置ToolStripMenuItem"
        Me.事务类型设置ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.事务类型设置ToolStripMenuItem.Text = "事务类型设置"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(149, 6)
        '
        '操作员设置ToolStripMenuItem
        '
        Me.操作员设置ToolStripMenuItem.Enabled = False
        Me.操作员设置ToolStripMenuItem.Name = "操作员设置ToolStripMenuItem"
        Me.操作员设置ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.操作员设置ToolStripMenuItem.Text = "操作员设置"
        '
        '权限设置ToolStripMenuItem
        '
        Me.权限设置ToolStripMenuItem.Enabled = False
        Me.权限设置ToolStripMenuItem.Name = "权限设置ToolStripMenuItem"
        Me.权限设置ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.权限设置ToolStripMenuItem.Text = "角色权限设置"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(149, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Enabled = False
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem7.Text = "信息导入"
        '
        '部门设置ToolStripMenuItem
        '
        Me.部门设置ToolStripMenuItem.Enabled = False
        Me.部门设置ToolStripMenuItem.Name = "部门设置ToolStripMenuItem"
        Me.部门设置ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.部门设置ToolStripMenuItem.Text = "部门设置"
        '
        '人员设置ToolStripMenuItem
        '
        Me.人员设置ToolStripMenuItem.Enabled = False
        Me.人员设置ToolStripMenuItem.Name = "人员设置ToolStripMenuItem"
        Me.人员设置ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.人员设置ToolStripMenuItem.Text = "人员设置"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(149, 6)
        '
        '人员关联设置ToolStripMenuItem
        '
        Me.人员关联设置ToolStripMenuItem.Enabled = False
        Me.人员关联设置ToolStripMenuItem.Name = "人员关联设置ToolStripMenuItem"
        Me.人员关联设置ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.人员关联设置ToolStripMenuItem.Text = "人员关联设置"
        '
        '人员群组设置ToolStripMenuItem
        '
        Me.人员群组设置ToolStripMenuItem.Enabled = False
        Me.人员群组设置ToolStripMenuItem.Name = "人员群组设置ToolStripMenuItem"
        Me.人员群组设置ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.人员群组设置ToolStripMenuItem.Text = "人员群组设置"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(149, 6)
        '
        '后台服务控制ToolStripMenuItem
        '
        Me.后台服务控制ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.运行服务ToolStripMenuItem, Me.暂停服务ToolStripMenuItem})
        Me.后台服务控制ToolStripMenuItem.Enabled = False
        Me.后台服务控制ToolStripMenuItem.Name = "后台服务控制ToolStripMenuItem"
        Me.后台服务控制ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.后台服务控制ToolStripMenuItem.Text = "后台服务控制"
        '
        '运行服务ToolStripMenuItem
        '
        Me.运行服务ToolStripMenuItem.Name = "运行服务ToolStripMenuItem"
        Me.运行服务ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.运行服务ToolStripMenuItem.Text = "运行服务"
        '
        '暂停服务ToolStripMenuItem
        '
        Me.暂停服务ToolStripMenuItem.Name = "暂停服务ToolStripMenuItem"
        Me.暂停服务ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.暂停服务ToolStripMenuItem.Text = "暂停服务"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(149, 6)
        '
        '退出ToolStripMenuItem
        '
        Me.退出ToolStripMenuItem.Name = "退出ToolStripMenuItem"
        Me.退出ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.退出ToolStripMenuItem.Text = "退出"
        '
        '会议管理ToolStripMenuItem
        '
        Me.会议管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.会议登记ToolStripMenuItem, Me.登记查询ToolStripMenuItem})
        Me.会议管理ToolStripMenuItem.Name = "会议管理ToolStripMenuItem"
        Me.会议管理ToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.会议管理ToolStripMenuItem.Text = "会议管理"
        '
        '会议登记ToolStripMenuItem
        '
        Me.会议登记ToolStripMenuItem.Enabled = False
        Me.会议登记ToolStripMenuItem.Name = "会议登记ToolStripMenuItem"
        Me.会议登记ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.会议登记ToolStripMenuItem.Text = "会议登记"
        '
        '登记查询ToolStripMenuItem
        '
        Me.登记查询ToolStripMenuItem.Enabled = False
        Me.登记查询ToolStripMenuItem.Name = "登记查询ToolStripMenuItem"
        Me.登记查询ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.登记查询ToolStripMenuItem.Text = "登记查询"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.事务录入ToolStripMenuItem, Me.事务处理ToolStripMenuItem, Me.ToolStripMenuItem13, Me.事务类型ToolStripMenuItem})
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(65, 20)
        Me.ToolStripMenuItem9.Text = "事务管理"
        '
        '事务录入ToolStripMenuItem
        '
        Me.事务录入ToolStripMenuItem.Enabled = False
        Me.事务录入ToolStripMenuItem.Name = "事务录入ToolStripMenuItem"
        Me.事务录入ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.事务录入ToolStripMenuItem.Text = "事务录入"
        '
        '事务处理ToolStripMenuItem
        '
        Me.事务处理ToolStripMenuItem.Enabled = False
        Me.事务处理ToolStripMenuItem.Name = "事务处理ToolStripMenuItem"
        Me.事务处理ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.事务处理ToolStripMenuItem.Text = "事务处理"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(115, 6)
        '
        '事务类型ToolStripMenuItem
        '
        Me.事务类型ToolStripMenuItem.Enabled = False
        Me.事务类型ToolStripMenuItem.Name = "事务类型ToolStripMenuItem"
        Me.事务类型ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.事务类型ToolStripMenuItem.Text = "我的事务"
        '
        '短信管理ToolStripMenuItem
        '
        Me.短信管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.发送短信ToolStripMenuItem, Me.批量导入发送ToolStripMenuItem, Me.ToolStripMenuItem12, Me.余额查询ToolStripMenuItem, Me.ToolStripMenuItem4, Me.短信发送管理ToolStripMenuItem, Me.定时任务管理ToolStripMenuItem, Me.ToolStripMenuItem8, Me.生日短信发送ToolStripMenuItem})
        Me.短信管理ToolStripMenuItem.Name = "短信管理ToolStripMenuItem"
        Me.短信管理ToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.短信管理ToolStripMenuItem.Text = "短信管理"
        '
        '发送短信ToolStripMenuItem
        '
        Me.发送短信ToolStripMenuItem.Enabled = False
        Me.发送短信ToolStripMenuItem.Name = "发送短信ToolStripMenuItem"
        Me.发送短信ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.发送短信ToolStripMenuItem.Text = "发送短信"
        '
        '批量导入发送ToolStripMenuItem
        '
        Me.批量导入发送ToolStripMenuItem.Enabled = False
        Me.批量导入发送ToolStripMenuItem.Name = "批量导入发送ToolStripMenuItem"
        Me.批量导入发送ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.批量导入发送ToolStripMenuItem.Text = "批量导入发送"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(139, 6)
        '
        '余额查询ToolStripMenuItem
        '
        Me.余额查询ToolStripMenuItem.Enabled = False
        Me.余额查询ToolStripMenuItem.Name = "余额查询ToolStripMenuItem"
        Me.余额查询ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.余额查询ToolStripMenuItem.Text = "余额查询"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(139, 6)
        '
        '短信发送管理ToolStripMenuItem
        '
        Me.短信发送管理ToolStripMenuItem.Enabled = False
        Me.短信发送管理ToolStripMenuItem.Name = "短信发送管理ToolStripMenuItem"
        Me.短信发送管理ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.短信发送管理ToolStripMenuItem.Text = "短信发送管理"
        '
        '定时任务管理ToolStripMenuItem
        '
        Me.定时任务管理ToolStripMenuItem.Enabled = False
        Me.定时任务管理ToolStripMenuItem.Name = "定时任务管理ToolStripMenuItem"
        Me.定时任务管理ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.定时任务管理ToolStripMenuItem.Text = "定时任务管理"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(139, 6)
        '
        '生日短信发送ToolStripMenuItem
        '
        Me.生日短信发送ToolStripMenuItem.Enabled = False
        Me.生日短信发送ToolStripMenuItem.Name = "生日短信发送ToolStripMenuItem"
        Me.生日短信发送ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.生日短信发送ToolStripMenuItem.Text = "生日短信发送"
        '
        '统计查询ToolStripMenuItem
        '
        Me.统计查询ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.会议登记清册ToolStripMenuItem, Me.事务登记清册ToolStripMenuItem, Me.ToolStripMenuItem6, Me.短信发送清册ToolStripMenuItem, Me.短信接收清册ToolStripMenuItem, Me.ToolStripMenuItem11, Me.系统日志ToolStripMenuItem})
        Me.统计查询ToolStripMenuItem.Name = "统计查询ToolStripMenuItem"
        Me.统计查询ToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.统计查询ToolStripMenuItem.Text = "查询"
        '
        '会议登记清册ToolStripMenuItem
        '
        Me.会议登记清册ToolStripMenuItem.Enabled = False
        Me.会议登记清册ToolStripMenuItem.Name = "会议登记清册ToolStripMenuItem"
        Me.会议登记清册ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.会议登记清册ToolStripMenuItem.Text = "会议登记清册"
        '
        '事务登记清册ToolStripMenuItem
        '
        Me.事务登记清册ToolStripMenuItem.Enabled = False
        Me.事务登记清册ToolStripMenuItem.Name = "事务登记清册ToolStripMenuItem"
        Me.事务登记清册ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.事务登记清册ToolStripMenuItem.Text = "事务登记清册"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(149, 6)
        '
        '短信发送清册ToolStripMenuItem
        '
        Me.短信发送清册ToolStripMenuItem.Enabled = False
        Me.短信发送清册ToolStripMenuItem.Name = "短信发送清册ToolStripMenuItem"
        Me.短信发送清册ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.短信发送清册ToolStripMenuItem.Text = "短信发送清册"
        '
        '短信接收清册ToolStripMenuItem
        '
        Me.短信接收清册ToolStripMenuItem.Enabled = False
        Me.短信接收清册ToolStripMenuItem.Name = "短信接收清册ToolStripMenuItem"
        Me.短信接收清册ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.短信接收清册ToolStripMenuItem.Text = "短信接收清册"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(149, 6)
        '
        '系统日志ToolStripMenuItem
        '
        Me.系统日志ToolStripMenuItem.Enabled = False
        Me.系统日志ToolStripMenuItem.Name = "系统日志ToolStripMenuItem"
        Me.系统日志ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.系统日志ToolStripMenuItem.Text = "系统日志"
        '
        '帮助信息ToolStripMenuItem
        '
        Me.帮助信息ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.操作说明ToolStripMenuItem, Me.关于ToolStripMenuItem})
        Me.帮助信息ToolStripMenuItem.Name = "帮助信息ToolStripMenuItem"
        Me.帮助信息ToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.帮助信息ToolStripMenuItem.Text = "帮助"
        '
        '操作说明ToolStripMenuItem
        '
        Me.操作说明ToolStripMenuItem.Name = "操作说明ToolStripMenuItem"
        Me.操作说明ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.操作说明ToolStripMenuItem.Text = "操作说明"
        '
        '关于ToolStripMenuItem
        '
        Me.关于ToolStripMenuItem.Name = "关于ToolStripMenuItem"
        Me.关于ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.关于ToolStripMenuItem.Text = "关于"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.PictureBox13)
        Me.Panel2.Controls.Add(Me.PictureBox12)
        Me.Panel2.Controls.Add(Me.PictureBox11)
        Me.Panel2.Controls.Add(Me.PictureBox10)
        Me.Panel2.Controls.Add(Me.PictureBox9)
        Me.Panel2.Controls.Add(Me.PictureBox8)
        Me.Panel2.Controls.Add(Me.PictureBox7)
        Me.Panel2.Controls.Add(Me.PictureBox6)
        Me.Panel2.Controls.Add(Me.PictureBox5)
        Me.Panel2.Location = New System.Drawing.Point(0, 64)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(370, 101)
        Me.Panel2.TabIndex = 22
        '
        'PictureBox13
        '
        Me.PictureBox13.BackgroundImage = My.Resources.Resources.js1
        Me.PictureBox13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox13.Location = New System.Drawing.Point(299, 65)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(61, 28)
        Me.PictureBox13.TabIndex = 8
        Me.PictureBox13.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox13, "短信接收情况监控窗口")
        '
        'PictureBox12
        '
        Me.PictureBox12.BackgroundImage = My.Resources.Resources.waitpos2
        Me.PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox12.Location = New System.Drawing.Point(5, 83)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(20, 13)
        Me.PictureBox12.TabIndex = 7
        Me.PictureBox12.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.BackgroundImage = My.Resources.Resources.jrhy3
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox11.Location = New System.Drawing.Point(225, 65)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(61, 28)
        Me.PictureBox11.TabIndex = 6
        Me.PictureBox11.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox11, "当日会议监控窗口")
        '
        'PictureBox10
        '
        Me.PictureBox10.BackgroundImage = My.Resources.Resources.jrdj3
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox10.Location = New System.Drawing.Point(145, 65)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(61, 28)
        Me.PictureBox10.TabIndex = 5
        Me.PictureBox10.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox10, "当天登记的会议登记记录监控窗口")
        '
        'PictureBox9
        '
        Me.PictureBox9.BackgroundImage = My.Resources.Resources.fs3
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox9.Location = New System.Drawing.Point(297, 22)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(61, 28)
        Me.PictureBox9.TabIndex = 4
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImage = My.Resources.Resources.cx3
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox8.Location = New System.Drawing.Point(225, 22)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(61, 28)
        Me.PictureBox8.TabIndex = 3
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = My.Resources.Resources.xj3
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox7.Location = New System.Drawing.Point(145, 22)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(61, 28)
        Me.PictureBox7.TabIndex = 2
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.LightBlue
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox6.Image = My.Resources.Resources.ab
        Me.PictureBox6.Location = New System.Drawing.Point(3, 4)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(126, 94)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 1
        Me.PictureBox6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox6, "显示本机文件夹图片")
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.BackgroundImage = My.Resources.Resources.jmback1
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox5.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(370, 101)
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        '
        'Timer1
        '
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.conquit
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "会议登记管理系统"
        Me.NotifyIcon1.Visible = True
        '
        'conquit
        '
        Me.conquit.AutoSize = False
        Me.conquit.ImageScalingSize = New System.Drawing.Size(10, 10)
        Me.conquit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.quitme})
        Me.conquit.Name = "conquit"
        Me.conquit.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.conquit.ShowImageMargin = False
        Me.conquit.Size = New System.Drawing.Size(64, 23)
        '
        'quitme
        '
        Me.quitme.AutoSize = False
        Me.quitme.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.quitme.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.quitme.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.quitme.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.quitme.Name = "quitme"
        Me.quitme.ShowShortcutKeys = False
        Me.quitme.Size = New System.Drawing.Size(64, 20)
        Me.quitme.Text = "退出系统"
        Me.quitme.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Controls.Add(Me.PictureBox4)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(370, 40)
        Me.Panel3.TabIndex = 23
        '
        'hydjmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(370, 168)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "hydjmain"
        Me.Text = "会议登记管理系统"
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.conquit.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents 系统设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 参数设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 操作员设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打印格式设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 部门设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 人员设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 后台服务控制ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 运行服务ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 暂停服务ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 退出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会议管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会议登记ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 登记查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 短信管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 发送短信ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 余额查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 短信发送管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 统计查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会议登记清册ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 短信发送清册ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 系统日志ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 操作说明ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关于ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents 定时任务管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents 短信接收清册ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 人员关联设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 生日短信发送ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents conquit As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents quitme As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents 人员群组设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 事务录入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 事务处理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 事务登记清册ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 批量导入发送ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 事务类型ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 事务类型设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 会议单格式设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 事务单格式设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 权限设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
