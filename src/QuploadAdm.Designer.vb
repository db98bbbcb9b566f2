<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuploadAdm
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
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Combo2 As System.Windows.Forms.ComboBox
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Qbody As System.Windows.Forms.TextBox
	Public WithEvents _ansopt_1 As System.Windows.Forms.CheckBox
	Public WithEvents _optbody_1 As System.Windows.Forms.TextBox
	Public WithEvents _ansopt_2 As System.Windows.Forms.CheckBox
	Public WithEvents _optbody_2 As System.Windows.Forms.TextBox
	Public WithEvents _ansopt_3 As System.Windows.Forms.CheckBox
	Public WithEvents _optbody_3 As System.Windows.Forms.TextBox
	Public WithEvents _ansopt_4 As System.Windows.Forms.CheckBox
	Public WithEvents _optbody_4 As System.Windows.Forms.TextBox
	Public WithEvents _ansopt_5 As System.Windows.Forms.CheckBox
	Public WithEvents _optbody_5 As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _permits_0 As System.Windows.Forms.CheckBox
	Public WithEvents _permits_3 As System.Windows.Forms.CheckBox
	Public WithEvents Command7 As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents addthis As System.Windows.Forms.Button
	Public WithEvents quit_this_form As System.Windows.Forms.Button
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Combo2 = New System.Windows.Forms.ComboBox
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me.Qbody = New System.Windows.Forms.TextBox
		Me._ansopt_1 = New System.Windows.Forms.CheckBox
		Me._optbody_1 = New System.Windows.Forms.TextBox
		Me._ansopt_2 = New System.Windows.Forms.CheckBox
		Me._optbody_2 = New System.Windows.Forms.TextBox
		Me._ansopt_3 = New System.Windows.Forms.CheckBox
		Me._optbody_3 = New System.Windows.Forms.TextBox
		Me._ansopt_4 = New System.Windows.Forms.CheckBox
		Me._optbody_4 = New System.Windows.Forms.TextBox
		Me._ansopt_5 = New System.Windows.Forms.CheckBox
		Me._optbody_5 = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me._permits_0 = New System.Windows.Forms.CheckBox
		Me._permits_3 = New System.Windows.Forms.CheckBox
		Me.Command7 = New System.Windows.Forms.Button
		Me.Label3 = New System.Windows.Forms.Label
		Me.addthis = New System.Windows.Forms.Button
		Me.quit_this_form = New System.Windows.Forms.Button
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.Frame1.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Combo1)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Combo2)
		Me.Frame1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Frame1.Location = New System.Drawing.Point(8, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(704, 60)
		Me.Frame1.TabIndex = 0
		Me.Frame1.Text = "題目所屬科目及單元"
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label1.Location = New System.Drawing.Point(12, 28)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(37, 15)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "科目"
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Combo1.Location = New System.Drawing.Point(56, 24)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.Size = New System.Drawing.Size(300, 23)
		Me.Combo1.TabIndex = 1
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label2.Location = New System.Drawing.Point(372, 28)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(37, 15)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "單元"
		Me.Combo2.DisplayMember = "Text"
		Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Combo2.Location = New System.Drawing.Point(416, 24)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.Size = New System.Drawing.Size(276, 23)
		Me.Combo2.TabIndex = 3
		Me.Frame4.Controls.Add(Me.Qbody)
		Me.Frame4.Controls.Add(Me._ansopt_1)
		Me.Frame4.Controls.Add(Me._optbody_1)
		Me.Frame4.Controls.Add(Me._ansopt_2)
		Me.Frame4.Controls.Add(Me._optbody_2)
		Me.Frame4.Controls.Add(Me._ansopt_3)
		Me.Frame4.Controls.Add(Me._optbody_3)
		Me.Frame4.Controls.Add(Me._ansopt_4)
		Me.Frame4.Controls.Add(Me._optbody_4)
		Me.Frame4.Controls.Add(Me._ansopt_5)
		Me.Frame4.Controls.Add(Me._optbody_5)
		Me.Frame4.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Frame4.Location = New System.Drawing.Point(8, 76)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Size = New System.Drawing.Size(704, 372)
		Me.Frame4.TabIndex = 1
		Me.Frame4.Text = "題目及答案選項 (勾選正確答案)"
		Me.Qbody.MaxLength = 255
		Me.Qbody.Multiline = True
		Me.Qbody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.Qbody.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Qbody.Location = New System.Drawing.Point(8, 24)
		Me.Qbody.Name = "Qbody"
		Me.Qbody.Size = New System.Drawing.Size(688, 80)
		Me.Qbody.TabIndex = 0
		Me._ansopt_1.AutoSize = False
		Me._ansopt_1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._ansopt_1.Location = New System.Drawing.Point(8, 112)
		Me._ansopt_1.Name = "_ansopt_1"
		Me._ansopt_1.Size = New System.Drawing.Size(17, 41)
		Me._ansopt_1.TabIndex = 1
		Me._optbody_1.MaxLength = 255
		Me._optbody_1.Multiline = True
		Me._optbody_1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me._optbody_1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._optbody_1.Location = New System.Drawing.Point(28, 112)
		Me._optbody_1.Name = "_optbody_1"
		Me._optbody_1.Size = New System.Drawing.Size(668, 46)
		Me._optbody_1.TabIndex = 2
		Me._ansopt_2.AutoSize = False
		Me._ansopt_2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._ansopt_2.Location = New System.Drawing.Point(8, 164)
		Me._ansopt_2.Name = "_ansopt_2"
		Me._ansopt_2.Size = New System.Drawing.Size(17, 41)
		Me._ansopt_2.TabIndex = 3
		Me._optbody_2.MaxLength = 255
		Me._optbody_2.Multiline = True
		Me._optbody_2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me._optbody_2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._optbody_2.Location = New System.Drawing.Point(28, 164)
		Me._optbody_2.Name = "_optbody_2"
		Me._optbody_2.Size = New System.Drawing.Size(668, 46)
		Me._optbody_2.TabIndex = 4
		Me._ansopt_3.AutoSize = False
		Me._ansopt_3.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._ansopt_3.Location = New System.Drawing.Point(8, 216)
		Me._ansopt_3.Name = "_ansopt_3"
		Me._ansopt_3.Size = New System.Drawing.Size(17, 41)
		Me._ansopt_3.TabIndex = 5
		Me._optbody_3.MaxLength = 255
		Me._optbody_3.Multiline = True
		Me._optbody_3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me._optbody_3.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._optbody_3.Location = New System.Drawing.Point(28, 216)
		Me._optbody_3.Name = "_optbody_3"
		Me._optbody_3.Size = New System.Drawing.Size(668, 46)
		Me._optbody_3.TabIndex = 6
		Me._ansopt_4.AutoSize = False
		Me._ansopt_4.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._ansopt_4.Location = New System.Drawing.Point(8, 268)
		Me._ansopt_4.Name = "_ansopt_4"
		Me._ansopt_4.Size = New System.Drawing.Size(17, 41)
		Me._ansopt_4.TabIndex = 7
		Me._optbody_4.MaxLength = 255
		Me._optbody_4.Multiline = True
		Me._optbody_4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me._optbody_4.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._optbody_4.Location = New System.Drawing.Point(28, 268)
		Me._optbody_4.Name = "_optbody_4"
		Me._optbody_4.Size = New System.Drawing.Size(668, 46)
		Me._optbody_4.TabIndex = 8
		Me._ansopt_5.AutoSize = False
		Me._ansopt_5.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._ansopt_5.Location = New System.Drawing.Point(8, 320)
		Me._ansopt_5.Name = "_ansopt_5"
		Me._ansopt_5.Size = New System.Drawing.Size(17, 41)
		Me._ansopt_5.TabIndex = 9
		Me._optbody_5.MaxLength = 255
		Me._optbody_5.Multiline = True
		Me._optbody_5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me._optbody_5.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._optbody_5.Location = New System.Drawing.Point(28, 320)
		Me._optbody_5.Name = "_optbody_5"
		Me._optbody_5.Size = New System.Drawing.Size(668, 46)
		Me._optbody_5.TabIndex = 10
		Me.Label4.AutoSize = True
		Me.Label4.ForeColor = System.Drawing.Color.Blue
		Me.Label4.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label4.Location = New System.Drawing.Point(8, 454)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(704, 15)
		Me.Label4.TabIndex = 2
		Me.Label4.Text = "單選題勾選一個答案, 複選題勾選多個答案; 填充題只填選項一並勾選, 其他選項留白."
		Me.Frame2.Controls.Add(Me._permits_0)
		Me.Frame2.Controls.Add(Me._permits_3)
		Me.Frame2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Frame2.Location = New System.Drawing.Point(8, 476)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(420, 84)
		Me.Frame2.TabIndex = 3
		Me.Frame2.Text = "題目屬性設定"
		Me._permits_0.AutoSize = True
		Me._permits_0.CheckState = System.Windows.Forms.CheckState.Checked
		Me._permits_0.Checked = True
		Me._permits_0.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._permits_0.Location = New System.Drawing.Point(12, 24)
		Me._permits_0.Name = "_permits_0"
		Me._permits_0.Size = New System.Drawing.Size(200, 19)
		Me._permits_0.TabIndex = 0
		Me._permits_0.Text = "可讓學生自由練習使用"
		Me._permits_3.AutoSize = True
		Me._permits_3.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._permits_3.Location = New System.Drawing.Point(12, 52)
		Me._permits_3.Name = "_permits_3"
		Me._permits_3.Size = New System.Drawing.Size(220, 19)
		Me._permits_3.TabIndex = 1
		Me._permits_3.Text = "採用複選題方式呈現答案選項"
		Me.Command7.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command7.Location = New System.Drawing.Point(440, 484)
		Me.Command7.Name = "Command7"
		Me.Command7.Size = New System.Drawing.Size(112, 28)
		Me.Command7.TabIndex = 4
		Me.Command7.Text = "新增附檔..."
		Me.Command7.UseVisualStyleBackColor = True
		Me.Label3.AutoSize = True
		Me.Label3.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label3.Location = New System.Drawing.Point(560, 490)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(152, 15)
		Me.Label3.TabIndex = 5
		Me.Label3.Text = ""
		Me.addthis.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.addthis.Location = New System.Drawing.Point(440, 528)
		Me.addthis.Name = "addthis"
		Me.addthis.Size = New System.Drawing.Size(112, 32)
		Me.addthis.TabIndex = 6
		Me.addthis.Text = "新增題目"
		Me.addthis.UseVisualStyleBackColor = True
		Me.quit_this_form.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.quit_this_form.Location = New System.Drawing.Point(600, 528)
		Me.quit_this_form.Name = "quit_this_form"
		Me.quit_this_form.Size = New System.Drawing.Size(112, 32)
		Me.quit_this_form.TabIndex = 7
		Me.quit_this_form.Text = "離開"
		Me.quit_this_form.UseVisualStyleBackColor = True
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(720, 568)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Command7)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.addthis)
		Me.Controls.Add(Me.quit_this_form)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.Name = "QuploadAdm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "新增題目"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
