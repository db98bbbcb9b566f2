<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FeedBackAdm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _optbody_5 As System.Windows.Forms.TextBox
    Public WithEvents _optbody_4 As System.Windows.Forms.TextBox
    Public WithEvents _optbody_3 As System.Windows.Forms.TextBox
    Public WithEvents _optbody_2 As System.Windows.Forms.TextBox
    Public WithEvents _optbody_1 As System.Windows.Forms.TextBox
    Public WithEvents Qbody As System.Windows.Forms.TextBox
    Public WithEvents _ansopt_5 As System.Windows.Forms.CheckBox
    Public WithEvents _ansopt_4 As System.Windows.Forms.CheckBox
    Public WithEvents _ansopt_3 As System.Windows.Forms.CheckBox
    Public WithEvents _ansopt_2 As System.Windows.Forms.CheckBox
    Public WithEvents _ansopt_1 As System.Windows.Forms.CheckBox
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents readAll As System.Windows.Forms.CheckBox
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Command7 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents rmfeedback As System.Windows.Forms.Button
    Public WithEvents fastadd As System.Windows.Forms.CheckBox
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents quit_this_form As System.Windows.Forms.Button
    Public WithEvents rmthis As System.Windows.Forms.Button
    Public WithEvents addthis As System.Windows.Forms.Button
    Public WithEvents _permits_2 As System.Windows.Forms.CheckBox
    Public WithEvents _permits_3 As System.Windows.Forms.CheckBox
    Public WithEvents _permits_1 As System.Windows.Forms.CheckBox
    Public WithEvents _permits_0 As System.Windows.Forms.CheckBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Luploadid As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FeedBackAdm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me._optbody_5 = New System.Windows.Forms.TextBox
        Me._optbody_4 = New System.Windows.Forms.TextBox
        Me._optbody_3 = New System.Windows.Forms.TextBox
        Me._optbody_2 = New System.Windows.Forms.TextBox
        Me._optbody_1 = New System.Windows.Forms.TextBox
        Me.Qbody = New System.Windows.Forms.TextBox
        Me._ansopt_5 = New System.Windows.Forms.CheckBox
        Me._ansopt_4 = New System.Windows.Forms.CheckBox
        Me._ansopt_3 = New System.Windows.Forms.CheckBox
        Me._ansopt_2 = New System.Windows.Forms.CheckBox
        Me._ansopt_1 = New System.Windows.Forms.CheckBox
        Me.readAll = New System.Windows.Forms.CheckBox
        Me.Command5 = New System.Windows.Forms.Button
        Me.Command7 = New System.Windows.Forms.Button
        Me.Command4 = New System.Windows.Forms.Button
        Me.rmfeedback = New System.Windows.Forms.Button
        Me.fastadd = New System.Windows.Forms.CheckBox
        Me.Command3 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.quit_this_form = New System.Windows.Forms.Button
        Me.rmthis = New System.Windows.Forms.Button
        Me.addthis = New System.Windows.Forms.Button
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me._permits_2 = New System.Windows.Forms.CheckBox
        Me._permits_3 = New System.Windows.Forms.CheckBox
        Me._permits_1 = New System.Windows.Forms.CheckBox
        Me._permits_0 = New System.Windows.Forms.CheckBox
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Luploadid = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Frame4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.StatusBar1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me._optbody_5)
        Me.Frame4.Controls.Add(Me._optbody_4)
        Me.Frame4.Controls.Add(Me._optbody_3)
        Me.Frame4.Controls.Add(Me._optbody_2)
        Me.Frame4.Controls.Add(Me._optbody_1)
        Me.Frame4.Controls.Add(Me.Qbody)
        Me.Frame4.Controls.Add(Me._ansopt_5)
        Me.Frame4.Controls.Add(Me._ansopt_4)
        Me.Frame4.Controls.Add(Me._ansopt_3)
        Me.Frame4.Controls.Add(Me._ansopt_2)
        Me.Frame4.Controls.Add(Me._ansopt_1)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 120)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(960, 393)
        Me.Frame4.TabIndex = 33
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "相關試題"
        '
        '_optbody_5
        '
        Me._optbody_5.AcceptsReturn = True
        Me._optbody_5.BackColor = System.Drawing.SystemColors.Window
        Me._optbody_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._optbody_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._optbody_5.Location = New System.Drawing.Point(24, 336)
        Me._optbody_5.MaxLength = 0
        Me._optbody_5.Multiline = True
        Me._optbody_5.Name = "_optbody_5"
        Me._optbody_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optbody_5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._optbody_5.Size = New System.Drawing.Size(928, 49)
        Me._optbody_5.TabIndex = 16
        '
        '_optbody_4
        '
        Me._optbody_4.AcceptsReturn = True
        Me._optbody_4.BackColor = System.Drawing.SystemColors.Window
        Me._optbody_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._optbody_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._optbody_4.Location = New System.Drawing.Point(24, 288)
        Me._optbody_4.MaxLength = 0
        Me._optbody_4.Multiline = True
        Me._optbody_4.Name = "_optbody_4"
        Me._optbody_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optbody_4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._optbody_4.Size = New System.Drawing.Size(928, 49)
        Me._optbody_4.TabIndex = 15
        '
        '_optbody_3
        '
        Me._optbody_3.AcceptsReturn = True
        Me._optbody_3.BackColor = System.Drawing.SystemColors.Window
        Me._optbody_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._optbody_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._optbody_3.Location = New System.Drawing.Point(24, 240)
        Me._optbody_3.MaxLength = 0
        Me._optbody_3.Multiline = True
        Me._optbody_3.Name = "_optbody_3"
        Me._optbody_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optbody_3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._optbody_3.Size = New System.Drawing.Size(928, 49)
        Me._optbody_3.TabIndex = 14
        '
        '_optbody_2
        '
        Me._optbody_2.AcceptsReturn = True
        Me._optbody_2.BackColor = System.Drawing.SystemColors.Window
        Me._optbody_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._optbody_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._optbody_2.Location = New System.Drawing.Point(24, 192)
        Me._optbody_2.MaxLength = 0
        Me._optbody_2.Multiline = True
        Me._optbody_2.Name = "_optbody_2"
        Me._optbody_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optbody_2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._optbody_2.Size = New System.Drawing.Size(928, 49)
        Me._optbody_2.TabIndex = 13
        '
        '_optbody_1
        '
        Me._optbody_1.AcceptsReturn = True
        Me._optbody_1.BackColor = System.Drawing.SystemColors.Window
        Me._optbody_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._optbody_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._optbody_1.Location = New System.Drawing.Point(24, 144)
        Me._optbody_1.MaxLength = 0
        Me._optbody_1.Multiline = True
        Me._optbody_1.Name = "_optbody_1"
        Me._optbody_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optbody_1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._optbody_1.Size = New System.Drawing.Size(928, 49)
        Me._optbody_1.TabIndex = 12
        '
        'Qbody
        '
        Me.Qbody.AcceptsReturn = True
        Me.Qbody.BackColor = System.Drawing.SystemColors.Window
        Me.Qbody.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Qbody.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Qbody.Location = New System.Drawing.Point(8, 24)
        Me.Qbody.MaxLength = 0
        Me.Qbody.Multiline = True
        Me.Qbody.Name = "Qbody"
        Me.Qbody.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Qbody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Qbody.Size = New System.Drawing.Size(944, 113)
        Me.Qbody.TabIndex = 10
        '
        '_ansopt_5
        '
        Me._ansopt_5.BackColor = System.Drawing.SystemColors.Control
        Me._ansopt_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ansopt_5.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._ansopt_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ansopt_5.Location = New System.Drawing.Point(8, 336)
        Me._ansopt_5.Name = "_ansopt_5"
        Me._ansopt_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ansopt_5.Size = New System.Drawing.Size(17, 41)
        Me._ansopt_5.TabIndex = 38
        Me._ansopt_5.UseVisualStyleBackColor = False
        '
        '_ansopt_4
        '
        Me._ansopt_4.BackColor = System.Drawing.SystemColors.Control
        Me._ansopt_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ansopt_4.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._ansopt_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ansopt_4.Location = New System.Drawing.Point(8, 288)
        Me._ansopt_4.Name = "_ansopt_4"
        Me._ansopt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ansopt_4.Size = New System.Drawing.Size(17, 41)
        Me._ansopt_4.TabIndex = 37
        Me._ansopt_4.UseVisualStyleBackColor = False
        '
        '_ansopt_3
        '
        Me._ansopt_3.BackColor = System.Drawing.SystemColors.Control
        Me._ansopt_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ansopt_3.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._ansopt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ansopt_3.Location = New System.Drawing.Point(8, 240)
        Me._ansopt_3.Name = "_ansopt_3"
        Me._ansopt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ansopt_3.Size = New System.Drawing.Size(17, 41)
        Me._ansopt_3.TabIndex = 36
        Me._ansopt_3.UseVisualStyleBackColor = False
        '
        '_ansopt_2
        '
        Me._ansopt_2.BackColor = System.Drawing.SystemColors.Control
        Me._ansopt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ansopt_2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._ansopt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ansopt_2.Location = New System.Drawing.Point(8, 192)
        Me._ansopt_2.Name = "_ansopt_2"
        Me._ansopt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ansopt_2.Size = New System.Drawing.Size(17, 41)
        Me._ansopt_2.TabIndex = 35
        Me._ansopt_2.UseVisualStyleBackColor = False
        '
        '_ansopt_1
        '
        Me._ansopt_1.BackColor = System.Drawing.SystemColors.Control
        Me._ansopt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ansopt_1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._ansopt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ansopt_1.Location = New System.Drawing.Point(8, 144)
        Me._ansopt_1.Name = "_ansopt_1"
        Me._ansopt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ansopt_1.Size = New System.Drawing.Size(17, 41)
        Me._ansopt_1.TabIndex = 34
        Me._ansopt_1.UseVisualStyleBackColor = False
        '
        'readAll
        '
        Me.readAll.AutoSize = True
        Me.readAll.BackColor = System.Drawing.SystemColors.Control
        Me.readAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.readAll.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.readAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.readAll.Location = New System.Drawing.Point(974, 16)
        Me.readAll.Name = "readAll"
        Me.readAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.readAll.Size = New System.Drawing.Size(96, 16)
        Me.readAll.TabIndex = 32
        Me.readAll.Text = "查看所有問題"
        Me.readAll.UseVisualStyleBackColor = False
        '
        'Command5
        '
        Me.Command5.BackColor = System.Drawing.SystemColors.Control
        Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command5.Location = New System.Drawing.Point(974, 40)
        Me.Command5.Name = "Command5"
        Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command5.Size = New System.Drawing.Size(113, 30)
        Me.Command5.TabIndex = 30
        Me.Command5.Text = "解說與回覆"
        Me.Command5.UseVisualStyleBackColor = False
        '
        'Command7
        '
        Me.Command7.BackColor = System.Drawing.SystemColors.Control
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command7.Location = New System.Drawing.Point(974, 256)
        Me.Command7.Name = "Command7"
        Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command7.Size = New System.Drawing.Size(113, 27)
        Me.Command7.TabIndex = 28
        Me.Command7.Text = "更換/新增附檔"
        Me.Command7.UseVisualStyleBackColor = False
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(974, 224)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(113, 27)
        Me.Command4.TabIndex = 27
        Me.Command4.Text = "刪除附檔"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'rmfeedback
        '
        Me.rmfeedback.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rmfeedback.Cursor = System.Windows.Forms.Cursors.Default
        Me.rmfeedback.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rmfeedback.Location = New System.Drawing.Point(974, 384)
        Me.rmfeedback.Name = "rmfeedback"
        Me.rmfeedback.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rmfeedback.Size = New System.Drawing.Size(113, 30)
        Me.rmfeedback.TabIndex = 26
        Me.rmfeedback.Text = "刪除本反應"
        Me.rmfeedback.UseVisualStyleBackColor = False
        '
        'fastadd
        '
        Me.fastadd.AutoSize = True
        Me.fastadd.BackColor = System.Drawing.SystemColors.Control
        Me.fastadd.Cursor = System.Windows.Forms.Cursors.Default
        Me.fastadd.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.fastadd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fastadd.Location = New System.Drawing.Point(974, 112)
        Me.fastadd.Name = "fastadd"
        Me.fastadd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fastadd.Size = New System.Drawing.Size(96, 16)
        Me.fastadd.TabIndex = 23
        Me.fastadd.Text = "修正時不警告"
        Me.fastadd.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Enabled = False
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(974, 192)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(113, 27)
        Me.Command3.TabIndex = 20
        Me.Command3.Text = "查看附檔..."
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(974, 336)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(113, 27)
        Me.Command2.TabIndex = 7
        Me.Command2.Text = "下一道反應"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(974, 304)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(113, 27)
        Me.Command1.TabIndex = 6
        Me.Command1.Text = "上一道反應"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'quit_this_form
        '
        Me.quit_this_form.BackColor = System.Drawing.SystemColors.Control
        Me.quit_this_form.Cursor = System.Windows.Forms.Cursors.Default
        Me.quit_this_form.ForeColor = System.Drawing.SystemColors.ControlText
        Me.quit_this_form.Location = New System.Drawing.Point(974, 528)
        Me.quit_this_form.Name = "quit_this_form"
        Me.quit_this_form.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.quit_this_form.Size = New System.Drawing.Size(113, 41)
        Me.quit_this_form.TabIndex = 5
        Me.quit_this_form.Text = "離開"
        Me.quit_this_form.UseVisualStyleBackColor = False
        '
        'rmthis
        '
        Me.rmthis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rmthis.Cursor = System.Windows.Forms.Cursors.Default
        Me.rmthis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rmthis.Location = New System.Drawing.Point(974, 424)
        Me.rmthis.Name = "rmthis"
        Me.rmthis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rmthis.Size = New System.Drawing.Size(113, 30)
        Me.rmthis.TabIndex = 4
        Me.rmthis.Text = "刪除本考題"
        Me.rmthis.UseVisualStyleBackColor = False
        '
        'addthis
        '
        Me.addthis.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.addthis.Cursor = System.Windows.Forms.Cursors.Default
        Me.addthis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.addthis.Location = New System.Drawing.Point(974, 136)
        Me.addthis.Name = "addthis"
        Me.addthis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.addthis.Size = New System.Drawing.Size(113, 30)
        Me.addthis.TabIndex = 3
        Me.addthis.Text = "修正題庫"
        Me.addthis.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._permits_2)
        Me.Frame2.Controls.Add(Me._permits_3)
        Me.Frame2.Controls.Add(Me._permits_1)
        Me.Frame2.Controls.Add(Me._permits_0)
        Me.Frame2.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 520)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(487, 81)
        Me.Frame2.TabIndex = 2
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "題目屬性設定"
        '
        '_permits_2
        '
        Me._permits_2.AutoSize = True
        Me._permits_2.BackColor = System.Drawing.SystemColors.Control
        Me._permits_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._permits_2.Enabled = False
        Me._permits_2.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._permits_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._permits_2.Location = New System.Drawing.Point(248, 48)
        Me._permits_2.Name = "_permits_2"
        Me._permits_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._permits_2.Size = New System.Drawing.Size(168, 16)
        Me._permits_2.TabIndex = 19
        Me._permits_2.Text = "其他老師可修改本題目資料"
        Me._permits_2.UseVisualStyleBackColor = False
        '
        '_permits_3
        '
        Me._permits_3.AutoSize = True
        Me._permits_3.BackColor = System.Drawing.SystemColors.Control
        Me._permits_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._permits_3.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._permits_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._permits_3.Location = New System.Drawing.Point(248, 24)
        Me._permits_3.Name = "_permits_3"
        Me._permits_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._permits_3.Size = New System.Drawing.Size(180, 16)
        Me._permits_3.TabIndex = 18
        Me._permits_3.Text = "採用複選題方式呈現答案選項"
        Me._permits_3.UseVisualStyleBackColor = False
        '
        '_permits_1
        '
        Me._permits_1.AutoSize = True
        Me._permits_1.BackColor = System.Drawing.SystemColors.Control
        Me._permits_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._permits_1.Enabled = False
        Me._permits_1.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._permits_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._permits_1.Location = New System.Drawing.Point(16, 48)
        Me._permits_1.Name = "_permits_1"
        Me._permits_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._permits_1.Size = New System.Drawing.Size(180, 16)
        Me._permits_1.TabIndex = 17
        Me._permits_1.Text = "三十天內暫不讓其他老師使用"
        Me._permits_1.UseVisualStyleBackColor = False
        '
        '_permits_0
        '
        Me._permits_0.AutoSize = True
        Me._permits_0.BackColor = System.Drawing.SystemColors.Control
        Me._permits_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._permits_0.Enabled = False
        Me._permits_0.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me._permits_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._permits_0.Location = New System.Drawing.Point(16, 24)
        Me._permits_0.Name = "_permits_0"
        Me._permits_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._permits_0.Size = New System.Drawing.Size(144, 16)
        Me._permits_0.TabIndex = 11
        Me._permits_0.Text = "可讓學生自由練習使用"
        Me._permits_0.UseVisualStyleBackColor = False
        '
        'StatusBar1
        '
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 607)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(1094, 22)
        Me.StatusBar1.TabIndex = 1
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Luploadid)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(468, 105)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "提問資料"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(82, 15)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "反應時間："
        '
        'Luploadid
        '
        Me.Luploadid.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Luploadid.Cursor = System.Windows.Forms.Cursors.Default
        Me.Luploadid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Luploadid.Location = New System.Drawing.Point(80, 24)
        Me.Luploadid.Name = "Luploadid"
        Me.Luploadid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Luploadid.Size = New System.Drawing.Size(380, 20)
        Me.Luploadid.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(52, 15)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "提問者"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(37, 15)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "科目"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(80, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(380, 20)
        Me.Label3.TabIndex = 8
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(482, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(486, 105)
        Me.Frame3.TabIndex = 24
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "問題描述"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(470, 77)
        Me.Label1.TabIndex = 25
        Me.Label1.UseMnemonic = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(960, 585)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(101, 12)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "按此開啟說明文件"
        Me.Label15.UseMnemonic = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("標楷體", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(501, 532)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(459, 68)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "非本題目擁有者僅可查看"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FeedBackAdm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1094, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.readAll)
        Me.Controls.Add(Me.Command5)
        Me.Controls.Add(Me.Command7)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.rmfeedback)
        Me.Controls.Add(Me.fastadd)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.quit_this_form)
        Me.Controls.Add(Me.rmthis)
        Me.Controls.Add(Me.addthis)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(90, 116)
        Me.MaximizeBox = False
        Me.Name = "FeedBackAdm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "問題與討論管理"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
#End Region
End Class
