<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents DTPicker1 As System.Windows.Forms.DateTimePicker
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents DTPicker2 As System.Windows.Forms.DateTimePicker
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Combo2 As System.Windows.Forms.ComboBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents Check4 As System.Windows.Forms.CheckBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.DTPicker1 = New System.Windows.Forms.DateTimePicker
		Me.Label4 = New System.Windows.Forms.Label
		Me.DTPicker2 = New System.Windows.Forms.DateTimePicker
		Me.Label5 = New System.Windows.Forms.Label
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.Combo2 = New System.Windows.Forms.ComboBox
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Check2 = New System.Windows.Forms.CheckBox
		Me.Check3 = New System.Windows.Forms.CheckBox
		Me.Check4 = New System.Windows.Forms.CheckBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.Label1.Location = New System.Drawing.Point(12, 15)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(130, 20)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "試卷名稱："
		Me.Text1.Location = New System.Drawing.Point(148, 12)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(300, 25)
		Me.Text1.TabIndex = 1
		Me.Text1.MaxLength = 255
		Me.Label2.Location = New System.Drawing.Point(12, 47)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(130, 20)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "作答時間(分鐘)："
		Me.Text2.Location = New System.Drawing.Point(148, 44)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(80, 25)
		Me.Text2.TabIndex = 3
		Me.Text2.Text = "50"
		Me.Label3.Location = New System.Drawing.Point(12, 79)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(130, 20)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "開始時間："
		Me.DTPicker1.Location = New System.Drawing.Point(148, 76)
		Me.DTPicker1.Name = "DTPicker1"
		Me.DTPicker1.Size = New System.Drawing.Size(200, 25)
		Me.DTPicker1.TabIndex = 5
		Me.DTPicker1.CustomFormat = "yyyy/MM/dd HH:mm"
		Me.DTPicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.Label4.Location = New System.Drawing.Point(12, 111)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(130, 20)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "結束時間："
		Me.DTPicker2.Location = New System.Drawing.Point(148, 108)
		Me.DTPicker2.Name = "DTPicker2"
		Me.DTPicker2.Size = New System.Drawing.Size(200, 25)
		Me.DTPicker2.TabIndex = 7
		Me.DTPicker2.CustomFormat = "yyyy/MM/dd HH:mm"
		Me.DTPicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.Label5.Location = New System.Drawing.Point(12, 143)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(130, 20)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "受測學生名單："
		Me.Combo1.Location = New System.Drawing.Point(148, 140)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.Size = New System.Drawing.Size(300, 23)
		Me.Combo1.TabIndex = 9
		Me.Combo1.DisplayMember = "text"
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Label6.Location = New System.Drawing.Point(12, 175)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(130, 20)
		Me.Label6.TabIndex = 10
		Me.Label6.Text = "允許IP範圍："
		Me.Combo2.Location = New System.Drawing.Point(148, 172)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.Size = New System.Drawing.Size(300, 23)
		Me.Combo2.TabIndex = 11
		Me.Combo2.DisplayMember = "text"
		Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Check1.Location = New System.Drawing.Point(12, 206)
		Me.Check1.Name = "Check1"
		Me.Check1.Size = New System.Drawing.Size(210, 22)
		Me.Check1.TabIndex = 12
		Me.Check1.Text = "題目順序隨機"
		Me.Check2.Location = New System.Drawing.Point(230, 206)
		Me.Check2.Name = "Check2"
		Me.Check2.Size = New System.Drawing.Size(210, 22)
		Me.Check2.TabIndex = 13
		Me.Check2.Text = "選項順序隨機"
		Me.Check3.Location = New System.Drawing.Point(12, 234)
		Me.Check3.Name = "Check3"
		Me.Check3.Size = New System.Drawing.Size(210, 22)
		Me.Check3.TabIndex = 14
		Me.Check3.Text = "一次顯示全部題目"
		Me.Check4.Location = New System.Drawing.Point(230, 234)
		Me.Check4.Name = "Check4"
		Me.Check4.Size = New System.Drawing.Size(210, 22)
		Me.Check4.TabIndex = 15
		Me.Check4.Text = "作答後無法更改答案"
		Me.Command1.Location = New System.Drawing.Point(248, 268)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(97, 30)
		Me.Command1.TabIndex = 16
		Me.Command1.Text = "確定"
		Me.Command2.Location = New System.Drawing.Point(351, 268)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(97, 30)
		Me.Command2.TabIndex = 17
		Me.Command2.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command2.Text = "取消"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(460, 310)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.DTPicker1)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.DTPicker2)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Combo1)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Combo2)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.Check2)
		Me.Controls.Add(Me.Check3)
		Me.Controls.Add(Me.Check4)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Command2)
		Me.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.CancelButton = Me.Command2
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form2"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "電子試卷設定"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
