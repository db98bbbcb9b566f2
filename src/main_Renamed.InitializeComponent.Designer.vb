Partial Class main_Renamed
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main_Renamed))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rndopt = New System.Windows.Forms.CheckBox
        Me.Option1_3 = New System.Windows.Forms.RadioButton
        Me.Option1_0 = New System.Windows.Forms.RadioButton
        Me.Option1_1 = New System.Windows.Forms.RadioButton
        Me.Option1_2 = New System.Windows.Forms.RadioButton
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.Msys = New System.Windows.Forms.ToolStripMenuItem
        Me.Mlogin = New System.Windows.Forms.ToolStripMenuItem
        Me.Mlogout = New System.Windows.Forms.ToolStripMenuItem
        Me.MS1 = New System.Windows.Forms.ToolStripSeparator
        Me.Mregister = New System.Windows.Forms.ToolStripMenuItem
        Me.MS8 = New System.Windows.Forms.ToolStripSeparator
        Me.Mexit = New System.Windows.Forms.ToolStripMenuItem
        Me.Mop = New System.Windows.Forms.ToolStripMenuItem
        Me.op1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Mperson = New System.Windows.Forms.ToolStripMenuItem
        Me.Mchpw = New System.Windows.Forms.ToolStripMenuItem
        Me.Mchmail = New System.Windows.Forms.ToolStripMenuItem
        Me.Madm = New System.Windows.Forms.ToolStripMenuItem
        Me.Mdupload = New System.Windows.Forms.ToolStripMenuItem
        Me.Msp4 = New System.Windows.Forms.ToolStripSeparator
        Me.Mquestionadm = New System.Windows.Forms.ToolStripMenuItem
        Me.MstuManager = New System.Windows.Forms.ToolStripMenuItem
        Me.MSS = New System.Windows.Forms.ToolStripMenuItem
        Me.feedback = New System.Windows.Forms.ToolStripMenuItem
        Me.Msp3 = New System.Windows.Forms.ToolStripSeparator
        Me.Museradm = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEpaper = New System.Windows.Forms.ToolStripMenuItem
        Me.mAddEpaper = New System.Windows.Forms.ToolStripMenuItem
        Me.MEpaper_admin = New System.Windows.Forms.ToolStripMenuItem
        Me.Mrecall = New System.Windows.Forms.ToolStripMenuItem
        Me.MrunTest = New System.Windows.Forms.ToolStripMenuItem
        Me.menu_course = New System.Windows.Forms.ToolStripMenuItem
        Me.menu2Course = New System.Windows.Forms.ToolStripMenuItem
        Me.menuQuery = New System.Windows.Forms.ToolStripMenuItem
        Me.menuPaper = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSelf = New System.Windows.Forms.ToolStripMenuItem
        Me.mEffect = New System.Windows.Forms.ToolStripMenuItem
        Me.Mhelp = New System.Windows.Forms.ToolStripMenuItem
        Me.Mhelpdoc = New System.Windows.Forms.ToolStripMenuItem
        Me.Mabout = New System.Windows.Forms.ToolStripMenuItem
        Me.Mupdate = New System.Windows.Forms.ToolStripSeparator
        Me.Mcheckupdate = New System.Windows.Forms.ToolStripMenuItem
        Me.MS2 = New System.Windows.Forms.ToolStripSeparator
        Me.Mvisit = New System.Windows.Forms.ToolStripMenuItem
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me.rand_q = New System.Windows.Forms.CheckBox
        Me.SBar1 = New System.Windows.Forms.StatusStrip
        Me.StatusBar1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Command3 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.courseselect = New System.Windows.Forms.GroupBox
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.List1 = New System.Windows.Forms.CheckedListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Check3 = New System.Windows.Forms.CheckBox
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me._Option2_0 = New System.Windows.Forms.RadioButton
        Me._Option2_7 = New System.Windows.Forms.RadioButton
        Me._Option2_6 = New System.Windows.Forms.RadioButton
        Me._Option2_5 = New System.Windows.Forms.RadioButton
        Me._Option2_4 = New System.Windows.Forms.RadioButton
        Me._Option2_3 = New System.Windows.Forms.RadioButton
        Me._Option2_2 = New System.Windows.Forms.RadioButton
        Me.Option2_1 = New System.Windows.Forms.RadioButton
        Me._Option2_8 = New System.Windows.Forms.RadioButton
        Me.modeselect = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.MainMenu1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SBar1.SuspendLayout()
        Me.courseselect.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.modeselect.SuspendLayout()
        Me.SuspendLayout()
        '
        'rndopt
        '
        Me.rndopt.AutoSize = True
        Me.rndopt.BackColor = System.Drawing.SystemColors.Control
        Me.rndopt.Cursor = System.Windows.Forms.Cursors.Default
        Me.rndopt.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.rndopt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rndopt.Location = New System.Drawing.Point(13, 20)
        Me.rndopt.Margin = New System.Windows.Forms.Padding(2)
        Me.rndopt.Name = "rndopt"
        Me.rndopt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rndopt.Size = New System.Drawing.Size(176, 19)
        Me.rndopt.TabIndex = 9
        Me.rndopt.Text = "答案選項順序隨機排列"
        Me.ToolTip1.SetToolTip(Me.rndopt, "將答案選項隨機重組，以降低反設性回答")
        Me.rndopt.UseVisualStyleBackColor = False
        '
        'Option1_3
        '
        Me.Option1_3.AutoSize = True
        Me.Option1_3.BackColor = System.Drawing.SystemColors.Control
        Me.Option1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1_3.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Option1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1_3.Location = New System.Drawing.Point(9, 73)
        Me.Option1_3.Margin = New System.Windows.Forms.Padding(2)
        Me.Option1_3.Name = "Option1_3"
        Me.Option1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1_3.Size = New System.Drawing.Size(145, 19)
        Me.Option1_3.TabIndex = 12
        Me.Option1_3.TabStop = True
        Me.Option1_3.Text = "電子試卷線上測驗"
        Me.ToolTip1.SetToolTip(Me.Option1_3, "以隨機方式由題庫伺服器下載題目以供複習")
        Me.Option1_3.UseVisualStyleBackColor = False
        '
        'Option1_0
        '
        Me.Option1_0.AutoSize = True
        Me.Option1_0.BackColor = System.Drawing.SystemColors.Control
        Me.Option1_0.Checked = True
        Me.Option1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1_0.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Option1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1_0.Location = New System.Drawing.Point(9, 16)
        Me.Option1_0.Margin = New System.Windows.Forms.Padding(2)
        Me.Option1_0.Name = "Option1_0"
        Me.Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1_0.Size = New System.Drawing.Size(145, 19)
        Me.Option1_0.TabIndex = 4
        Me.Option1_0.TabStop = True
        Me.Option1_0.Text = "隨機抽選題目練習"
        Me.ToolTip1.SetToolTip(Me.Option1_0, "以隨機方式由題庫伺服器下載題目以供複習")
        Me.Option1_0.UseVisualStyleBackColor = False
        '
        'Option1_1
        '
        Me.Option1_1.AutoSize = True
        Me.Option1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1_1.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1_1.Location = New System.Drawing.Point(9, 35)
        Me.Option1_1.Margin = New System.Windows.Forms.Padding(2)
        Me.Option1_1.Name = "Option1_1"
        Me.Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1_1.Size = New System.Drawing.Size(205, 19)
        Me.Option1_1.TabIndex = 3
        Me.Option1_1.TabStop = True
        Me.Option1_1.Text = "錯誤率較高的題目優先出題"
        Me.ToolTip1.SetToolTip(Me.Option1_1, "由個人測驗記錄中，挑取錯誤率較高的題目。以針對自己的弱點加強")
        Me.Option1_1.UseVisualStyleBackColor = False
        '
        'Option1_2
        '
        Me.Option1_2.AutoSize = True
        Me.Option1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Option1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1_2.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Option1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1_2.Location = New System.Drawing.Point(9, 54)
        Me.Option1_2.Margin = New System.Windows.Forms.Padding(2)
        Me.Option1_2.Name = "Option1_2"
        Me.Option1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1_2.Size = New System.Drawing.Size(205, 19)
        Me.Option1_2.TabIndex = 2
        Me.Option1_2.TabStop = True
        Me.Option1_2.Text = "尚未練習過的題目優先出題"
        Me.ToolTip1.SetToolTip(Me.Option1_2, "以題庫伺服器中，還未練習過的題目為主。以增加學習廣度")
        Me.Option1_2.UseVisualStyleBackColor = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Msys, Me.Mop, Me.Mperson, Me.Madm, Me.menuEpaper, Me.menu_course, Me.menuQuery, Me.Mhelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Padding = New System.Windows.Forms.Padding(3, 2, 0, 2)
        Me.MainMenu1.Size = New System.Drawing.Size(984, 24)
        Me.MainMenu1.TabIndex = 34
        '
        'Msys
        '
        Me.Msys.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mlogin, Me.Mlogout, Me.MS1, Me.Mregister, Me.MS8, Me.Mexit})
        Me.Msys.Name = "Msys"
        Me.Msys.Size = New System.Drawing.Size(43, 20)
        Me.Msys.Text = "系統"
        '
        'Mlogin
        '
        Me.Mlogin.Name = "Mlogin"
        Me.Mlogin.Size = New System.Drawing.Size(122, 22)
        Me.Mlogin.Text = "登入"
        '
        'Mlogout
        '
        Me.Mlogout.Name = "Mlogout"
        Me.Mlogout.Size = New System.Drawing.Size(122, 22)
        Me.Mlogout.Text = "登出"
        '
        'MS1
        '
        Me.MS1.Name = "MS1"
        Me.MS1.Size = New System.Drawing.Size(119, 6)
        '
        'Mregister
        '
        Me.Mregister.Name = "Mregister"
        Me.Mregister.Size = New System.Drawing.Size(122, 22)
        Me.Mregister.Text = "註冊帳號"
        '
        'MS8
        '
        Me.MS8.Name = "MS8"
        Me.MS8.Size = New System.Drawing.Size(119, 6)
        '
        'Mexit
        '
        Me.Mexit.Name = "Mexit"
        Me.Mexit.Size = New System.Drawing.Size(122, 22)
        Me.Mexit.Text = "結束"
        '
        'Mop
        '
        Me.Mop.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.op1})
        Me.Mop.Name = "Mop"
        Me.Mop.Size = New System.Drawing.Size(43, 20)
        Me.Mop.Text = "選項"
        '
        'op1
        '
        Me.op1.Name = "op1"
        Me.op1.Size = New System.Drawing.Size(122, 22)
        Me.op1.Text = "偏好設定"
        '
        'Mperson
        '
        Me.Mperson.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mchpw, Me.Mchmail})
        Me.Mperson.Name = "Mperson"
        Me.Mperson.Size = New System.Drawing.Size(91, 20)
        Me.Mperson.Text = "個人資料管理"
        '
        'Mchpw
        '
        Me.Mchpw.Name = "Mchpw"
        Me.Mchpw.Size = New System.Drawing.Size(153, 22)
        Me.Mchpw.Text = "更換登入密碼"
        '
        'Mchmail
        '
        Me.Mchmail.Name = "Mchmail"
        Me.Mchmail.Size = New System.Drawing.Size(153, 22)
        Me.Mchmail.Text = "更改連絡Email"
        '
        'Madm
        '
        Me.Madm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mdupload, Me.Msp4, Me.Mquestionadm, Me.MstuManager, Me.MSS, Me.feedback, Me.Msp3, Me.Museradm})
        Me.Madm.Name = "Madm"
        Me.Madm.Size = New System.Drawing.Size(67, 20)
        Me.Madm.Text = "系統管理"
        '
        'Mdupload
        '
        Me.Mdupload.Enabled = False
        Me.Mdupload.Name = "Mdupload"
        Me.Mdupload.Size = New System.Drawing.Size(146, 22)
        Me.Mdupload.Text = "新增題目..."
        '
        'Msp4
        '
        Me.Msp4.Name = "Msp4"
        Me.Msp4.Size = New System.Drawing.Size(143, 6)
        '
        'Mquestionadm
        '
        Me.Mquestionadm.Enabled = False
        Me.Mquestionadm.Name = "Mquestionadm"
        Me.Mquestionadm.Size = New System.Drawing.Size(146, 22)
        Me.Mquestionadm.Text = "題庫瀏覽出題"
        '
        'MstuManager
        '
        Me.MstuManager.Name = "MstuManager"
        Me.MstuManager.Size = New System.Drawing.Size(146, 22)
        Me.MstuManager.Text = "學生名單管理"
        '
        'MSS
        '
        Me.MSS.Enabled = False
        Me.MSS.Name = "MSS"
        Me.MSS.Size = New System.Drawing.Size(146, 22)
        Me.MSS.Text = "科目單元管理"
        '
        'feedback
        '
        Me.feedback.Enabled = False
        Me.feedback.Name = "feedback"
        Me.feedback.Size = New System.Drawing.Size(146, 22)
        Me.feedback.Text = "學生問題回應"
        '
        'Msp3
        '
        Me.Msp3.Name = "Msp3"
        Me.Msp3.Size = New System.Drawing.Size(143, 6)
        '
        'Museradm
        '
        Me.Museradm.Enabled = False
        Me.Museradm.Name = "Museradm"
        Me.Museradm.Size = New System.Drawing.Size(146, 22)
        Me.Museradm.Text = "使用者管理"
        '
        'menuEpaper
        '
        Me.menuEpaper.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mAddEpaper, Me.MEpaper_admin, Me.Mrecall, Me.MrunTest})
        Me.menuEpaper.Name = "menuEpaper"
        Me.menuEpaper.Size = New System.Drawing.Size(67, 20)
        Me.menuEpaper.Text = "電子試卷"
        '
        'mAddEpaper
        '
        Me.mAddEpaper.Name = "mAddEpaper"
        Me.mAddEpaper.Size = New System.Drawing.Size(122, 22)
        Me.mAddEpaper.Text = "新增試卷"
        '
        'MEpaper_admin
        '
        Me.MEpaper_admin.Enabled = False
        Me.MEpaper_admin.Name = "MEpaper_admin"
        Me.MEpaper_admin.Size = New System.Drawing.Size(122, 22)
        Me.MEpaper_admin.Text = "試卷管理"
        '
        'Mrecall
        '
        Me.Mrecall.Name = "Mrecall"
        Me.Mrecall.Size = New System.Drawing.Size(122, 22)
        Me.Mrecall.Text = "測驗記錄"
        '
        'MrunTest
        '
        Me.MrunTest.Name = "MrunTest"
        Me.MrunTest.Size = New System.Drawing.Size(122, 22)
        Me.MrunTest.Text = "線上測驗"
        '
        'menu_course
        '
        Me.menu_course.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menu2Course})
        Me.menu_course.Enabled = False
        Me.menu_course.Name = "menu_course"
        Me.menu_course.Size = New System.Drawing.Size(67, 20)
        Me.menu_course.Text = "課程管理"
        '
        'menu2Course
        '
        Me.menu2Course.Name = "menu2Course"
        Me.menu2Course.Size = New System.Drawing.Size(206, 22)
        Me.menu2Course.Text = "課程管理與教學助理管理"
        '
        'menuQuery
        '
        Me.menuQuery.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuPaper, Me.menuSelf, Me.mEffect})
        Me.menuQuery.Name = "menuQuery"
        Me.menuQuery.Size = New System.Drawing.Size(67, 20)
        Me.menuQuery.Text = "查詢成績"
        '
        'menuPaper
        '
        Me.menuPaper.Name = "menuPaper"
        Me.menuPaper.Size = New System.Drawing.Size(170, 22)
        Me.menuPaper.Text = "查詢線上考試成績"
        '
        'menuSelf
        '
        Me.menuSelf.Name = "menuSelf"
        Me.menuSelf.Size = New System.Drawing.Size(170, 22)
        Me.menuSelf.Text = "查詢自我練習成績"
        '
        'mEffect
        '
        Me.mEffect.Name = "mEffect"
        Me.mEffect.Size = New System.Drawing.Size(170, 22)
        Me.mEffect.Text = "學習成效趨勢成析"
        '
        'Mhelp
        '
        Me.Mhelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mhelpdoc, Me.Mabout, Me.Mupdate, Me.Mcheckupdate, Me.MS2, Me.Mvisit})
        Me.Mhelp.Name = "Mhelp"
        Me.Mhelp.Size = New System.Drawing.Size(43, 20)
        Me.Mhelp.Text = "說明"
        '
        'Mhelpdoc
        '
        Me.Mhelpdoc.Name = "Mhelpdoc"
        Me.Mhelpdoc.Size = New System.Drawing.Size(146, 22)
        Me.Mhelpdoc.Text = "使用說明"
        '
        'Mabout
        '
        Me.Mabout.Name = "Mabout"
        Me.Mabout.Size = New System.Drawing.Size(146, 22)
        Me.Mabout.Text = "關於本程式"
        '
        'Mupdate
        '
        Me.Mupdate.Name = "Mupdate"
        Me.Mupdate.Size = New System.Drawing.Size(143, 6)
        '
        'Mcheckupdate
        '
        Me.Mcheckupdate.Name = "Mcheckupdate"
        Me.Mcheckupdate.Size = New System.Drawing.Size(146, 22)
        Me.Mcheckupdate.Text = "檢查最新版本"
        '
        'MS2
        '
        Me.MS2.Name = "MS2"
        Me.MS2.Size = New System.Drawing.Size(143, 6)
        '
        'Mvisit
        '
        Me.Mvisit.Name = "Mvisit"
        Me.Mvisit.Size = New System.Drawing.Size(146, 22)
        Me.Mvisit.Text = "拜訪網站..."
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(4, 466)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(870, 90)
        Me.Frame3.TabIndex = 24
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "題庫資訊"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(4, 70)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(0, 14)
        Me.Label5.TabIndex = 35
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(4, 51)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(0, 14)
        Me.Label3.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(4, 18)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(0, 14)
        Me.Label2.TabIndex = 25
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.Combo2)
        Me.Frame2.Controls.Add(Me.Combo3)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(296, 364)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(282, 98)
        Me.Frame2.TabIndex = 16
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "自我學習題數及時間設定"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(172, 60)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(22, 15)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "分"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(173, 32)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(22, 15)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "題"
        '
        'Combo2
        '
        Me.Combo2.BackColor = System.Drawing.SystemColors.Window
        Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo2.Location = New System.Drawing.Point(121, 56)
        Me.Combo2.Margin = New System.Windows.Forms.Padding(2)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo2.Size = New System.Drawing.Size(51, 23)
        Me.Combo2.TabIndex = 18
        '
        'Combo3
        '
        Me.Combo3.BackColor = System.Drawing.SystemColors.Window
        Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo3.Items.AddRange(New Object() {"10", "20", "25", "50", "100"})
        Me.Combo3.Location = New System.Drawing.Point(120, 27)
        Me.Combo3.Margin = New System.Windows.Forms.Padding(2)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo3.Size = New System.Drawing.Size(52, 23)
        Me.Combo3.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(12, 61)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(112, 15)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "練習時間限制："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(12, 32)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(112, 15)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "練習題目數量："
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Check2)
        Me.Frame1.Controls.Add(Me.rand_q)
        Me.Frame1.Controls.Add(Me.rndopt)
        Me.Frame1.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(589, 364)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(282, 98)
        Me.Frame1.TabIndex = 8
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "評量選項"
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.BackColor = System.Drawing.SystemColors.Control
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(13, 70)
        Me.Check2.Margin = New System.Windows.Forms.Padding(2)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(161, 19)
        Me.Check2.TabIndex = 27
        Me.Check2.Text = "作答後無法更改答案"
        Me.Check2.UseVisualStyleBackColor = False
        '
        'rand_q
        '
        Me.rand_q.AutoSize = True
        Me.rand_q.BackColor = System.Drawing.SystemColors.Control
        Me.rand_q.Cursor = System.Windows.Forms.Cursors.Default
        Me.rand_q.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.rand_q.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rand_q.Location = New System.Drawing.Point(13, 45)
        Me.rand_q.Margin = New System.Windows.Forms.Padding(2)
        Me.rand_q.Name = "rand_q"
        Me.rand_q.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rand_q.Size = New System.Drawing.Size(176, 19)
        Me.rand_q.TabIndex = 13
        Me.rand_q.Text = "題目顯示順序隨機排列"
        Me.rand_q.UseVisualStyleBackColor = False
        '
        'SBar1
        '
        Me.SBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBar1})
        Me.SBar1.Location = New System.Drawing.Point(0, 563)
        Me.SBar1.Name = "SBar1"
        Me.SBar1.Padding = New System.Windows.Forms.Padding(1, 0, 8, 0)
        Me.SBar1.Size = New System.Drawing.Size(984, 22)
        Me.SBar1.TabIndex = 7
        '
        'StatusBar1
        '
        Me.StatusBar1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(0, 17)
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command3.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(880, 509)
        Me.Command3.Margin = New System.Windows.Forms.Padding(2)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(99, 30)
        Me.Command3.TabIndex = 6
        Me.Command3.Text = "離開系統"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.LimeGreen
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Enabled = False
        Me.Command1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(880, 410)
        Me.Command1.Margin = New System.Windows.Forms.Padding(2)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(99, 52)
        Me.Command1.TabIndex = 5
        Me.Command1.Text = "開始測驗"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'courseselect
        '
        Me.courseselect.BackColor = System.Drawing.SystemColors.Control
        Me.courseselect.Controls.Add(Me.Combo1)
        Me.courseselect.Controls.Add(Me.List1)
        Me.courseselect.Controls.Add(Me.Label1)
        Me.courseselect.Controls.Add(Me.Label10)
        Me.courseselect.Controls.Add(Me.Check3)
        Me.courseselect.Controls.Add(Me.Frame4)
        Me.courseselect.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.courseselect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.courseselect.Location = New System.Drawing.Point(4, 27)
        Me.courseselect.Margin = New System.Windows.Forms.Padding(2)
        Me.courseselect.Name = "courseselect"
        Me.courseselect.Padding = New System.Windows.Forms.Padding(0)
        Me.courseselect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.courseselect.Size = New System.Drawing.Size(975, 333)
        Me.courseselect.TabIndex = 0
        Me.courseselect.TabStop = False
        Me.courseselect.Text = "科目選擇"
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Location = New System.Drawing.Point(164, 22)
        Me.Combo1.Margin = New System.Windows.Forms.Padding(2)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(805, 24)
        Me.Combo1.TabIndex = 14
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.CheckOnClick = True
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.Location = New System.Drawing.Point(164, 51)
        Me.List1.Margin = New System.Windows.Forms.Padding(2)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(805, 264)
        Me.List1.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(116, 54)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(52, 15)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "範圍："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(116, 25)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(52, 15)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "科目："
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.BackColor = System.Drawing.SystemColors.Control
        Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check3.Font = New System.Drawing.Font("新細明體", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check3.Location = New System.Drawing.Point(77, 0)
        Me.Check3.Margin = New System.Windows.Forms.Padding(2)
        Me.Check3.Name = "Check3"
        Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check3.Size = New System.Drawing.Size(138, 18)
        Me.Check3.TabIndex = 32
        Me.Check3.Text = "列出所有隱藏科目"
        Me.Check3.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me._Option2_0)
        Me.Frame4.Controls.Add(Me._Option2_7)
        Me.Frame4.Controls.Add(Me._Option2_6)
        Me.Frame4.Controls.Add(Me._Option2_5)
        Me.Frame4.Controls.Add(Me._Option2_4)
        Me.Frame4.Controls.Add(Me._Option2_3)
        Me.Frame4.Controls.Add(Me._Option2_2)
        Me.Frame4.Controls.Add(Me.Option2_1)
        Me.Frame4.Controls.Add(Me._Option2_8)
        Me.Frame4.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(7, 22)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(107, 293)
        Me.Frame4.TabIndex = 28
        Me.Frame4.TabStop = False
        Me.Frame4.Tag = "1"
        Me.Frame4.Text = "科別"
        '
        '_Option2_0
        '
        Me._Option2_0.AutoSize = True
        Me._Option2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option2_0.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._Option2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option2_0.Location = New System.Drawing.Point(6, 260)
        Me._Option2_0.Margin = New System.Windows.Forms.Padding(2)
        Me._Option2_0.Name = "_Option2_0"
        Me._Option2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option2_0.Size = New System.Drawing.Size(85, 19)
        Me._Option2_0.TabIndex = 40
        Me._Option2_0.TabStop = True
        Me._Option2_0.Tag = "0"
        Me._Option2_0.Text = "所有科目"
        Me._Option2_0.UseMnemonic = False
        Me._Option2_0.UseVisualStyleBackColor = False
        '
        '_Option2_7
        '
        Me._Option2_7.AutoSize = True
        Me._Option2_7.BackColor = System.Drawing.SystemColors.Control
        Me._Option2_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option2_7.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._Option2_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option2_7.Location = New System.Drawing.Point(6, 230)
        Me._Option2_7.Margin = New System.Windows.Forms.Padding(2)
        Me._Option2_7.Name = "_Option2_7"
        Me._Option2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option2_7.Size = New System.Drawing.Size(85, 19)
        Me._Option2_7.TabIndex = 39
        Me._Option2_7.TabStop = True
        Me._Option2_7.Tag = "7"
        Me._Option2_7.Text = "通識中心"
        Me._Option2_7.UseVisualStyleBackColor = False
        '
        '_Option2_6
        '
        Me._Option2_6.AutoSize = True
        Me._Option2_6.BackColor = System.Drawing.SystemColors.Control
        Me._Option2_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option2_6.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._Option2_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option2_6.Location = New System.Drawing.Point(6, 200)
        Me._Option2_6.Margin = New System.Windows.Forms.Padding(2)
        Me._Option2_6.Name = "_Option2_6"
        Me._Option2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option2_6.Size = New System.Drawing.Size(85, 19)
        Me._Option2_6.TabIndex = 38
        Me._Option2_6.TabStop = True
        Me._Option2_6.Tag = "6"
        Me._Option2_6.Text = "外語中心"
        Me._Option2_6.UseMnemonic = False
        Me._Option2_6.UseVisualStyleBackColor = False
        '
        '_Option2_5
        '
        Me._Option2_5.AutoSize = True
        Me._Option2_5.BackColor = System.Drawing.SystemColors.Control
        Me._Option2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option2_5.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._Option2_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option2_5.Location = New System.Drawing.Point(6, 140)
        Me._Option2_5.Margin = New System.Windows.Forms.Padding(2)
        Me._Option2_5.Name = "_Option2_5"
        Me._Option2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option2_5.Size = New System.Drawing.Size(70, 19)
        Me._Option2_5.TabIndex = 37
        Me._Option2_5.TabStop = True
        Me._Option2_5.Tag = "5"
        Me._Option2_5.Text = "數動科"
        Me._Option2_5.UseVisualStyleBackColor = False
        '
        '_Option2_4
        '
        Me._Option2_4.AutoSize = True
        Me._Option2_4.BackColor = System.Drawing.SystemColors.Control
        Me._Option2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option2_4.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._Option2_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option2_4.Location = New System.Drawing.Point(6, 110)
        Me._Option2_4.Margin = New System.Windows.Forms.Padding(2)
        Me._Option2_4.Name = "_Option2_4"
        Me._Option2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option2_4.Size = New System.Drawing.Size(70, 19)
        Me._Option2_4.TabIndex = 36
        Me._Option2_4.TabStop = True
        Me._Option2_4.Tag = "4"
        Me._Option2_4.Text = "企管科"
        Me._Option2_4.UseVisualStyleBackColor = False
        '
        '_Option2_3
        '
        Me._Option2_3.AutoSize = True
        Me._Option2_3.BackColor = System.Drawing.SystemColors.Control
        Me._Option2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option2_3.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._Option2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option2_3.Location = New System.Drawing.Point(6, 80)
        Me._Option2_3.Margin = New System.Windows.Forms.Padding(2)
        Me._Option2_3.Name = "_Option2_3"
        Me._Option2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option2_3.Size = New System.Drawing.Size(70, 19)
        Me._Option2_3.TabIndex = 34
        Me._Option2_3.TabStop = True
        Me._Option2_3.Tag = "3"
        Me._Option2_3.Text = "幼保科"
        Me._Option2_3.UseVisualStyleBackColor = False
        '
        '_Option2_2
        '
        Me._Option2_2.AutoSize = True
        Me._Option2_2.BackColor = System.Drawing.SystemColors.Control
        Me._Option2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option2_2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._Option2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option2_2.Location = New System.Drawing.Point(6, 50)
        Me._Option2_2.Margin = New System.Windows.Forms.Padding(2)
        Me._Option2_2.Name = "_Option2_2"
        Me._Option2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option2_2.Size = New System.Drawing.Size(70, 19)
        Me._Option2_2.TabIndex = 31
        Me._Option2_2.TabStop = True
        Me._Option2_2.Tag = "2"
        Me._Option2_2.Text = "護理科"
        Me._Option2_2.UseVisualStyleBackColor = False
        '
        'Option2_1
        '
        Me.Option2_1.AutoSize = True
        Me.Option2_1.BackColor = System.Drawing.SystemColors.Control
        Me.Option2_1.Checked = True
        Me.Option2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2_1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Option2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2_1.Location = New System.Drawing.Point(6, 20)
        Me.Option2_1.Margin = New System.Windows.Forms.Padding(2)
        Me.Option2_1.Name = "Option2_1"
        Me.Option2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2_1.Size = New System.Drawing.Size(70, 19)
        Me.Option2_1.TabIndex = 30
        Me.Option2_1.TabStop = True
        Me.Option2_1.Tag = "1"
        Me.Option2_1.Text = "資管科"
        Me.Option2_1.UseVisualStyleBackColor = False
        '
        '_Option2_8
        '
        Me._Option2_8.AutoSize = True
        Me._Option2_8.BackColor = System.Drawing.SystemColors.Control
        Me._Option2_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option2_8.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._Option2_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option2_8.Location = New System.Drawing.Point(6, 170)
        Me._Option2_8.Margin = New System.Windows.Forms.Padding(2)
        Me._Option2_8.Name = "_Option2_8"
        Me._Option2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option2_8.Size = New System.Drawing.Size(70, 19)
        Me._Option2_8.TabIndex = 29
        Me._Option2_8.TabStop = True
        Me._Option2_8.Tag = "8"
        Me._Option2_8.Text = "視光科"
        Me._Option2_8.UseVisualStyleBackColor = False
        '
        'modeselect
        '
        Me.modeselect.BackColor = System.Drawing.SystemColors.Control
        Me.modeselect.Controls.Add(Me.Option1_3)
        Me.modeselect.Controls.Add(Me.Option1_0)
        Me.modeselect.Controls.Add(Me.Option1_1)
        Me.modeselect.Controls.Add(Me.Option1_2)
        Me.modeselect.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.modeselect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.modeselect.Location = New System.Drawing.Point(3, 364)
        Me.modeselect.Margin = New System.Windows.Forms.Padding(2)
        Me.modeselect.Name = "modeselect"
        Me.modeselect.Padding = New System.Windows.Forms.Padding(0)
        Me.modeselect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.modeselect.Size = New System.Drawing.Size(282, 98)
        Me.modeselect.TabIndex = 1
        Me.modeselect.TabStop = False
        Me.modeselect.Text = "評量模式選擇"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(878, 543)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(101, 12)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "按此開啟說明文件"
        Me.Label4.UseMnemonic = False
        '
        'main_Renamed
        '
        Me.AcceptButton = Me.Command1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command3
        Me.ClientSize = New System.Drawing.Size(984, 585)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.SBar1)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.courseselect)
        Me.Controls.Add(Me.modeselect)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(350, 91)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "main_Renamed"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "智慧型自我學習評量系統"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.SBar1.ResumeLayout(False)
        Me.SBar1.PerformLayout()
        Me.courseselect.ResumeLayout(False)
        Me.courseselect.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.modeselect.ResumeLayout(False)
        Me.modeselect.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
