<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class main_Renamed
    Inherits System.Windows.Forms.Form
#Region "Windows 窗体设计器生成的代码 "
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
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Mlogin As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mlogout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MS1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Mregister As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MS8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Mexit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Msys As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents op1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mop As System.Windows.Forms.ToolStripMenuItem

#End Region 

    Friend WithEvents StatusBar1 As System.Windows.Forms.ToolStripStatusLabel
    Private nRet As Integer
    Private nMainhWnd As Integer
End Class
