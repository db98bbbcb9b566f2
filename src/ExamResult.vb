Imports System.Data.Odbc
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataVisualization.Charting

Partial Friend Class ExamResult
    Inherits System.Windows.Forms.Form

    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents MSChart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents scoreChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Private WithEvents TabStrip1 As System.Windows.Forms.TabControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbWord As System.Windows.Forms.RadioButton
    Friend WithEvents rbHtml As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbWord2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbHTML2 As System.Windows.Forms.RadioButton
    Public WithEvents Command10 As System.Windows.Forms.Button
    Public WithEvents Command9 As System.Windows.Forms.Button
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Check7 As System.Windows.Forms.CheckBox
    Public WithEvents Command13 As System.Windows.Forms.Button
    Public WithEvents Check5 As System.Windows.Forms.CheckBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Command8 As System.Windows.Forms.Button
    Public WithEvents Command7 As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Check4 As System.Windows.Forms.CheckBox
    Public WithEvents Check3 As System.Windows.Forms.CheckBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents _Option1_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Option1_0 As System.Windows.Forms.RadioButton
    Public WithEvents Command11 As System.Windows.Forms.Button
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Keeps the timer and the manual command button mutually exclusive: automatic refreshing on
    ''' means the button is disabled, and off means the button is enabled.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckStateChanged
        ' A check change made before the checkbox's handle exists is ignored, so it neither starts
        ' the timer nor disables the button.
        If Check1.IsHandleCreated = True Then
            If Check1.Checked = True Then
                Timer1.Enabled = True
                Command3.Enabled = False
            Else
                ' Both branches must stay mirror images.
                Timer1.Enabled = False
                Command3.Enabled = True
            End If
        End If
    End Sub

    ' Filled by the issue that names it in GAPS.md.
    Private Sub chTestState(ByVal field As String, ByVal value As String, ByVal eid As String)
    End Sub
    ' Filled by the issue that names it in GAPS.md.
    Private Sub chDisplayState(ByVal state As String)
    End Sub
    ' Filled by the issue that names it in GAPS.md.
    Private Function exam_analysis(ByVal eid As String) As Boolean
        Return False
    End Function
    ' Filled by the issue that names it in GAPS.md.
    Private Sub all_exam_analysis(ByVal eid As String)
    End Sub
    ' Filled by the issue that names it in GAPS.md.
    Private Sub paint_scorechart(ByVal eid As String, ByRef chart As System.Windows.Forms.DataVisualization.Charting.Chart)
    End Sub
    ' Filled by the issue that names it in GAPS.md.
    Private Sub examResult2html()
    End Sub
    ' Filled by the issue that names it in GAPS.md.
    Private Sub examResult2word()
    End Sub
End Class
