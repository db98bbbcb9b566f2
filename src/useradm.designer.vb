Partial Class useradm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(useradm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Tname = New System.Windows.Forms.TextBox()
        Me.Tid = New System.Windows.Forms.TextBox()
        Me.Ttel = New System.Windows.Forms.TextBox()
        Me.Temail = New System.Windows.Forms.TextBox()
        Me.Tsid = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.regdate = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Command6 = New System.Windows.Forms.Button()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.logintimes = New System.Windows.Forms.Label()
        Me.lastuses = New System.Windows.Forms.Label()
        Me.permits = New System.Windows.Forms.Label()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me._opswitch_4 = New System.Windows.Forms.RadioButton()
        Me._opswitch_0 = New System.Windows.Forms.RadioButton()
        Me.SearchKeyword = New System.Windows.Forms.TextBox()
        Me.FindThis = New System.Windows.Forms.Button()
        Me._opswitch_1 = New System.Windows.Forms.RadioButton()
        Me._opswitch_2 = New System.Windows.Forms.RadioButton()
        Me._opswitch_3 = New System.Windows.Forms.RadioButton()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.Command16 = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.Command12 = New System.Windows.Forms.Button()
        Me.Command10 = New System.Windows.Forms.Button()
        Me.Command13 = New System.Windows.Forms.Button()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.Command11 = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Command9 = New System.Windows.Forms.Button()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Command8 = New System.Windows.Forms.Button()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Command14 = New System.Windows.Forms.Button()
        Me.Command15 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.StatusBar1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(6, 22)
        Me.Text1.Margin = New System.Windows.Forms.Padding(2)
        Me.Text1.MaxLength = 12
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(241, 25)
        Me.Text1.TabIndex = 15
        Me.Text1.Text = "請輸入學號關鍵字或星號"
        Me.ToolTip1.SetToolTip(Me.Text1, "輸入 * 可以查詢所有學生")
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 22)
        Me.SSTab1.Location = New System.Drawing.Point(5, 6)
        Me.SSTab1.Margin = New System.Windows.Forms.Padding(2)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(937, 502)
        Me.SSTab1.TabIndex = 3
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame2)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame3)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame7)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 26)
        Me._SSTab1_TabPage0.Margin = New System.Windows.Forms.Padding(2)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(929, 472)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "審核註冊資料"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Tname)
        Me.Frame2.Controls.Add(Me.Tid)
        Me.Frame2.Controls.Add(Me.Ttel)
        Me.Frame2.Controls.Add(Me.Temail)
        Me.Frame2.Controls.Add(Me.Tsid)
        Me.Frame2.Controls.Add(Me.Label21)
        Me.Frame2.Controls.Add(Me.Label20)
        Me.Frame2.Controls.Add(Me.Label19)
        Me.Frame2.Controls.Add(Me.regdate)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(6, 13)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(703, 277)
        Me.Frame2.TabIndex = 22
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "新使用者註冊資料"
        '
        'Tname
        '
        Me.Tname.AcceptsReturn = True
        Me.Tname.BackColor = System.Drawing.SystemColors.Window
        Me.Tname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tname.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Tname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Tname.Location = New System.Drawing.Point(104, 129)
        Me.Tname.Margin = New System.Windows.Forms.Padding(2)
        Me.Tname.MaxLength = 12
        Me.Tname.Name = "Tname"
        Me.Tname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tname.Size = New System.Drawing.Size(204, 25)
        Me.Tname.TabIndex = 64
        '
        'Tid
        '
        Me.Tid.AcceptsReturn = True
        Me.Tid.BackColor = System.Drawing.SystemColors.Window
        Me.Tid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tid.Enabled = False
        Me.Tid.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Tid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Tid.Location = New System.Drawing.Point(104, 57)
        Me.Tid.Margin = New System.Windows.Forms.Padding(2)
        Me.Tid.MaxLength = 12
        Me.Tid.Name = "Tid"
        Me.Tid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tid.Size = New System.Drawing.Size(204, 25)
        Me.Tid.TabIndex = 26
        '
        'Ttel
        '
        Me.Ttel.AcceptsReturn = True
        Me.Ttel.BackColor = System.Drawing.SystemColors.Window
        Me.Ttel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Ttel.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Ttel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Ttel.Location = New System.Drawing.Point(104, 201)
        Me.Ttel.Margin = New System.Windows.Forms.Padding(2)
        Me.Ttel.MaxLength = 12
        Me.Ttel.Name = "Ttel"
        Me.Ttel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Ttel.Size = New System.Drawing.Size(204, 25)
        Me.Ttel.TabIndex = 25
        '
        'Temail
        '
        Me.Temail.AcceptsReturn = True
        Me.Temail.BackColor = System.Drawing.SystemColors.Window
        Me.Temail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Temail.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Temail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Temail.Location = New System.Drawing.Point(104, 165)
        Me.Temail.Margin = New System.Windows.Forms.Padding(2)
        Me.Temail.MaxLength = 0
        Me.Temail.Name = "Temail"
        Me.Temail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Temail.Size = New System.Drawing.Size(204, 25)
        Me.Temail.TabIndex = 24
        '
        'Tsid
        '
        Me.Tsid.AcceptsReturn = True
        Me.Tsid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Tsid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tsid.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Tsid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Tsid.Location = New System.Drawing.Point(104, 93)
        Me.Tsid.Margin = New System.Windows.Forms.Padding(2)
        Me.Tsid.MaxLength = 12
        Me.Tsid.Name = "Tsid"
        Me.Tsid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tsid.Size = New System.Drawing.Size(204, 25)
        Me.Tsid.TabIndex = 23
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(366, 91)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(313, 15)
        Me.Label21.TabIndex = 63
        Me.Label21.Text = "3.[人工比對]需由老師確認學號及姓名的正確性"
        Me.Label21.UseMnemonic = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(366, 61)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(298, 15)
        Me.Label20.TabIndex = 62
        Me.Label20.Text = "2.[自動比對]可自動比對學號及姓名是否正確"
        Me.Label20.UseMnemonic = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(366, 31)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(318, 15)
        Me.Label19.TabIndex = 61
        Me.Label19.Text = "1.若學生資料有誤，可直接在左方文字框中修改"
        Me.Label19.UseMnemonic = False
        '
        'regdate
        '
        Me.regdate.AutoSize = True
        Me.regdate.BackColor = System.Drawing.SystemColors.Control
        Me.regdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.regdate.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.regdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.regdate.Location = New System.Drawing.Point(14, 24)
        Me.regdate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.regdate.Name = "regdate"
        Me.regdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.regdate.Size = New System.Drawing.Size(82, 15)
        Me.regdate.TabIndex = 60
        Me.regdate.Text = "註冊時間："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(42, 60)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(52, 15)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "帳號："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(3, 204)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(82, 15)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "連絡電話："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(3, 168)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(82, 15)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "電子郵件："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(41, 96)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(52, 15)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "學號："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(4, 240)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(82, 15)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "自述身份："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 132)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(82, 15)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "真實姓名："
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Combo2)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.Label11)
        Me.Frame3.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(6, 294)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(703, 136)
        Me.Frame3.TabIndex = 32
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "指定使用者權限"
        '
        'Combo2
        '
        Me.Combo2.BackColor = System.Drawing.SystemColors.Window
        Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo2.DisplayMember = "text"
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo2.Location = New System.Drawing.Point(145, 20)
        Me.Combo2.Margin = New System.Windows.Forms.Padding(2)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo2.Size = New System.Drawing.Size(213, 23)
        Me.Combo2.TabIndex = 33
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(7, 25)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(112, 15)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "指定使用等級："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(147, 52)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(127, 15)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "允許最大題目數："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(146, 99)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(142, 15)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "允許最大考試時間："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(147, 77)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(142, 15)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "預設剩餘使用次數："
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.Command1)
        Me.Frame7.Controls.Add(Me.Command2)
        Me.Frame7.Controls.Add(Me.Command4)
        Me.Frame7.Controls.Add(Me.Command5)
        Me.Frame7.Controls.Add(Me.Command6)
        Me.Frame7.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(718, 19)
        Me.Frame7.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(202, 451)
        Me.Frame7.TabIndex = 38
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "註冊審核功能"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(6, 31)
        Me.Command1.Margin = New System.Windows.Forms.Padding(2)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(189, 35)
        Me.Command1.TabIndex = 43
        Me.Command1.Text = "上一筆註冊資料"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(7, 74)
        Me.Command2.Margin = New System.Windows.Forms.Padding(2)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(188, 35)
        Me.Command2.TabIndex = 42
        Me.Command2.Text = "下一筆註冊資料"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(6, 191)
        Me.Command4.Margin = New System.Windows.Forms.Padding(2)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(189, 32)
        Me.Command4.TabIndex = 41
        Me.Command4.Text = "人工比對並通過註冊"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'Command5
        '
        Me.Command5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command5.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command5.Location = New System.Drawing.Point(7, 259)
        Me.Command5.Margin = New System.Windows.Forms.Padding(2)
        Me.Command5.Name = "Command5"
        Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command5.Size = New System.Drawing.Size(188, 32)
        Me.Command5.TabIndex = 40
        Me.Command5.Text = "刪除註冊申請資料"
        Me.Command5.UseVisualStyleBackColor = False
        '
        'Command6
        '
        Me.Command6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command6.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command6.Location = New System.Drawing.Point(7, 150)
        Me.Command6.Margin = New System.Windows.Forms.Padding(2)
        Me.Command6.Name = "Command6"
        Me.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command6.Size = New System.Drawing.Size(188, 32)
        Me.Command6.TabIndex = 39
        Me.Command6.Text = "自動比對並通過註冊"
        Me.Command6.UseVisualStyleBackColor = False
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.Button1)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame4)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame8)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame5)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame9)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame1)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 26)
        Me._SSTab1_TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(929, 472)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "檢視/更改使用者資料"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(727, 206)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(157, 30)
        Me.Button1.TabIndex = 59
        Me.Button1.Tag = "0"
        Me.Button1.Text = "刪除多位帳號"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.logintimes)
        Me.Frame4.Controls.Add(Me.lastuses)
        Me.Frame4.Controls.Add(Me.permits)
        Me.Frame4.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(7, 323)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(434, 141)
        Me.Frame4.TabIndex = 4
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "個人使用狀況"
        '
        'logintimes
        '
        Me.logintimes.AutoSize = True
        Me.logintimes.BackColor = System.Drawing.SystemColors.Control
        Me.logintimes.Cursor = System.Windows.Forms.Cursors.Default
        Me.logintimes.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.logintimes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.logintimes.Location = New System.Drawing.Point(6, 24)
        Me.logintimes.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.logintimes.Name = "logintimes"
        Me.logintimes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.logintimes.Size = New System.Drawing.Size(67, 15)
        Me.logintimes.TabIndex = 7
        Me.logintimes.Text = "使用次數"
        '
        'lastuses
        '
        Me.lastuses.AutoSize = True
        Me.lastuses.BackColor = System.Drawing.SystemColors.Control
        Me.lastuses.Cursor = System.Windows.Forms.Cursors.Default
        Me.lastuses.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lastuses.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lastuses.Location = New System.Drawing.Point(5, 71)
        Me.lastuses.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lastuses.Name = "lastuses"
        Me.lastuses.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lastuses.Size = New System.Drawing.Size(127, 15)
        Me.lastuses.TabIndex = 6
        Me.lastuses.Text = "最後一次使用時間"
        '
        'permits
        '
        Me.permits.AutoSize = True
        Me.permits.BackColor = System.Drawing.SystemColors.Control
        Me.permits.Cursor = System.Windows.Forms.Cursors.Default
        Me.permits.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.permits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.permits.Location = New System.Drawing.Point(5, 46)
        Me.permits.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.permits.Name = "permits"
        Me.permits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.permits.Size = New System.Drawing.Size(97, 15)
        Me.permits.TabIndex = 5
        Me.permits.Text = "尚可使用次數"
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me._opswitch_4)
        Me.Frame8.Controls.Add(Me._opswitch_0)
        Me.Frame8.Controls.Add(Me.SearchKeyword)
        Me.Frame8.Controls.Add(Me.FindThis)
        Me.Frame8.Controls.Add(Me._opswitch_1)
        Me.Frame8.Controls.Add(Me._opswitch_2)
        Me.Frame8.Controls.Add(Me._opswitch_3)
        Me.Frame8.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(702, 7)
        Me.Frame8.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(197, 183)
        Me.Frame8.TabIndex = 16
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "資料查詢"
        '
        '_opswitch_4
        '
        Me._opswitch_4.AutoSize = True
        Me._opswitch_4.BackColor = System.Drawing.SystemColors.Control
        Me._opswitch_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._opswitch_4.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me._opswitch_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opswitch_4.Location = New System.Drawing.Point(13, 104)
        Me._opswitch_4.Margin = New System.Windows.Forms.Padding(2)
        Me._opswitch_4.Name = "_opswitch_4"
        Me._opswitch_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opswitch_4.Size = New System.Drawing.Size(145, 19)
        Me._opswitch_4.TabIndex = 69
        Me._opswitch_4.TabStop = True
        Me._opswitch_4.Tag = "4"
        Me._opswitch_4.Text = "所有可用次數不足"
        Me._opswitch_4.UseVisualStyleBackColor = False
        '
        '_opswitch_0
        '
        Me._opswitch_0.AutoSize = True
        Me._opswitch_0.BackColor = System.Drawing.SystemColors.Control
        Me._opswitch_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._opswitch_0.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me._opswitch_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opswitch_0.Location = New System.Drawing.Point(13, 79)
        Me._opswitch_0.Margin = New System.Windows.Forms.Padding(2)
        Me._opswitch_0.Name = "_opswitch_0"
        Me._opswitch_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opswitch_0.Size = New System.Drawing.Size(85, 19)
        Me._opswitch_0.TabIndex = 68
        Me._opswitch_0.TabStop = True
        Me._opswitch_0.Tag = "0"
        Me._opswitch_0.Text = "所有教師"
        Me._opswitch_0.UseVisualStyleBackColor = False
        '
        'SearchKeyword
        '
        Me.SearchKeyword.AcceptsReturn = True
        Me.SearchKeyword.BackColor = System.Drawing.SystemColors.Window
        Me.SearchKeyword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SearchKeyword.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.SearchKeyword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SearchKeyword.Location = New System.Drawing.Point(13, 23)
        Me.SearchKeyword.Margin = New System.Windows.Forms.Padding(2)
        Me.SearchKeyword.MaxLength = 20
        Me.SearchKeyword.Name = "SearchKeyword"
        Me.SearchKeyword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SearchKeyword.Size = New System.Drawing.Size(154, 25)
        Me.SearchKeyword.TabIndex = 21
        Me.SearchKeyword.Text = "請輸入查詢資料"
        '
        'FindThis
        '
        Me.FindThis.BackColor = System.Drawing.SystemColors.Control
        Me.FindThis.Cursor = System.Windows.Forms.Cursors.Default
        Me.FindThis.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FindThis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FindThis.Location = New System.Drawing.Point(38, 134)
        Me.FindThis.Margin = New System.Windows.Forms.Padding(2)
        Me.FindThis.Name = "FindThis"
        Me.FindThis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FindThis.Size = New System.Drawing.Size(145, 31)
        Me.FindThis.TabIndex = 20
        Me.FindThis.Text = "查詢"
        Me.FindThis.UseVisualStyleBackColor = False
        '
        '_opswitch_1
        '
        Me._opswitch_1.AutoSize = True
        Me._opswitch_1.BackColor = System.Drawing.SystemColors.Control
        Me._opswitch_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._opswitch_1.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me._opswitch_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opswitch_1.Location = New System.Drawing.Point(127, 54)
        Me._opswitch_1.Margin = New System.Windows.Forms.Padding(2)
        Me._opswitch_1.Name = "_opswitch_1"
        Me._opswitch_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opswitch_1.Size = New System.Drawing.Size(55, 19)
        Me._opswitch_1.TabIndex = 19
        Me._opswitch_1.TabStop = True
        Me._opswitch_1.Tag = "1"
        Me._opswitch_1.Text = "帳號"
        Me._opswitch_1.UseVisualStyleBackColor = False
        '
        '_opswitch_2
        '
        Me._opswitch_2.AutoSize = True
        Me._opswitch_2.BackColor = System.Drawing.SystemColors.Control
        Me._opswitch_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._opswitch_2.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me._opswitch_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opswitch_2.Location = New System.Drawing.Point(70, 54)
        Me._opswitch_2.Margin = New System.Windows.Forms.Padding(2)
        Me._opswitch_2.Name = "_opswitch_2"
        Me._opswitch_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opswitch_2.Size = New System.Drawing.Size(55, 19)
        Me._opswitch_2.TabIndex = 18
        Me._opswitch_2.TabStop = True
        Me._opswitch_2.Tag = "2"
        Me._opswitch_2.Text = "姓名"
        Me._opswitch_2.UseVisualStyleBackColor = False
        '
        '_opswitch_3
        '
        Me._opswitch_3.AutoSize = True
        Me._opswitch_3.BackColor = System.Drawing.SystemColors.Control
        Me._opswitch_3.Checked = True
        Me._opswitch_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._opswitch_3.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me._opswitch_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opswitch_3.Location = New System.Drawing.Point(13, 54)
        Me._opswitch_3.Margin = New System.Windows.Forms.Padding(2)
        Me._opswitch_3.Name = "_opswitch_3"
        Me._opswitch_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opswitch_3.Size = New System.Drawing.Size(55, 19)
        Me._opswitch_3.TabIndex = 17
        Me._opswitch_3.TabStop = True
        Me._opswitch_3.Tag = "3"
        Me._opswitch_3.Text = "學號"
        Me._opswitch_3.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.Command16)
        Me.Frame5.Controls.Add(Me.Label22)
        Me.Frame5.Controls.Add(Me.Label18)
        Me.Frame5.Controls.Add(Me.Label17)
        Me.Frame5.Controls.Add(Me.Label16)
        Me.Frame5.Controls.Add(Me.Label14)
        Me.Frame5.Controls.Add(Me.Label13)
        Me.Frame5.Controls.Add(Me.Label12)
        Me.Frame5.Controls.Add(Me.Label6)
        Me.Frame5.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(7, 7)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(434, 312)
        Me.Frame5.TabIndex = 45
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "使用者資料"
        '
        'Command16
        '
        Me.Command16.BackColor = System.Drawing.SystemColors.Control
        Me.Command16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command16.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command16.Location = New System.Drawing.Point(10, 272)
        Me.Command16.Margin = New System.Windows.Forms.Padding(2)
        Me.Command16.Name = "Command16"
        Me.Command16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command16.Size = New System.Drawing.Size(156, 27)
        Me.Command16.TabIndex = 67
        Me.Command16.Text = "變更所屬科別"
        Me.Command16.UseVisualStyleBackColor = False
        Me.Command16.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(14, 246)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(82, 15)
        Me.Label22.TabIndex = 66
        Me.Label22.Text = "所屬科別："
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(14, 182)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(82, 15)
        Me.Label18.TabIndex = 52
        Me.Label18.Text = "使用等級："
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(14, 150)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(82, 15)
        Me.Label17.TabIndex = 51
        Me.Label17.Text = "連絡電話："
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(14, 214)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(82, 15)
        Me.Label16.TabIndex = 50
        Me.Label16.Text = "申請時間："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(14, 118)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(82, 15)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "電子郵件："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(38, 86)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(52, 15)
        Me.Label13.TabIndex = 48
        Me.Label13.Text = "姓名："
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(38, 54)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(52, 15)
        Me.Label12.TabIndex = 47
        Me.Label12.Text = "學號："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(38, 22)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(52, 15)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "帳號："
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.Command12)
        Me.Frame9.Controls.Add(Me.Command10)
        Me.Frame9.Controls.Add(Me.Command13)
        Me.Frame9.Controls.Add(Me.Command7)
        Me.Frame9.Controls.Add(Me.Command11)
        Me.Frame9.Enabled = False
        Me.Frame9.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(702, 250)
        Me.Frame9.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(197, 214)
        Me.Frame9.TabIndex = 53
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "操作功能"
        '
        'Command12
        '
        Me.Command12.BackColor = System.Drawing.SystemColors.Control
        Me.Command12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command12.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command12.Location = New System.Drawing.Point(26, 131)
        Me.Command12.Margin = New System.Windows.Forms.Padding(2)
        Me.Command12.Name = "Command12"
        Me.Command12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command12.Size = New System.Drawing.Size(157, 30)
        Me.Command12.TabIndex = 58
        Me.Command12.Text = "修改姓名"
        Me.Command12.UseVisualStyleBackColor = False
        '
        'Command10
        '
        Me.Command10.BackColor = System.Drawing.SystemColors.Control
        Me.Command10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command10.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command10.Location = New System.Drawing.Point(26, 94)
        Me.Command10.Margin = New System.Windows.Forms.Padding(2)
        Me.Command10.Name = "Command10"
        Me.Command10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command10.Size = New System.Drawing.Size(157, 30)
        Me.Command10.TabIndex = 57
        Me.Command10.Text = "修改學號"
        Me.Command10.UseVisualStyleBackColor = False
        '
        'Command13
        '
        Me.Command13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command13.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command13.Location = New System.Drawing.Point(26, 22)
        Me.Command13.Margin = New System.Windows.Forms.Padding(2)
        Me.Command13.Name = "Command13"
        Me.Command13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command13.Size = New System.Drawing.Size(157, 30)
        Me.Command13.TabIndex = 56
        Me.Command13.Text = "補充可用次數"
        Me.Command13.UseVisualStyleBackColor = False
        '
        'Command7
        '
        Me.Command7.BackColor = System.Drawing.SystemColors.Control
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command7.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command7.Location = New System.Drawing.Point(26, 58)
        Me.Command7.Margin = New System.Windows.Forms.Padding(2)
        Me.Command7.Name = "Command7"
        Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command7.Size = New System.Drawing.Size(157, 30)
        Me.Command7.TabIndex = 55
        Me.Command7.Text = "變更使用者密碼"
        Me.Command7.UseVisualStyleBackColor = False
        '
        'Command11
        '
        Me.Command11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command11.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command11.Location = New System.Drawing.Point(26, 166)
        Me.Command11.Margin = New System.Windows.Forms.Padding(2)
        Me.Command11.Name = "Command11"
        Me.Command11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command11.Size = New System.Drawing.Size(157, 30)
        Me.Command11.TabIndex = 54
        Me.Command11.Text = "刪除使用者帳號"
        Me.Command11.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.List1)
        Me.Frame1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(445, 7)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(240, 457)
        Me.Frame1.TabIndex = 64
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "查詢結果瀏覽"
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.ItemHeight = 15
        Me.List1.Location = New System.Drawing.Point(6, 22)
        Me.List1.Margin = New System.Windows.Forms.Padding(2)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(224, 409)
        Me.List1.TabIndex = 65
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me.Command9)
        Me._SSTab1_TabPage2.Controls.Add(Me.Frame6)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 26)
        Me._SSTab1_TabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(929, 472)
        Me._SSTab1_TabPage2.TabIndex = 2
        Me._SSTab1_TabPage2.Text = "查詢使用記錄"
        '
        'Command9
        '
        Me.Command9.BackColor = System.Drawing.SystemColors.Control
        Me.Command9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command9.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command9.Location = New System.Drawing.Point(272, 340)
        Me.Command9.Margin = New System.Windows.Forms.Padding(2)
        Me.Command9.Name = "Command9"
        Me.Command9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command9.Size = New System.Drawing.Size(225, 33)
        Me.Command9.TabIndex = 44
        Me.Command9.Text = "查看最後30次使用記錄"
        Me.Command9.UseVisualStyleBackColor = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Text1)
        Me.Frame6.Controls.Add(Me.Combo3)
        Me.Frame6.Controls.Add(Me.Command8)
        Me.Frame6.Controls.Add(Me.Combo4)
        Me.Frame6.Controls.Add(Me.Check1)
        Me.Frame6.Controls.Add(Me.Command14)
        Me.Frame6.Controls.Add(Me.Command15)
        Me.Frame6.Controls.Add(Me.Label23)
        Me.Frame6.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(2, 14)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(913, 306)
        Me.Frame6.TabIndex = 8
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "個人使用量統計"
        '
        'Combo3
        '
        Me.Combo3.BackColor = System.Drawing.SystemColors.Window
        Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo3.DisplayMember = "text"
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo3.Location = New System.Drawing.Point(6, 71)
        Me.Combo3.Margin = New System.Windows.Forms.Padding(2)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo3.Size = New System.Drawing.Size(241, 23)
        Me.Combo3.TabIndex = 14
        '
        'Command8
        '
        Me.Command8.BackColor = System.Drawing.SystemColors.Control
        Me.Command8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command8.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command8.Location = New System.Drawing.Point(6, 228)
        Me.Command8.Margin = New System.Windows.Forms.Padding(2)
        Me.Command8.Name = "Command8"
        Me.Command8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command8.Size = New System.Drawing.Size(196, 34)
        Me.Command8.TabIndex = 13
        Me.Command8.Text = "查詢線上系統使用量統計"
        Me.Command8.UseVisualStyleBackColor = False
        '
        'Combo4
        '
        Me.Combo4.BackColor = System.Drawing.SystemColors.Window
        Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Combo4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo4.Location = New System.Drawing.Point(6, 102)
        Me.Combo4.Margin = New System.Windows.Forms.Padding(2)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo4.Size = New System.Drawing.Size(402, 23)
        Me.Combo4.TabIndex = 12
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(6, 266)
        Me.Check1.Margin = New System.Windows.Forms.Padding(2)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(176, 19)
        Me.Check1.TabIndex = 11
        Me.Check1.Text = "包含電子試卷測驗記錄"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Command14
        '
        Me.Command14.BackColor = System.Drawing.SystemColors.Control
        Me.Command14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command14.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command14.Location = New System.Drawing.Point(705, 257)
        Me.Command14.Margin = New System.Windows.Forms.Padding(2)
        Me.Command14.Name = "Command14"
        Me.Command14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command14.Size = New System.Drawing.Size(139, 34)
        Me.Command14.TabIndex = 10
        Me.Command14.Text = "模擬考使用量統計"
        Me.Command14.UseVisualStyleBackColor = False
        Me.Command14.Visible = False
        '
        'Command15
        '
        Me.Command15.BackColor = System.Drawing.SystemColors.Control
        Me.Command15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command15.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command15.Location = New System.Drawing.Point(206, 228)
        Me.Command15.Margin = New System.Windows.Forms.Padding(2)
        Me.Command15.Name = "Command15"
        Me.Command15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command15.Size = New System.Drawing.Size(138, 34)
        Me.Command15.TabIndex = 9
        Me.Command15.Text = "查詢個人使用記錄"
        Me.Command15.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label23.Location = New System.Drawing.Point(251, 25)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(402, 15)
        Me.Label23.TabIndex = 70
        Me.Label23.Text = "(如輸入95115可以統計所有學號以95115開頭的學生使用情況)"
        '
        'StatusBar1
        '
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 546)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Padding = New System.Windows.Forms.Padding(1, 0, 11, 0)
        Me.StatusBar1.Size = New System.Drawing.Size(952, 22)
        Me.StatusBar1.TabIndex = 1
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(131, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command3.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(862, 512)
        Me.Command3.Margin = New System.Windows.Forms.Padding(2)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(81, 32)
        Me.Command3.TabIndex = 0
        Me.Command3.Text = "離開"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Underline)
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(2, 529)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(101, 12)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "按此開啟說明文件"
        Me.Label15.UseMnemonic = False
        '
        'useradm
        '
        Me.AcceptButton = Me.FindThis
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command3
        Me.ClientSize = New System.Drawing.Size(952, 568)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Label15)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(172, 125)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "useradm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "使用者管理"
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
