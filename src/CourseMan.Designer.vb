<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CourseMan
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
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Check3 As System.Windows.Forms.CheckBox
    Public WithEvents Check4 As System.Windows.Forms.CheckBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'List1
        '
        Me.List1.DisplayMember = "text"
        Me.List1.FormattingEnabled = True
        Me.List1.ItemHeight = 15
        Me.List1.Location = New System.Drawing.Point(12, 30)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(300, 214)
        Me.List1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "課程與教學助理："
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(326, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "課程名稱："
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(420, 30)
        Me.Text1.MaxLength = 100
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(190, 25)
        Me.Text1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(326, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 18)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "助理帳號："
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(420, 63)
        Me.Text2.MaxLength = 20
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(190, 25)
        Me.Text2.TabIndex = 5
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(12, 24)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(250, 22)
        Me.Check1.TabIndex = 0
        Me.Check1.Tag = "create"
        Me.Check1.Text = "新增試卷"
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(12, 52)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(250, 22)
        Me.Check2.TabIndex = 1
        Me.Check2.Tag = "query"
        Me.Check2.Text = "試卷管理"
        '
        'Check3
        '
        Me.Check3.Location = New System.Drawing.Point(12, 80)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(250, 22)
        Me.Check3.TabIndex = 2
        Me.Check3.Tag = "ManStu"
        Me.Check3.Text = "學生名單管理"
        '
        'Check4
        '
        Me.Check4.Location = New System.Drawing.Point(12, 108)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(250, 22)
        Me.Check4.TabIndex = 3
        Me.Check4.Tag = "upload"
        Me.Check4.Text = "新增題目"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.Controls.Add(Me.Check2)
        Me.Frame1.Controls.Add(Me.Check3)
        Me.Frame1.Controls.Add(Me.Check4)
        Me.Frame1.Location = New System.Drawing.Point(326, 96)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(284, 142)
        Me.Frame1.TabIndex = 6
        Me.Frame1.Text = "助理可使用的功能"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(12, 256)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(90, 33)
        Me.Command1.TabIndex = 7
        Me.Command1.Text = "新增"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(108, 256)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(90, 33)
        Me.Command2.TabIndex = 8
        Me.Command2.Text = "修改"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(204, 256)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(90, 33)
        Me.Command3.TabIndex = 9
        Me.Command3.Text = "刪除"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(520, 256)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(90, 33)
        Me.Command4.TabIndex = 10
        Me.Command4.Text = "離開"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'CourseMan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command4
        Me.ClientSize = New System.Drawing.Size(624, 301)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command4)
        Me.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "CourseMan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "課程與助理管理"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
