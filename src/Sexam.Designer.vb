<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sexam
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
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents Check4 As System.Windows.Forms.CheckBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Friend WithEvents scoreChart As System.Windows.Forms.DataVisualization.Charting.Chart
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label
		Me.List1 = New System.Windows.Forms.ListBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Check2 = New System.Windows.Forms.CheckBox
		Me.Check3 = New System.Windows.Forms.CheckBox
		Me.Check4 = New System.Windows.Forms.CheckBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.scoreChart = New System.Windows.Forms.DataVisualization.Charting.Chart
		Me.Frame1.SuspendLayout()
		CType(Me.scoreChart, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.Label1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(440, 18)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "線上考試成績："
		Me.List1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.List1.ItemHeight = 15
		Me.List1.Location = New System.Drawing.Point(8, 30)
		Me.List1.Name = "List1"
		Me.List1.Size = New System.Drawing.Size(440, 154)
		Me.List1.TabIndex = 0
		Me.Frame1.Controls.Add(Me.Check1)
		Me.Frame1.Controls.Add(Me.Check2)
		Me.Frame1.Controls.Add(Me.Check3)
		Me.Frame1.Controls.Add(Me.Check4)
		Me.Frame1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Frame1.Location = New System.Drawing.Point(456, 24)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(192, 118)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "匯出選項"
		Me.Check1.Checked = True
		Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check1.Location = New System.Drawing.Point(8, 20)
		Me.Check1.Name = "Check1"
		Me.Check1.Size = New System.Drawing.Size(176, 22)
		Me.Check1.TabIndex = 0
		Me.Check1.Text = "全班成績概要"
		Me.Check2.Checked = True
		Me.Check2.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check2.Location = New System.Drawing.Point(8, 42)
		Me.Check2.Name = "Check2"
		Me.Check2.Size = New System.Drawing.Size(176, 22)
		Me.Check2.TabIndex = 1
		Me.Check2.Text = "作答記錄"
		Me.Check3.Enabled = False
		Me.Check3.Location = New System.Drawing.Point(8, 64)
		Me.Check3.Name = "Check3"
		Me.Check3.Size = New System.Drawing.Size(176, 22)
		Me.Check3.TabIndex = 2
		Me.Check3.Text = "參考解答"
		Me.Check4.Location = New System.Drawing.Point(8, 86)
		Me.Check4.Name = "Check4"
		Me.Check4.Size = New System.Drawing.Size(176, 22)
		Me.Check4.TabIndex = 3
		Me.Check4.Text = "標示在題目中"
		Me.Command1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command1.Location = New System.Drawing.Point(456, 150)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(92, 30)
		Me.Command1.TabIndex = 2
		Me.Command1.Text = "匯出試卷"
		Me.Command1.UseVisualStyleBackColor = True
		Me.Command2.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Command2.Location = New System.Drawing.Point(556, 150)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(92, 30)
		Me.Command2.TabIndex = 3
		Me.Command2.Text = "離開"
		Me.Command2.UseVisualStyleBackColor = True
		Me.scoreChart.Location = New System.Drawing.Point(8, 192)
		Me.scoreChart.Name = "scoreChart"
		Me.scoreChart.Size = New System.Drawing.Size(640, 240)
		Me.scoreChart.TabIndex = 4
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.Command2
		Me.ClientSize = New System.Drawing.Size(656, 440)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.scoreChart)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Sexam"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "線上考試成績"
		Me.Frame1.ResumeLayout(False)
		CType(Me.scoreChart, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
