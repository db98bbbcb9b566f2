<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
	Public WithEvents chkRndOpt As System.Windows.Forms.CheckBox
	Public WithEvents chkAutoSync As System.Windows.Forms.CheckBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.chkRndOpt = New System.Windows.Forms.CheckBox
		Me.chkAutoSync = New System.Windows.Forms.CheckBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.chkRndOpt.AutoSize = True
		Me.chkRndOpt.BackColor = System.Drawing.SystemColors.Control
		Me.chkRndOpt.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkRndOpt.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.chkRndOpt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRndOpt.Location = New System.Drawing.Point(20, 16)
		Me.chkRndOpt.Name = "chkRndOpt"
		Me.chkRndOpt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkRndOpt.Size = New System.Drawing.Size(176, 19)
		Me.chkRndOpt.TabIndex = 0
		Me.chkRndOpt.Text = "答案選項順序隨機排列"
		Me.chkRndOpt.UseVisualStyleBackColor = False
		Me.chkAutoSync.AutoSize = True
		Me.chkAutoSync.BackColor = System.Drawing.SystemColors.Control
		Me.chkAutoSync.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAutoSync.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.chkAutoSync.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAutoSync.Location = New System.Drawing.Point(20, 44)
		Me.chkAutoSync.Name = "chkAutoSync"
		Me.chkAutoSync.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAutoSync.Size = New System.Drawing.Size(191, 19)
		Me.chkAutoSync.TabIndex = 1
		Me.chkAutoSync.Text = "登入時自動同步練習記錄"
		Me.chkAutoSync.UseVisualStyleBackColor = False
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(80, 80)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(76, 26)
		Me.cmdOK.TabIndex = 2
		Me.cmdOK.Text = "確定"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(160, 80)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(76, 26)
		Me.cmdCancel.TabIndex = 3
		Me.cmdCancel.Text = "取消"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(256, 118)
		Me.Controls.Add(Me.chkRndOpt)
		Me.Controls.Add(Me.chkAutoSync)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmOptions"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "偏好設定"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
