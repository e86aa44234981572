' Shows due events in a topmost window and, when noise is wanted, plays a sound and then keeps
' beeping until the user dismisses it. A caller clears the list, adds events, sets the heading and
' sound fields, then calls ActivateTimer. A key press or a click on the text or Label2 goes
' through HideWindow, which ends the beeping and empties the list.
Namespace RMPLibrary
Friend Class frmReminder
	Inherits System.Windows.Forms.Form
	
	Public WavFileName As String = ""
	Public MakeNoise As Boolean
	
	Public WriteOnly Property Heading() As String
		Set(ByVal Value As String)
			Me.Text = Value
		End Set
	End Property
	
	Public Sub ClearList()
		lbl_reminder.Text = ""
	End Sub
	
	Public Sub AddToList(ByVal ThisEvent As clsEvent)
		' Each event adds one line holding its date, three spaces and its description. Ampersands
		' are doubled so the label shows them instead of treating them as mnemonic markers.
		lbl_reminder.Text = lbl_reminder.Text & Format(ThisEvent.DueDate, "ddd dd MMM yyyy") & "   " & ThisEvent.DescSingleLine.Replace("&", "&&") & vbCrLf
	End Sub
	
	''' <summary>
	''' Shows the reminder; it sounds and beeps only with MakeNoise set and the NoSounds setting off.
	''' </summary>
	Public Sub ActivateTimer()
		TopMost = True
		Show()
		BringToFront()
		' And does not short-circuit, so the NoSounds setting is read even when MakeNoise is
		' False.
		If MakeNoise And Not SJVars.clsShared.cSettings.sGet(rmpNoSounds, False) Then
			Try
				' The default file name, once filled in, stays in WavFileName for later calls.
				If WavFileName = "" Then WavFileName = DefaultWavFile()
				Dim Player As New System.Media.SoundPlayer(WavFileName)
				Player.Load()
				Player.Play()
			Catch ex As Exception
				' A missing or unplayable sound file is only logged; the beep and the repeating
				' timer below still run.
				SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
			End Try
			Beep()
			' From here Timer1_Tick beeps on every tick until StopTimer is called.
			Timer1.Enabled = True
		End If
	End Sub
	
	Public Sub StopTimer()
		Timer1.Enabled = False
	End Sub
	
	Private Sub frmReminder_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		
		HideWindow()
		
		eventArgs.Handled = True
		
	End Sub
	
	Private Sub frmReminder_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		
		SJVars.clsShared.cSettings.ReadWindowSettings("Alarm", Me, True)
		
	End Sub
	
	Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
		
		HideWindow()
		
	End Sub
	
	Private Sub lbl_reminder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_reminder.Click
		
		HideWindow()
		
	End Sub
	
	Private Sub HideWindow()
		
		' The position is stored under the same "Alarm" key that frmReminder_Load reads, so the
		' next showing opens where this one was.
		SJVars.clsShared.cSettings.StoreWindowSettings("Alarm", Me)
		StopTimer()
		' Without this, the next round of AddToList calls would append to events already shown.
		ClearList()
		Me.Hide()
		
	End Sub
	
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		
		Beep()
		
	End Sub
End Class
End Namespace
