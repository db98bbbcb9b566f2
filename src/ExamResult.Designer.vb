Partial Class ExamResult
	Inherits System.Windows.Forms.Form

#Region "Windows Form 設計工具產生的程式碼 "
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then components.Dispose()
		MyBase.Dispose(Disposing)
	End Sub
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
		Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend
		Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
		Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
		Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend
		Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExamResult))
		Me.Command10 = New System.Windows.Forms.Button
		Me.Command9 = New System.Windows.Forms.Button
		Me.Command6 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.Check7 = New System.Windows.Forms.CheckBox
		Me.Command13 = New System.Windows.Forms.Button
		Me.Command12 = New System.Windows.Forms.Button
		Me.Check6 = New System.Windows.Forms.CheckBox
		Me.Check5 = New System.Windows.Forms.CheckBox
		Me.Command4 = New System.Windows.Forms.Button
		Me.Command5 = New System.Windows.Forms.Button
		Me.Command8 = New System.Windows.Forms.Button
		Me.Command7 = New System.Windows.Forms.Button
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Check4 = New System.Windows.Forms.CheckBox
		Me.Check3 = New System.Windows.Forms.CheckBox
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.Label8 = New System.Windows.Forms.Label
		Me._Option1_2 = New System.Windows.Forms.RadioButton
		Me._Option1_1 = New System.Windows.Forms.RadioButton
		Me._Option1_0 = New System.Windows.Forms.RadioButton
		Me.Command11 = New System.Windows.Forms.Button
		Me.Label9 = New System.Windows.Forms.Label
		Me.Check2 = New System.Windows.Forms.CheckBox
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Command3 = New System.Windows.Forms.Button
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.Command1 = New System.Windows.Forms.Button
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.TabStrip1 = New System.Windows.Forms.TabControl
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.MSChart1 = New System.Windows.Forms.DataVisualization.Charting.Chart
		Me.TabPage2 = New System.Windows.Forms.TabPage
		Me.scoreChart = New System.Windows.Forms.DataVisualization.Charting.Chart
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.rbWord = New System.Windows.Forms.RadioButton
		Me.rbHtml = New System.Windows.Forms.RadioButton
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.rbWord2 = New System.Windows.Forms.RadioButton
		Me.rbHTML2 = New System.Windows.Forms.RadioButton
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.TabStrip1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPage2.SuspendLayout()
		CType(Me.scoreChart, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.SuspendLayout()
		'
		'Command10
		'
		Me.Command10.BackColor = System.Drawing.SystemColors.Control
		Me.Command10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command10.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command10.Location = New System.Drawing.Point(709, 269)
		Me.Command10.Margin = New System.Windows.Forms.Padding(2)
		Me.Command10.Name = "Command10"
		Me.Command10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command10.Size = New System.Drawing.Size(120, 27)
		Me.Command10.TabIndex = 40
		Me.Command10.Text = "重新評分"
		Me.Command10.UseVisualStyleBackColor = False
		'
		'Command9
		'
		Me.Command9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command9.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command9.Location = New System.Drawing.Point(8, 148)
		Me.Command9.Margin = New System.Windows.Forms.Padding(2)
		Me.Command9.Name = "Command9"
		Me.Command9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command9.Size = New System.Drawing.Size(139, 27)
		Me.Command9.TabIndex = 27
		Me.Command9.Text = "刪除學生考卷"
		Me.Command9.UseVisualStyleBackColor = False
		'
		'Command6
		'
		Me.Command6.BackColor = System.Drawing.SystemColors.Control
		Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command6.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command6.Location = New System.Drawing.Point(836, 451)
		Me.Command6.Margin = New System.Windows.Forms.Padding(2)
		Me.Command6.Name = "Command6"
		Me.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command6.Size = New System.Drawing.Size(161, 27)
		Me.Command6.TabIndex = 23
		Me.Command6.Text = "匯出分數到成績冊"
		Me.Command6.UseVisualStyleBackColor = False
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.SystemColors.Control
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(8, 118)
		Me.Command2.Margin = New System.Windows.Forms.Padding(2)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(149, 27)
		Me.Command2.TabIndex = 1
		Me.Command2.Text = "匯出測驗結果分析"
		Me.Command2.UseVisualStyleBackColor = False
		'
		'Check7
		'
		Me.Check7.AutoSize = True
		Me.Check7.BackColor = System.Drawing.SystemColors.Control
		Me.Check7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check7.Font = New System.Drawing.Font("新細明體", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Check7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check7.Location = New System.Drawing.Point(9, 75)
		Me.Check7.Margin = New System.Windows.Forms.Padding(2)
		Me.Check7.Name = "Check7"
		Me.Check7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check7.Size = New System.Drawing.Size(124, 18)
		Me.Check7.TabIndex = 46
		Me.Check7.Text = "計算試題鑑別度"
		Me.Check7.UseVisualStyleBackColor = False
		'
		'Command13
		'
		Me.Command13.BackColor = System.Drawing.SystemColors.Control
		Me.Command13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command13.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command13.Location = New System.Drawing.Point(709, 237)
		Me.Command13.Margin = New System.Windows.Forms.Padding(2)
		Me.Command13.Name = "Command13"
		Me.Command13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command13.Size = New System.Drawing.Size(120, 27)
		Me.Command13.TabIndex = 43
		Me.Command13.Text = "快速查看成績"
		Me.Command13.UseVisualStyleBackColor = False
		'
		'Command12
		'
		Me.Command12.BackColor = System.Drawing.SystemColors.Control
		Me.Command12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command12.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command12.Location = New System.Drawing.Point(709, 206)
		Me.Command12.Margin = New System.Windows.Forms.Padding(2)
		Me.Command12.Name = "Command12"
		Me.Command12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command12.Size = New System.Drawing.Size(120, 27)
		Me.Command12.TabIndex = 42
		Me.Command12.Text = "尚未交卷名單"
		Me.Command12.UseVisualStyleBackColor = False
		'
		'Check6
		'
		Me.Check6.AutoSize = True
		Me.Check6.BackColor = System.Drawing.SystemColors.Control
		Me.Check6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check6.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Check6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check6.Location = New System.Drawing.Point(709, 299)
		Me.Check6.Margin = New System.Windows.Forms.Padding(2)
		Me.Check6.Name = "Check6"
		Me.Check6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check6.Size = New System.Drawing.Size(120, 16)
		Me.Check6.TabIndex = 41
		Me.Check6.Text = "僅試評不更新分數"
		Me.Check6.UseVisualStyleBackColor = False
		'
		'Check5
		'
		Me.Check5.AutoSize = True
		Me.Check5.BackColor = System.Drawing.SystemColors.Control
		Me.Check5.Checked = True
		Me.Check5.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check5.Font = New System.Drawing.Font("新細明體", 9.0!)
		Me.Check5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check5.Location = New System.Drawing.Point(711, 384)
		Me.Check5.Margin = New System.Windows.Forms.Padding(2)
		Me.Check5.Name = "Check5"
		Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check5.Size = New System.Drawing.Size(84, 16)
		Me.Check5.TabIndex = 39
		Me.Check5.Text = "純文字輸出"
		Me.Check5.UseVisualStyleBackColor = False
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.SystemColors.Control
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Location = New System.Drawing.Point(709, 353)
		Me.Command4.Margin = New System.Windows.Forms.Padding(2)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(120, 27)
		Me.Command4.TabIndex = 38
		Me.Command4.Text = "全班分析"
		Me.Command4.UseVisualStyleBackColor = False
		'
		'Command5
		'
		Me.Command5.BackColor = System.Drawing.SystemColors.Control
		Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command5.Enabled = False
		Me.Command5.Font = New System.Drawing.Font("新細明體", 11.0!)
		Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command5.Location = New System.Drawing.Point(711, 404)
		Me.Command5.Margin = New System.Windows.Forms.Padding(2)
		Me.Command5.Name = "Command5"
		Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command5.Size = New System.Drawing.Size(118, 27)
		Me.Command5.TabIndex = 36
		Me.Command5.Text = "單元重新分析"
		Me.Command5.UseVisualStyleBackColor = False
		'
		'Command8
		'
		Me.Command8.BackColor = System.Drawing.SystemColors.Control
		Me.Command8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command8.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command8.Location = New System.Drawing.Point(8, 79)
		Me.Command8.Margin = New System.Windows.Forms.Padding(2)
		Me.Command8.Name = "Command8"
		Me.Command8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command8.Size = New System.Drawing.Size(139, 27)
		Me.Command8.TabIndex = 26
		Me.Command8.Text = "匯出學生考卷"
		Me.Command8.UseVisualStyleBackColor = False
		'
		'Command7
		'
		Me.Command7.BackColor = System.Drawing.SystemColors.Control
		Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command7.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command7.Location = New System.Drawing.Point(8, 110)
		Me.Command7.Margin = New System.Windows.Forms.Padding(2)
		Me.Command7.Name = "Command7"
		Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command7.Size = New System.Drawing.Size(139, 27)
		Me.Command7.TabIndex = 25
		Me.Command7.Text = "查詢學生分數"
		Me.Command7.UseVisualStyleBackColor = False
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.Font = New System.Drawing.Font("新細明體", 11.0!)
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(8, 24)
		Me.Text1.Margin = New System.Windows.Forms.Padding(2)
		Me.Text1.MaxLength = 10
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(139, 25)
		Me.Text1.TabIndex = 24
		Me.Text1.Text = "請輸入學號"
		'
		'Check4
		'
		Me.Check4.AutoSize = True
		Me.Check4.BackColor = System.Drawing.SystemColors.Control
		Me.Check4.Checked = True
		Me.Check4.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check4.Font = New System.Drawing.Font("新細明體", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Check4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.Location = New System.Drawing.Point(9, 39)
		Me.Check4.Margin = New System.Windows.Forms.Padding(2)
		Me.Check4.Name = "Check4"
		Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check4.Size = New System.Drawing.Size(110, 18)
		Me.Check4.TabIndex = 18
		Me.Check4.Text = "匯出成績比序"
		Me.Check4.UseVisualStyleBackColor = False
		'
		'Check3
		'
		Me.Check3.AutoSize = True
		Me.Check3.BackColor = System.Drawing.SystemColors.Control
		Me.Check3.Checked = True
		Me.Check3.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check3.Font = New System.Drawing.Font("新細明體", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check3.Location = New System.Drawing.Point(9, 22)
		Me.Check3.Margin = New System.Windows.Forms.Padding(2)
		Me.Check3.Name = "Check3"
		Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check3.Size = New System.Drawing.Size(152, 18)
		Me.Check3.TabIndex = 17
		Me.Check3.Text = "計算個別試題答對率"
		Me.Check3.UseVisualStyleBackColor = False
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.Label8)
		Me.Frame3.Controls.Add(Me._Option1_2)
		Me.Frame3.Controls.Add(Me._Option1_1)
		Me.Frame3.Controls.Add(Me._Option1_0)
		Me.Frame3.Controls.Add(Me.Command11)
		Me.Frame3.Controls.Add(Me.Label9)
		Me.Frame3.Font = New System.Drawing.Font("新細明體", 11.0!)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(255, 29)
		Me.Frame3.Margin = New System.Windows.Forms.Padding(2)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(439, 78)
		Me.Frame3.TabIndex = 12
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "試卷狀態設定"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("新細明體", 11.0!)
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(55, 53)
		Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(300, 17)
		Me.Label8.TabIndex = 13
		Me.Label8.Text = "可交卷"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label8.UseMnemonic = False
		'
		'_Option1_2
		'
		Me._Option1_2.AutoSize = True
		Me._Option1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Option1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_2.Font = New System.Drawing.Font("新細明體", 11.0!)
		Me._Option1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Option1_2.Location = New System.Drawing.Point(293, 19)
		Me._Option1_2.Margin = New System.Windows.Forms.Padding(2)
		Me._Option1_2.Name = "_Option1_2"
		Me._Option1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_2.Size = New System.Drawing.Size(85, 19)
		Me._Option1_2.TabIndex = 32
		Me._Option1_2.TabStop = True
		Me._Option1_2.Tag = "2"
		Me._Option1_2.Text = "考試結束"
		Me._Option1_2.UseVisualStyleBackColor = False
		'
		'_Option1_1
		'
		Me._Option1_1.AutoSize = True
		Me._Option1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_1.Font = New System.Drawing.Font("新細明體", 11.0!)
		Me._Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Option1_1.Location = New System.Drawing.Point(108, 19)
		Me._Option1_1.Margin = New System.Windows.Forms.Padding(2)
		Me._Option1_1.Name = "_Option1_1"
		Me._Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_1.Size = New System.Drawing.Size(185, 19)
		Me._Option1_1.TabIndex = 31
		Me._Option1_1.TabStop = True
		Me._Option1_1.Tag = "1"
		Me._Option1_1.Text = "開放成績查詢(仍可交卷)"
		Me._Option1_1.UseVisualStyleBackColor = False
		'
		'_Option1_0
		'
		Me._Option1_0.AutoSize = True
		Me._Option1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Option1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_0.Font = New System.Drawing.Font("新細明體", 11.0!)
		Me._Option1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Option1_0.Location = New System.Drawing.Point(8, 19)
		Me._Option1_0.Margin = New System.Windows.Forms.Padding(2)
		Me._Option1_0.Name = "_Option1_0"
		Me._Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_0.Size = New System.Drawing.Size(100, 19)
		Me._Option1_0.TabIndex = 30
		Me._Option1_0.TabStop = True
		Me._Option1_0.Tag = "0"
		Me._Option1_0.Text = "考試進行中"
		Me._Option1_0.UseVisualStyleBackColor = False
		'
		'Command11
		'
		Me.Command11.BackColor = System.Drawing.SystemColors.Control
		Me.Command11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command11.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command11.Location = New System.Drawing.Point(381, 17)
		Me.Command11.Margin = New System.Windows.Forms.Padding(2)
		Me.Command11.Name = "Command11"
		Me.Command11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command11.Size = New System.Drawing.Size(49, 53)
		Me.Command11.TabIndex = 28
		Me.Command11.Text = "設定"
		Me.Command11.UseVisualStyleBackColor = False
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(7, 54)
		Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(52, 15)
		Me.Label9.TabIndex = 33
		Me.Label9.Text = "狀態："
		Me.Label9.UseMnemonic = False
		'
		'Check2
		'
		Me.Check2.AutoSize = True
		Me.Check2.BackColor = System.Drawing.SystemColors.Control
		Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check2.Font = New System.Drawing.Font("新細明體", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.Location = New System.Drawing.Point(9, 56)
		Me.Check2.Margin = New System.Windows.Forms.Padding(2)
		Me.Check2.Name = "Check2"
		Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check2.Size = New System.Drawing.Size(138, 18)
		Me.Check2.TabIndex = 11
		Me.Check2.Text = "匯出上機考試位址"
		Me.Check2.UseVisualStyleBackColor = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Label13)
		Me.Frame2.Controls.Add(Me.Label12)
		Me.Frame2.Controls.Add(Me.Label11)
		Me.Frame2.Controls.Add(Me.Label10)
		Me.Frame2.Controls.Add(Me.Label7)
		Me.Frame2.Controls.Add(Me.Label6)
		Me.Frame2.Controls.Add(Me.Label5)
		Me.Frame2.Controls.Add(Me.Label4)
		Me.Frame2.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(709, 29)
		Me.Frame2.Margin = New System.Windows.Forms.Padding(2)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(120, 173)
		Me.Frame2.TabIndex = 6
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "成績概要"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(4, 114)
		Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(82, 15)
		Me.Label13.TabIndex = 22
		Me.Label13.Text = "倒五名：---"
		Me.Label13.UseMnemonic = False
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(4, 98)
		Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(82, 15)
		Me.Label12.TabIndex = 21
		Me.Label12.Text = "倒十名：---"
		Me.Label12.UseMnemonic = False
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(4, 65)
		Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(82, 15)
		Me.Label11.TabIndex = 20
		Me.Label11.Text = "第五名：---"
		Me.Label11.UseMnemonic = False
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(4, 80)
		Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(82, 15)
		Me.Label10.TabIndex = 19
		Me.Label10.Text = "第十名：---"
		Me.Label10.UseMnemonic = False
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(4, 30)
		Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(52, 15)
		Me.Label7.TabIndex = 10
		Me.Label7.Text = "及格："
		Me.Label7.UseMnemonic = False
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(4, 15)
		Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(52, 15)
		Me.Label6.TabIndex = 9
		Me.Label6.Text = "平均："
		Me.Label6.UseMnemonic = False
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(4, 134)
		Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(67, 15)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "最高分："
		Me.Label5.UseMnemonic = False
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(4, 48)
		Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(67, 15)
		Me.Label4.TabIndex = 7
		Me.Label4.Text = "最高分："
		Me.Label4.UseMnemonic = False
		'
		'Check1
		'
		Me.Check1.AutoSize = True
		Me.Check1.BackColor = System.Drawing.SystemColors.Control
		Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check1.Font = New System.Drawing.Font("新細明體", 10.0!)
		Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.Location = New System.Drawing.Point(848, 9)
		Me.Check1.Margin = New System.Windows.Forms.Padding(2)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(82, 18)
		Me.Check1.TabIndex = 5
		Me.Check1.Text = "自動更新"
		Me.Check1.UseVisualStyleBackColor = False
		'
		'Command3
		'
		Me.Command3.BackColor = System.Drawing.SystemColors.Control
		Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Location = New System.Drawing.Point(848, 31)
		Me.Command3.Margin = New System.Windows.Forms.Padding(2)
		Me.Command3.Name = "Command3"
		Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command3.Size = New System.Drawing.Size(149, 25)
		Me.Command3.TabIndex = 2
		Me.Command3.Text = "重新整理"
		Me.Command3.UseVisualStyleBackColor = False
		'
		'Timer1
		'
		Me.Timer1.Interval = 6000
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command1.Font = New System.Drawing.Font("新細明體", 11.0!)
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(904, 536)
		Me.Command1.Margin = New System.Windows.Forms.Padding(2)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(96, 28)
		Me.Command1.TabIndex = 0
		Me.Command1.Text = "離開"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.Label16)
		Me.Frame4.Controls.Add(Me.Label2)
		Me.Frame4.Controls.Add(Me.Label1)
		Me.Frame4.Font = New System.Drawing.Font("新細明體", 11.0!)
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(4, 29)
		Me.Frame4.Margin = New System.Windows.Forms.Padding(2)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(247, 78)
		Me.Frame4.TabIndex = 14
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "評量資訊"
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(4, 17)
		Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(82, 15)
		Me.Label16.TabIndex = 44
		Me.Label16.Text = "考生名單："
		Me.Label16.UseMnemonic = False
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(4, 55)
		Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(82, 15)
		Me.Label2.TabIndex = 16
		Me.Label2.Text = "交卷人數："
		Me.Label2.UseMnemonic = False
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(4, 36)
		Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(82, 15)
		Me.Label1.TabIndex = 15
		Me.Label1.Text = "考試人數："
		Me.Label1.UseMnemonic = False
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label15.ForeColor = System.Drawing.Color.Blue
		Me.Label15.Location = New System.Drawing.Point(823, 552)
		Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(77, 12)
		Me.Label15.TabIndex = 37
		Me.Label15.Text = "開啟說明文件"
		Me.Label15.UseMnemonic = False
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(4, 5)
		Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(46, 15)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "Label3"
		Me.Label3.UseMnemonic = False
		'
		'TabStrip1
		'
		Me.TabStrip1.Controls.Add(Me.TabPage1)
		Me.TabStrip1.Controls.Add(Me.TabPage2)
		Me.TabStrip1.Font = New System.Drawing.Font("新細明體", 11.0!)
		Me.TabStrip1.Location = New System.Drawing.Point(8, 111)
		Me.TabStrip1.Margin = New System.Windows.Forms.Padding(2)
		Me.TabStrip1.Name = "TabStrip1"
		Me.TabStrip1.SelectedIndex = 0
		Me.TabStrip1.Size = New System.Drawing.Size(686, 453)
		Me.TabStrip1.TabIndex = 47
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.MSChart1)
		Me.TabPage1.Font = New System.Drawing.Font("新細明體", 10.0!)
		Me.TabPage1.Location = New System.Drawing.Point(4, 25)
		Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
		Me.TabPage1.Size = New System.Drawing.Size(678, 424)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "成績級距"
		Me.TabPage1.UseVisualStyleBackColor = True
		'
		'MSChart1
		'
		ChartArea1.Name = "ChartArea1"
		Me.MSChart1.ChartAreas.Add(ChartArea1)
		Legend1.Name = "Legend1"
		Me.MSChart1.Legends.Add(Legend1)
		Me.MSChart1.Location = New System.Drawing.Point(4, 2)
		Me.MSChart1.Margin = New System.Windows.Forms.Padding(2)
		Me.MSChart1.Name = "MSChart1"
		Series1.ChartArea = "ChartArea1"
		Series1.Legend = "Legend1"
		Series1.Name = "Series1"
		Me.MSChart1.Series.Add(Series1)
		Me.MSChart1.Size = New System.Drawing.Size(672, 418)
		Me.MSChart1.TabIndex = 0
		Me.MSChart1.Text = "Chart1"
		'
		'TabPage2
		'
		Me.TabPage2.Controls.Add(Me.scoreChart)
		Me.TabPage2.Font = New System.Drawing.Font("新細明體", 10.0!)
		Me.TabPage2.Location = New System.Drawing.Point(4, 25)
		Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
		Me.TabPage2.Size = New System.Drawing.Size(678, 424)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "單元分析"
		Me.TabPage2.UseVisualStyleBackColor = True
		'
		'scoreChart
		'
		ChartArea2.Name = "ChartArea1"
		Me.scoreChart.ChartAreas.Add(ChartArea2)
		Legend2.Name = "Legend1"
		Me.scoreChart.Legends.Add(Legend2)
		Me.scoreChart.Location = New System.Drawing.Point(4, 2)
		Me.scoreChart.Margin = New System.Windows.Forms.Padding(2)
		Me.scoreChart.Name = "scoreChart"
		Series2.ChartArea = "ChartArea1"
		Series2.Legend = "Legend1"
		Series2.Name = "Series1"
		Me.scoreChart.Series.Add(Series2)
		Me.scoreChart.Size = New System.Drawing.Size(672, 418)
		Me.scoreChart.TabIndex = 0
		Me.scoreChart.Text = "Chart2"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.rbWord)
		Me.GroupBox1.Controls.Add(Me.rbHtml)
		Me.GroupBox1.Controls.Add(Me.Text1)
		Me.GroupBox1.Controls.Add(Me.Command7)
		Me.GroupBox1.Controls.Add(Me.Command8)
		Me.GroupBox1.Controls.Add(Me.Command9)
		Me.GroupBox1.Font = New System.Drawing.Font("新細明體", 10.0!)
		Me.GroupBox1.Location = New System.Drawing.Point(836, 84)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(161, 180)
		Me.GroupBox1.TabIndex = 48
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "學生試卷操作"
		'
		'rbWord
		'
		Me.rbWord.AutoSize = True
		Me.rbWord.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.rbWord.Location = New System.Drawing.Point(83, 58)
		Me.rbWord.Name = "rbWord"
		Me.rbWord.Size = New System.Drawing.Size(53, 17)
		Me.rbWord.TabIndex = 29
		Me.rbWord.Text = "Word"
		Me.rbWord.UseVisualStyleBackColor = True
		'
		'rbHtml
		'
		Me.rbHtml.AutoSize = True
		Me.rbHtml.Checked = True
		Me.rbHtml.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.rbHtml.Location = New System.Drawing.Point(8, 58)
		Me.rbHtml.Name = "rbHtml"
		Me.rbHtml.Size = New System.Drawing.Size(59, 17)
		Me.rbHtml.TabIndex = 28
		Me.rbHtml.TabStop = True
		Me.rbHtml.Text = "HTML"
		Me.rbHtml.UseVisualStyleBackColor = True
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.rbWord2)
		Me.GroupBox2.Controls.Add(Me.rbHTML2)
		Me.GroupBox2.Controls.Add(Me.Check3)
		Me.GroupBox2.Controls.Add(Me.Check2)
		Me.GroupBox2.Controls.Add(Me.Check4)
		Me.GroupBox2.Controls.Add(Me.Check7)
		Me.GroupBox2.Controls.Add(Me.Command2)
		Me.GroupBox2.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.GroupBox2.Location = New System.Drawing.Point(836, 278)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(164, 153)
		Me.GroupBox2.TabIndex = 49
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "匯出試卷結果"
		'
		'rbWord2
		'
		Me.rbWord2.AutoSize = True
		Me.rbWord2.Location = New System.Drawing.Point(78, 97)
		Me.rbWord2.Name = "rbWord2"
		Me.rbWord2.Size = New System.Drawing.Size(53, 17)
		Me.rbWord2.TabIndex = 48
		Me.rbWord2.Text = "Word"
		Me.rbWord2.UseVisualStyleBackColor = True
		'
		'rbHTML2
		'
		Me.rbHTML2.AutoSize = True
		Me.rbHTML2.Checked = True
		Me.rbHTML2.Location = New System.Drawing.Point(9, 97)
		Me.rbHTML2.Name = "rbHTML2"
		Me.rbHTML2.Size = New System.Drawing.Size(59, 17)
		Me.rbHTML2.TabIndex = 47
		Me.rbHTML2.TabStop = True
		Me.rbHTML2.Text = "HTML"
		Me.rbHTML2.UseVisualStyleBackColor = True
		'
		'ExamResult
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.Command1
		Me.ClientSize = New System.Drawing.Size(1008, 575)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.TabStrip1)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Command13)
		Me.Controls.Add(Me.Command12)
		Me.Controls.Add(Me.Check6)
		Me.Controls.Add(Me.Command10)
		Me.Controls.Add(Me.Check5)
		Me.Controls.Add(Me.Command4)
		Me.Controls.Add(Me.Command5)
		Me.Controls.Add(Me.Command6)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label3)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(227, 118)
		Me.Margin = New System.Windows.Forms.Padding(2)
		Me.MaximizeBox = False
		Me.Name = "ExamResult"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "電子試卷評量結果"
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		Me.TabStrip1.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPage2.ResumeLayout(False)
		CType(Me.scoreChart, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
