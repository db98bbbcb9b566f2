<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command5 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label
		Me.List1 = New System.Windows.Forms.ListBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.Command3 = New System.Windows.Forms.Button
		Me.Command4 = New System.Windows.Forms.Button
		Me.Command5 = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.Label1.Location = New System.Drawing.Point(12, 9)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(420, 20)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "試卷列表(日期 / 試卷名稱)："
		Me.List1.Location = New System.Drawing.Point(12, 32)
		Me.List1.Name = "List1"
		Me.List1.Size = New System.Drawing.Size(560, 264)
		Me.List1.TabIndex = 1
		Me.List1.DisplayMember = "text"
		Me.List1.ItemHeight = 15
		Me.Command1.Location = New System.Drawing.Point(12, 306)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(104, 30)
		Me.Command1.TabIndex = 2
		Me.Command1.Text = "考試結果"
		Me.Command2.Location = New System.Drawing.Point(122, 306)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(104, 30)
		Me.Command2.TabIndex = 3
		Me.Command2.Text = "編輯試卷"
		Me.Command3.Location = New System.Drawing.Point(232, 306)
		Me.Command3.Name = "Command3"
		Me.Command3.Size = New System.Drawing.Size(104, 30)
		Me.Command3.TabIndex = 4
		Me.Command3.Text = "刪除試卷"
		Me.Command4.Location = New System.Drawing.Point(342, 306)
		Me.Command4.Name = "Command4"
		Me.Command4.Size = New System.Drawing.Size(120, 30)
		Me.Command4.TabIndex = 5
		Me.Command4.Text = "作為新試卷範本"
		Me.Command5.Location = New System.Drawing.Point(468, 306)
		Me.Command5.Name = "Command5"
		Me.Command5.Size = New System.Drawing.Size(104, 30)
		Me.Command5.TabIndex = 6
		Me.Command5.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command5.Text = "離開"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(584, 348)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Command4)
		Me.Controls.Add(Me.Command5)
		Me.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.CancelButton = Me.Command5
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form1"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "試卷資料管理"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
