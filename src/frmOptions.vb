Option Strict Off
Option Explicit On
Friend Class frmOptions
	Inherits System.Windows.Forms.Form
	
	' 偏好設定: the preferences getsetup reads back at login with readConfigValue
	' ("autorndshowopt", "optAutoSync"). Lite mode has no local database, so there the choice
	' only lasts until the program ends.
	
	Private Sub frmOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		chkRndOpt.Checked = (autorndshowopt <> 0)
		chkAutoSync.Checked = (optAutoSync <> 0)
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		autorndshowopt = IIf(chkRndOpt.Checked, 1, 0)
		optAutoSync = IIf(chkAutoSync.Checked, 1, 0)
		' keep the main window's own check box in step
		main_Renamed.rndopt.CheckState = autorndshowopt
		
		If RunMode <> runmodeType.lite Then
			writeConfigValue("autorndshowopt", CStr(autorndshowopt), True)
			writeConfigValue("optAutoSync", CStr(optAutoSync), True)
		End If
		Me.Close()
	End Sub
End Class
