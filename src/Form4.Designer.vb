<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents _Check1_1 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_2 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_3 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_4 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_5 As System.Windows.Forms.CheckBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Picture1 = New System.Windows.Forms.PictureBox
		Me._Check1_1 = New System.Windows.Forms.CheckBox
		Me._Check1_2 = New System.Windows.Forms.CheckBox
		Me._Check1_3 = New System.Windows.Forms.CheckBox
		Me._Check1_4 = New System.Windows.Forms.CheckBox
		Me._Check1_5 = New System.Windows.Forms.CheckBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Command4 = New System.Windows.Forms.Button
		Me.Command1 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.Command3 = New System.Windows.Forms.Button
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.Timer1.Interval = 1000
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(12, 12)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(520, 22)
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label3.Location = New System.Drawing.Point(560, 12)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(188, 22)
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.Font = New System.Drawing.Font("新細明體", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Text1.Multiline = True
		Me.Text1.ReadOnly = True
		Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.Text1.Location = New System.Drawing.Point(12, 40)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(736, 96)
		Me.Text1.TabStop = False
		Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.Picture1.TabStop = False
		Me.Picture1.Location = New System.Drawing.Point(12, 144)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(300, 220)
		Me._Check1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Check1_1.Tag = "1"
		Me._Check1_1.Location = New System.Drawing.Point(324, 144)
		Me._Check1_1.Name = "_Check1_1"
		Me._Check1_1.Size = New System.Drawing.Size(424, 40)
		Me._Check1_1.TabIndex = 1
		Me._Check1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Check1_2.Tag = "2"
		Me._Check1_2.Location = New System.Drawing.Point(324, 188)
		Me._Check1_2.Name = "_Check1_2"
		Me._Check1_2.Size = New System.Drawing.Size(424, 40)
		Me._Check1_2.TabIndex = 2
		Me._Check1_3.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Check1_3.Tag = "3"
		Me._Check1_3.Location = New System.Drawing.Point(324, 232)
		Me._Check1_3.Name = "_Check1_3"
		Me._Check1_3.Size = New System.Drawing.Size(424, 40)
		Me._Check1_3.TabIndex = 3
		Me._Check1_4.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Check1_4.Tag = "4"
		Me._Check1_4.Location = New System.Drawing.Point(324, 276)
		Me._Check1_4.Name = "_Check1_4"
		Me._Check1_4.Size = New System.Drawing.Size(424, 40)
		Me._Check1_4.TabIndex = 4
		Me._Check1_5.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Check1_5.Tag = "5"
		Me._Check1_5.Location = New System.Drawing.Point(324, 320)
		Me._Check1_5.Name = "_Check1_5"
		Me._Check1_5.Size = New System.Drawing.Size(424, 40)
		Me._Check1_5.TabIndex = 5
		Me.Text2.BackColor = System.Drawing.SystemColors.Window
		Me.Text2.MaxLength = 250
		Me.Text2.Visible = False
		Me.Text2.Location = New System.Drawing.Point(324, 144)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(424, 25)
		Me.Text2.TabIndex = 6
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.ForeColor = System.Drawing.Color.Red
		Me.Label4.Visible = False
		Me.Label4.Location = New System.Drawing.Point(12, 404)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(736, 44)
		Me.Command4.BackColor = System.Drawing.SystemColors.Control
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Text = "播放聲音檔"
		Me.Command4.UseVisualStyleBackColor = False
		Me.Command4.Visible = False
		Me.Command4.Location = New System.Drawing.Point(12, 370)
		Me.Command4.Name = "Command4"
		Me.Command4.Size = New System.Drawing.Size(100, 28)
		Me.Command4.TabIndex = 7
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Text = "上一題"
		Me.Command1.UseVisualStyleBackColor = False
		Me.Command1.Location = New System.Drawing.Point(12, 460)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(100, 32)
		Me.Command1.TabIndex = 8
		Me.Command2.BackColor = System.Drawing.SystemColors.Control
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Text = "下一題"
		Me.Command2.UseVisualStyleBackColor = False
		Me.Command2.Location = New System.Drawing.Point(120, 460)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(100, 32)
		Me.Command2.TabIndex = 9
		Me.Command3.BackColor = System.Drawing.SystemColors.Control
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Text = "交卷"
		Me.Command3.UseVisualStyleBackColor = False
		Me.Command3.Location = New System.Drawing.Point(648, 460)
		Me.Command3.Name = "Command3"
		Me.Command3.Size = New System.Drawing.Size(100, 32)
		Me.Command3.TabIndex = 10
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(760, 520)
		Me.ControlBox = False
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me._Check1_5)
		Me.Controls.Add(Me._Check1_4)
		Me.Controls.Add(Me._Check1_3)
		Me.Controls.Add(Me._Check1_2)
		Me.Controls.Add(Me._Check1_1)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Command4)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Font = New System.Drawing.Font("新細明體", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form4"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "線上測驗"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
