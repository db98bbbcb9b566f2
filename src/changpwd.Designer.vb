<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class changpwd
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
	Public WithEvents newpwd2 As System.Windows.Forms.TextBox
	Public WithEvents oldpwd As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents newpwd As System.Windows.Forms.TextBox
	Public WithEvents _lblLabels_2 As System.Windows.Forms.Label
	Public WithEvents _lblLabels_0 As System.Windows.Forms.Label
	Public WithEvents _lblLabels_1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(changpwd))
		Me.newpwd2 = New System.Windows.Forms.TextBox
		Me.oldpwd = New System.Windows.Forms.TextBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.newpwd = New System.Windows.Forms.TextBox
		Me._lblLabels_2 = New System.Windows.Forms.Label
		Me._lblLabels_0 = New System.Windows.Forms.Label
		Me._lblLabels_1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.newpwd2.AcceptsReturn = True
		Me.newpwd2.BackColor = System.Drawing.SystemColors.Window
		Me.newpwd2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.newpwd2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.newpwd2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.newpwd2.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.newpwd2.Location = New System.Drawing.Point(102, 64)
		Me.newpwd2.MaxLength = 20
		Me.newpwd2.Name = "newpwd2"
		Me.newpwd2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.newpwd2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.newpwd2.Size = New System.Drawing.Size(147, 25)
		Me.newpwd2.TabIndex = 2
		Me.oldpwd.AcceptsReturn = True
		Me.oldpwd.BackColor = System.Drawing.SystemColors.Window
		Me.oldpwd.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.oldpwd.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.oldpwd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.oldpwd.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.oldpwd.Location = New System.Drawing.Point(102, 8)
		Me.oldpwd.MaxLength = 20
		Me.oldpwd.Name = "oldpwd"
		Me.oldpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.oldpwd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.oldpwd.Size = New System.Drawing.Size(147, 25)
		Me.oldpwd.TabIndex = 0
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(96, 96)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(76, 26)
		Me.cmdOK.TabIndex = 3
		Me.cmdOK.Text = "確定"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(176, 96)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(76, 26)
		Me.cmdCancel.TabIndex = 4
		Me.cmdCancel.Text = "取消"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.newpwd.AcceptsReturn = True
		Me.newpwd.BackColor = System.Drawing.SystemColors.Window
		Me.newpwd.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.newpwd.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.newpwd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.newpwd.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.newpwd.Location = New System.Drawing.Point(102, 37)
		Me.newpwd.MaxLength = 20
		Me.newpwd.Name = "newpwd"
		Me.newpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.newpwd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.newpwd.Size = New System.Drawing.Size(147, 25)
		Me.newpwd.TabIndex = 1
		Me._lblLabels_2.AutoSize = True
		Me._lblLabels_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabels_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabels_2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._lblLabels_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabels_2.Location = New System.Drawing.Point(7, 68)
		Me._lblLabels_2.Name = "_lblLabels_2"
		Me._lblLabels_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabels_2.Size = New System.Drawing.Size(96, 15)
		Me._lblLabels_2.TabIndex = 7
		Me._lblLabels_2.Text = "新密碼(確認):"
		Me._lblLabels_0.AutoSize = True
		Me._lblLabels_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabels_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabels_0.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._lblLabels_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabels_0.Location = New System.Drawing.Point(32, 12)
		Me._lblLabels_0.Name = "_lblLabels_0"
		Me._lblLabels_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabels_0.Size = New System.Drawing.Size(71, 15)
		Me._lblLabels_0.TabIndex = 5
		Me._lblLabels_0.Text = "原始密碼:"
		Me._lblLabels_1.AutoSize = True
		Me._lblLabels_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabels_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabels_1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me._lblLabels_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabels_1.Location = New System.Drawing.Point(47, 41)
		Me._lblLabels_1.Name = "_lblLabels_1"
		Me._lblLabels_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabels_1.Size = New System.Drawing.Size(56, 15)
		Me._lblLabels_1.TabIndex = 6
		Me._lblLabels_1.Text = "新密碼:"
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(256, 126)
		Me.Controls.Add(Me.newpwd2)
		Me.Controls.Add(Me.oldpwd)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.newpwd)
		Me.Controls.Add(Me._lblLabels_2)
		Me.Controls.Add(Me._lblLabels_0)
		Me.Controls.Add(Me._lblLabels_1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(367, 165)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "changpwd"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "變更密碼"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
