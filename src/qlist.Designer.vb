<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class qlist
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
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.List1 = New System.Windows.Forms.ListBox
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.List1.Location = New System.Drawing.Point(12, 12)
		Me.List1.Name = "List1"
		Me.List1.Size = New System.Drawing.Size(560, 124)
		Me.List1.TabIndex = 0
		Me.List1.DisplayMember = "text"
		Me.List1.ItemHeight = 15
		Me.Text1.Location = New System.Drawing.Point(12, 144)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(560, 220)
		Me.Text1.TabIndex = 1
		Me.Text1.Multiline = True
		Me.Text1.ReadOnly = True
		Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.Command1.Location = New System.Drawing.Point(475, 374)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(97, 30)
		Me.Command1.TabIndex = 2
		Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command1.Text = "關閉"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(584, 416)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Command1)
		Me.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.CancelButton = Me.Command1
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "qlist"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "題目詳細資料"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
