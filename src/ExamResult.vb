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
End Class
