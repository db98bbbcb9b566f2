<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class self_statisitc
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
	Public WithEvents ListView1 As System.Windows.Forms.ListView
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Command1 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.ListView1 = New System.Windows.Forms.ListView
		Me.Label1 = New System.Windows.Forms.Label
		Me.Command1 = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.ListView1.Columns.Add("日　期", 175)
		Me.ListView1.Columns.Add("科　目", 145)
		Me.ListView1.Columns.Add("題數", 60)
		Me.ListView1.Columns.Add("得分", 60)
		Me.ListView1.Columns.Add("使用模式", 90)
		Me.ListView1.FullRowSelect = True
		Me.ListView1.Location = New System.Drawing.Point(12, 12)
		Me.ListView1.Name = "ListView1"
		Me.ListView1.Size = New System.Drawing.Size(560, 300)
		Me.ListView1.TabIndex = 0
		Me.ListView1.View = System.Windows.Forms.View.Details
		Me.Label1.Location = New System.Drawing.Point(12, 324)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(440, 20)
		Me.Label1.TabIndex = 1
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Location = New System.Drawing.Point(480, 320)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(92, 28)
		Me.Command1.TabIndex = 2
		Me.Command1.Text = "離　開"
		Me.Command1.UseVisualStyleBackColor = False
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.Command1
		Me.ClientSize = New System.Drawing.Size(584, 360)
		Me.Controls.Add(Me.ListView1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Command1)
		Me.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "self_statisitc"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "查詢自我練習成績"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
