Option Strict Off
Option Explicit On
Friend Class frm_busy
	Inherits System.Windows.Forms.Form
	
	' Modeless "please wait" window: callers Show it, call wait() inside their loops and Close it
	' (the VB default instance is made anew after Close, so Show works again later, and wait or
	' Close on a window that is not showing do no harm).
	
	Public Sub wait()
		' A marquee bar ignores Value; where the bar is drawn as plain blocks (Mono), the
		' changing Value is the sign of progress.
		ProgressBar1.Value = (ProgressBar1.Value + 5) Mod (ProgressBar1.Maximum + 1)
		' keeps this window and the rest of the program painted while the caller works
		Application.DoEvents()
	End Sub
	
	Private Sub frm_busy_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Without a control box Mono leaves the client area a caption's height too short; fit it
		' to the controls again (no change on Windows).
		Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, ProgressBar1.Bottom + Label1.Top)
	End Sub
	
	Private Sub frm_busy_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
		Me.Refresh()
	End Sub
End Class
