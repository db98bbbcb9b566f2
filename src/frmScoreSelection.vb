Option Strict Off
Option Explicit On

''' <summary>單元選擇: the units of subject cid; OK sets sidKey (getScoreString) and returns OK.</summary>
Partial Friend Class frmScoreSelection
    Inherits System.Windows.Forms.Form

    Private Sub frmScoreSelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        GetScoreList_List_v2(List1, cid, True)
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        getScoreString(List1)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
