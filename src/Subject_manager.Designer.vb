<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Subject_manager
#Region "Windows Form Designer generated code "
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
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents _Option1_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_2 As System.Windows.Forms.RadioButton
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command5 As System.Windows.Forms.Button
	Public WithEvents _Option2_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Option2_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Option2_2 As System.Windows.Forms.RadioButton
	Public WithEvents Command6 As System.Windows.Forms.Button
	Public WithEvents Command7 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me._Option1_0 = New System.Windows.Forms.RadioButton
		Me._Option1_1 = New System.Windows.Forms.RadioButton
		Me._Option1_2 = New System.Windows.Forms.RadioButton
		Me.Check2 = New System.Windows.Forms.CheckBox
		Me.Command3 = New System.Windows.Forms.Button
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.List1 = New System.Windows.Forms.ListBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Command4 = New System.Windows.Forms.Button
		Me.Command5 = New System.Windows.Forms.Button
		Me._Option2_0 = New System.Windows.Forms.RadioButton
		Me._Option2_1 = New System.Windows.Forms.RadioButton
		Me._Option2_2 = New System.Windows.Forms.RadioButton
		Me.Command6 = New System.Windows.Forms.Button
		Me.Command7 = New System.Windows.Forms.Button
		Me.Frame1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		Me.Frame1.Controls.Add(Me.Combo1)
		Me.Frame1.Controls.Add(Me.Check1)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Text1)
		Me.Frame1.Controls.Add(Me.Command1)
		Me.Frame1.Controls.Add(Me.Command2)
		Me.Frame1.Controls.Add(Me._Option1_0)
		Me.Frame1.Controls.Add(Me._Option1_1)
		Me.Frame1.Controls.Add(Me._Option1_2)
		Me.Frame1.Controls.Add(Me.Check2)
		Me.Frame1.Controls.Add(Me.Command3)
		Me.Frame1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Frame1.Location = New System.Drawing.Point(8, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(504, 196)
		Me.Frame1.TabIndex = 0
		Me.Frame1.Text = "科目"
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Combo1.Location = New System.Drawing.Point(12, 24)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.Size = New System.Drawing.Size(300, 23)
		Me.Combo1.TabIndex = 0
		Me.Check1.AutoSize = True
		Me.Check1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Check1.Location = New System.Drawing.Point(324, 26)
		Me.Check1.Name = "Check1"
		Me.Check1.Size = New System.Drawing.Size(160, 19)
		Me.Check1.TabIndex = 1
		Me.Check1.Text = "僅列出個人擁有科目"
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label1.Location = New System.Drawing.Point(12, 62)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(67, 15)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "科目名稱"
		Me.Text1.MaxLength = 100
		Me.Text1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Text1.Location = New System.Drawing.Point(84, 58)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(228, 25)
		Me.Text1.TabIndex = 3
		Me.Command1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command1.Location = New System.Drawing.Point(324, 56)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(80, 28)
		Me.Command1.TabIndex = 4
		Me.Command1.Text = "新增科目"
		Me.Command1.UseVisualStyleBackColor = True
		Me.Command2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command2.Location = New System.Drawing.Point(412, 56)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(80, 28)
		Me.Command2.TabIndex = 5
		Me.Command2.Text = "修改名稱"
		Me.Command2.UseVisualStyleBackColor = True
		Me._Option1_0.AutoSize = True
		Me._Option1_0.Tag = "1"
		Me._Option1_0.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._Option1_0.Location = New System.Drawing.Point(12, 100)
		Me._Option1_0.Name = "_Option1_0"
		Me._Option1_0.Size = New System.Drawing.Size(120, 19)
		Me._Option1_0.TabIndex = 6
		Me._Option1_0.Text = "開放學生練習"
		Me._Option1_1.AutoSize = True
		Me._Option1_1.Tag = "0"
		Me._Option1_1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._Option1_1.Location = New System.Drawing.Point(144, 100)
		Me._Option1_1.Name = "_Option1_1"
		Me._Option1_1.Size = New System.Drawing.Size(120, 19)
		Me._Option1_1.TabIndex = 7
		Me._Option1_1.Text = "暫不對學生開放"
		Me._Option1_2.AutoSize = True
		Me._Option1_2.Tag = "2"
		Me._Option1_2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._Option1_2.Location = New System.Drawing.Point(276, 100)
		Me._Option1_2.Name = "_Option1_2"
		Me._Option1_2.Size = New System.Drawing.Size(90, 19)
		Me._Option1_2.TabIndex = 8
		Me._Option1_2.Text = "暫時隱藏"
		Me.Check2.AutoSize = True
		Me.Check2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Check2.Location = New System.Drawing.Point(12, 132)
		Me.Check2.Name = "Check2"
		Me.Check2.Size = New System.Drawing.Size(240, 19)
		Me.Check2.TabIndex = 9
		Me.Check2.Text = "學生練習後可查看正確答案"
		Me.Command3.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command3.Location = New System.Drawing.Point(412, 150)
		Me.Command3.Name = "Command3"
		Me.Command3.Size = New System.Drawing.Size(80, 28)
		Me.Command3.TabIndex = 10
		Me.Command3.Text = "設定權限"
		Me.Command3.UseVisualStyleBackColor = True
		Me.Frame2.Controls.Add(Me.List1)
		Me.Frame2.Controls.Add(Me.Label2)
		Me.Frame2.Controls.Add(Me.Text2)
		Me.Frame2.Controls.Add(Me.Command4)
		Me.Frame2.Controls.Add(Me.Command5)
		Me.Frame2.Controls.Add(Me._Option2_0)
		Me.Frame2.Controls.Add(Me._Option2_1)
		Me.Frame2.Controls.Add(Me._Option2_2)
		Me.Frame2.Controls.Add(Me.Command6)
		Me.Frame2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Frame2.Location = New System.Drawing.Point(8, 212)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(504, 284)
		Me.Frame2.TabIndex = 1
		Me.Frame2.Text = "單元"
		Me.List1.DisplayMember = "Text"
		Me.List1.IntegralHeight = False
		Me.List1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.List1.Location = New System.Drawing.Point(12, 24)
		Me.List1.Name = "List1"
		Me.List1.Size = New System.Drawing.Size(480, 124)
		Me.List1.TabIndex = 0
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label2.Location = New System.Drawing.Point(12, 164)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(67, 15)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "單元名稱"
		Me.Text2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Text2.Location = New System.Drawing.Point(84, 160)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(228, 25)
		Me.Text2.TabIndex = 2
		Me.Command4.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command4.Location = New System.Drawing.Point(324, 158)
		Me.Command4.Name = "Command4"
		Me.Command4.Size = New System.Drawing.Size(80, 28)
		Me.Command4.TabIndex = 3
		Me.Command4.Text = "新增單元"
		Me.Command4.UseVisualStyleBackColor = True
		Me.Command5.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command5.Location = New System.Drawing.Point(412, 158)
		Me.Command5.Name = "Command5"
		Me.Command5.Size = New System.Drawing.Size(80, 28)
		Me.Command5.TabIndex = 4
		Me.Command5.Text = "修改名稱"
		Me.Command5.UseVisualStyleBackColor = True
		Me._Option2_0.AutoSize = True
		Me._Option2_0.Tag = "1"
		Me._Option2_0.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._Option2_0.Location = New System.Drawing.Point(12, 202)
		Me._Option2_0.Name = "_Option2_0"
		Me._Option2_0.Size = New System.Drawing.Size(120, 19)
		Me._Option2_0.TabIndex = 5
		Me._Option2_0.Text = "開放學生練習"
		Me._Option2_1.AutoSize = True
		Me._Option2_1.Tag = "0"
		Me._Option2_1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._Option2_1.Location = New System.Drawing.Point(144, 202)
		Me._Option2_1.Name = "_Option2_1"
		Me._Option2_1.Size = New System.Drawing.Size(120, 19)
		Me._Option2_1.TabIndex = 6
		Me._Option2_1.Text = "暫不對學生開放"
		Me._Option2_2.AutoSize = True
		Me._Option2_2.Tag = "2"
		Me._Option2_2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._Option2_2.Location = New System.Drawing.Point(276, 202)
		Me._Option2_2.Name = "_Option2_2"
		Me._Option2_2.Size = New System.Drawing.Size(90, 19)
		Me._Option2_2.TabIndex = 7
		Me._Option2_2.Text = "暫時隱藏"
		Me.Command6.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command6.Location = New System.Drawing.Point(412, 240)
		Me.Command6.Name = "Command6"
		Me.Command6.Size = New System.Drawing.Size(80, 28)
		Me.Command6.TabIndex = 8
		Me.Command6.Text = "設定權限"
		Me.Command6.UseVisualStyleBackColor = True
		Me.Command7.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command7.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command7.Location = New System.Drawing.Point(432, 504)
		Me.Command7.Name = "Command7"
		Me.Command7.Size = New System.Drawing.Size(80, 28)
		Me.Command7.TabIndex = 2
		Me.Command7.Text = "離開"
		Me.Command7.UseVisualStyleBackColor = True
		Me.CancelButton = Me.Command7
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(520, 540)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Command7)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.Name = "Subject_manager"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "科目單元管理"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
