Namespace RMPLibrary
Friend Class frmAlarm
	Inherits System.Windows.Forms.Form
	
	Private Sub frmAlarm_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		
		HideWindow()
		
		eventArgs.Handled = True
		
	End Sub
	
	Private Sub frmAlarm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		
		SJVars.clsShared.cSettings.ReadWindowSettings("Alarm", Me, True)
		
	End Sub
	
	Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
		
		HideWindow()
		
	End Sub
	
	Private Sub lbl_reminder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_reminder.Click
		
		HideWindow()
		
	End Sub
	
	''' <summary>
	''' Window settings are stored under "Alarm" before hiding, and Load reads them back the next
	''' time the popup is shown.
	''' </summary>
	Private Sub HideWindow()
		
		SJVars.clsShared.cSettings.StoreWindowSettings("Alarm", Me)
		Me.Hide()
		
	End Sub
	
	''' <summary>
	''' The designer sets the interval to 10000 ms, so this beeps every ten seconds.
	''' </summary>
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		
		Beep()
		
	End Sub
End Class
End Namespace
