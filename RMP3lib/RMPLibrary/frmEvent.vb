' Provides the dialog for creating or editing one event, moving values between its controls and
' the public EventData object. When Editing is set before the form loads, frmEvent_Load fills the
' lists and then calls CopyDataToForm to show EventData. Save runs CopyFormToData, which validates
' the controls and writes them back into EventData. SaveData and DialogResult tell the caller
' which button ended the dialog. The check-box handlers and SetupRelatedItems keep dependent
' controls shown, hidden or filled to match the boxes that are ticked.
Imports System.Reflection

Namespace RMPLibrary
Friend Class frmEvent

    Private Const Modulename As String = "frmEvent"

    ''' <summary>
    ''' Holds the event being edited. It is read by CopyDataToForm when Editing is True and filled
    ''' by CopyFormToData on Save, so the caller reads it after the dialog closes.
    ''' </summary>
    Public EventData As New clsEvent
    ''' <summary>
    ''' Set to True only after CopyFormToData has passed validation on Save. Cancel and a user close
    ''' set it to False.
    ''' </summary>
    Public SaveData As Boolean
    ''' <summary>
    ''' Must be set before the form loads, because frmEvent_Load checks it only once to decide
    ''' whether to copy EventData into the controls.
    ''' </summary>
    Public Editing As Boolean
    ''' <summary>
    ''' The seven weekday boxes in order, indexed 0 to 6. Index i-1 goes with bit i of
    ''' EventData.WeekDays.
    ''' </summary>
    Dim chkDay() As CheckBox

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Built after InitializeComponent, because the designer creates the _chkDay_ controls only
        ' there.
        Me.chkDay = New CheckBox() {_chkDay_1, _
                                    _chkDay_2, _
                                    _chkDay_3, _
                                    _chkDay_4, _
                                    _chkDay_5, _
                                    _chkDay_6, _
                                    _chkDay_7}
    End Sub

    Private Sub chkEmailTo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEmailTo.CheckStateChanged

        If chkEmailTo.Checked Then
            ' Offers the stored DefaultEmail only when the address box is empty, so an address
            ' already loaded or typed is kept. CopyFormToData writes the address back under the
            ' same key.
            If txtEmailAlert.Text = vbNullString Then txtEmailAlert.Text = SJVars.clsShared.cSettings.sGet("DefaultEmail", "")
        End If

    End Sub

    Private Sub chkMakeNoise_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMakeNoise.CheckStateChanged

        ' Any error is logged, and Resume Next carries on at the statement after the one that
        ' failed. The other handlers that use On Error follow the same pattern.
        On Error GoTo ErrHandler

        If chkMakeNoise.Checked = True Then
            ' Ticking restores the event's own sound file, or the default when it has none.
            ' Unticking blanks the label, and CopyFormToData also stores an empty WavFile when the
            ' box is off.
            lblWavFile.Text = EventData.WavFile
            If Trim(lblWavFile.Text) = vbNullString Then
                lblWavFile.Text = DefaultWavFile()
            End If
        Else
            lblWavFile.Text = vbNullString
        End If

        Exit Sub

ErrHandler:

        SJVars.clsShared.cLog.AddAction(Err, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub chkRunFile_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRunFile.CheckStateChanged
        SetupRelatedItems()
    End Sub

    Private Sub chkShared_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShared.CheckStateChanged

        If chkShared.Checked = True Then
            ' The specific-users option appears only on a networked setup, because lstUsers is
            ' filled from the shared file only in that case.
            If SJVars.clsShared.cSettings.sGet("Networked", False) = True Then
                chkSpecificShare.Visible = True
            End If
        Else
            chkSpecificShare.Visible = False
            ' Clearing this box fires chkSpecificShare_CheckStateChanged, which hides lstUsers as
            ' well.
            chkSpecificShare.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

    End Sub

    Private Sub chkSpecificShare_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSpecificShare.CheckStateChanged
        lstUsers.Visible = chkSpecificShare.Checked
    End Sub

    Private Sub chkTimed_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTimed.CheckStateChanged
        SetupRelatedItems()
        UpdateAlarmAdvice()
    End Sub

    Private Sub cmdAbort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbort.Click

        SaveData = False
        ' Setting DialogResult before Hide lets frmEvent_FormClosing tell this path apart from a
        ' plain user close. The form is only hidden, so the caller can still read SaveData and
        ' EventData.
        DialogResult = DialogResult.Cancel
        Me.Hide()

        Application.DoEvents()

    End Sub

    Private Sub cmdPickFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPickFile.Click

        On Error GoTo ErrHandler

        ' The picker opens in the folder of the file currently shown, and its result replaces the
        ' label.
        lblExecFile.Text = SJVars.clsShared.cFileSel.GetFile(SJVars.clsShared.cFile.PathOnly(lblExecFile.Text))


        Exit Sub

ErrHandler:

        SJVars.clsShared.cLog.AddAction(Err, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdPickWav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPickWav.Click

        On Error GoTo ErrHandler

        ' Set first: setting the check state can fire chkMakeNoise_CheckStateChanged, which
        ' rewrites lblWavFile.
        chkMakeNoise.CheckState = CheckState.Checked
        lblWavFile.Text = SJVars.clsShared.cFileSel.GetFile(SJVars.clsShared.cFile.PathOnly(lblWavFile.Text))
        ' Both an empty result and a file that does not exist fall back to DefaultWavFile.
        If lblWavFile.Text = vbNullString Then lblWavFile.Text = DefaultWavFile()
        If Not (SJVars.clsShared.cFile.FileExists(lblWavFile.Text)) Then lblWavFile.Text = DefaultWavFile()

        Exit Sub

ErrHandler:

        SJVars.clsShared.cLog.AddAction(Err, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        ' On a failed check, CopyFormToData has already shown its own message, and the dialog
        ' stays open for correction.
        If CopyFormToData() Then
            SJVars.clsShared.cLog.AddAction("Event saved", "", "")
            SaveData = True
            DialogResult = DialogResult.OK
            Me.Hide()
            Application.DoEvents()
        Else
            SJVars.clsShared.cLog.AddAction("Error saving data!", "", "")
        End If

    End Sub

    Private Sub frmEvent_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrHandler

        Me.Icon = My.Resources.RMP_Main_ICO


        ' The e-mail controls are hidden altogether when MailAvailable is not True.
        If MailAvailable = True Then
            Me.txtEmailAlert.Enabled = True
            txtEmailAlert.Visible = True
            chkEmailTo.Visible = True
        Else
            Me.txtEmailAlert.Enabled = False
            txtEmailAlert.Visible = False
            chkEmailTo.Visible = False
        End If

        ' Both start-date labels begin with the text DateFormatString returns. If that text does
        ' not parse as a date, lblStartDate_Click starts from today and CopyFormToData rejects it.
        lblWeeklyStartDate.Text = SJVars.clsShared.cDateSubs.DateFormatString()
        lblMonthlyStartDate.Text = SJVars.clsShared.cDateSubs.DateFormatString()

        Dim I As Integer
        Dim strMonthName, strSharedFile As String
        For I = 1 To 12
            ' DateSerial(Year(Now), I, 1) formatted as "MMMM" gives the local name of month I.
            ' Index 0 is the first month and index 12 is "Every Month", which CopyFormToData
            ' stores as MonthNumber 13.
            strMonthName = Format(DateSerial(Year(Now), I, 1), "MMMM")
            lstMonthNames.Items.Add(strMonthName)
        Next

        lstMonthNames.Items.Add("Every Month")

        ' Month(Now) - 1 selects the current month. For March, that is index 2.
        lstMonthNames.SelectedIndex = Month(Now) - 1
        txtDayOfMonth.Text = Now.Day


        lstDayNumber.Items.Add("1st")
        lstDayNumber.Items.Add("2nd")
        lstDayNumber.Items.Add("3rd")
        lstDayNumber.Items.Add("4th")
        ' Through Daynumber = SelectedIndex + 1 these become 1 to 4, and "Last" becomes 5.
        lstDayNumber.Items.Add("Last")

        lstDayNumber.SelectedIndex = 0

        lstDayName.Items.Add("Sunday")
        lstDayName.Items.Add("Monday")
        lstDayName.Items.Add("Tuesday")
        lstDayName.Items.Add("Wednesday")
        lstDayName.Items.Add("Thursday")
        lstDayName.Items.Add("Friday")
        lstDayName.Items.Add("Saturday")

        lstDayName.SelectedIndex = 0

        ' This list puts "Every Month" at index 0, the reverse of lstMonthNames. Here MonthNumber
        ' is the index itself: 0 means every month and 1 to 12 are January to December.
        lstMonths.Items.Add("Every Month")
        lstMonths.Items.Add("January")
        lstMonths.Items.Add("February")
        lstMonths.Items.Add("March")
        lstMonths.Items.Add("April")
        lstMonths.Items.Add("May")
        lstMonths.Items.Add("June")
        lstMonths.Items.Add("July")
        lstMonths.Items.Add("August")
        lstMonths.Items.Add("September")
        lstMonths.Items.Add("October")
        lstMonths.Items.Add("November")
        lstMonths.Items.Add("December")
        lstMonths.SelectedIndex = 0

        For I = FirstCat To LastCat
            ' The category at list index k is saved as Category k + 1, and CopyDataToForm
            ' subtracts 1 to reselect it.
            cmbCategories.Items.Add(Categories(I))
        Next
        cmbCategories.SelectedIndex = 1

        lblWavFile.Text = vbNullString
        chkMakeNoise.CheckState = CheckState.Unchecked

        Dim strUserList As String = vbNullString

        ' The shared user list is read from RMPShared.ini in SharedDatapath, which defaults to
        ' DataPath. AddSlashIfMissing makes sure a separator comes before the file name.
        strSharedFile = SJVars.clsShared.cFile.AddSlashIfMissing( _
        SJVars.clsShared.cSettings.sGet("SharedDatapath", DataPath)) & "RMPShared.ini"

        If SJVars.clsShared.cSettings.sGet("Networked", False) = True Then
            SJVars.clsShared.cFile.ReadTextFile(strSharedFile, strUserList)

            FillUserList(strUserList, lstUsers, False)
            tabSharing.Enabled = True
            chkShared.Visible = True
            lblSharingDisabled.Visible = False
        Else

            tabSharing.Enabled = False
            chkShared.Visible = False
            lblSharingDisabled.Visible = True
        End If

        ' This runs after every list has been filled, so the SelectedIndex values that
        ' CopyDataToForm restores point at existing items.
        If Editing = True Then
            CopyDataToForm()
        End If

        ' This is called after CopyDataToForm so that the visibility of the time and file controls
        ' matches the loaded check states.
        SetupRelatedItems()
        SJVars.clsShared.cSettings.ReadWindowSettings("RmpEvent", Me, True)
        Exit Sub

ErrHandler:

        SJVars.clsShared.cLog.AddAction(Err, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub frmEvent_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' The window layout is saved on every close, under the same key that frmEvent_Load reads.
        SJVars.clsShared.cSettings.StoreWindowSettings("RmpEvent", Me)

        If eventArgs.CloseReason = CloseReason.UserClosing And DialogResult = DialogResult.None Then
            ' A close by the user counts as cancel. Save and Cancel set DialogResult before they
            ' hide the form, since Mono ends their dialog with UserClosing too.
            SaveData = False
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when all checks pass and EventData is filled. Each failed check shows a
    ''' message and exits with the default False. Fields set before a later check fails remain
    ''' changed in EventData.
    ''' </summary>
    Private Function CopyFormToData() As Boolean
        On Error GoTo ErrHandler

        CopyFormToData = False
        If chkMakeNoise.Checked = False Then lblWavFile.Text = vbNullString

        ' These checks depend on chkTimed being enabled, not ticked. A typed ";" is taken as ":",
        ' so "09;30" passes as "09:30".
        If chkTimed.Enabled = True Then
            txtTime.Text = Replace(txtTime.Text, ";", ":")
            txtTime.Text = Trim(txtTime.Text)
            ' The time must be exactly five characters with the colon third. "9:30" fails on
            ' length, and "123:4" fails on the colon position.
            If InStr(txtTime.Text, ":") = 0 Or Len(txtTime.Text) <> 5 Then
                MsgBox("Please specify a time in the range of 00:00 to 23:59")
                Exit Function
            End If
            If InStr(txtTime.Text, ":") <> 3 Then
                MsgBox("Please specify a time in the range of 00:00 to 23:59")
                Exit Function
            End If
            ' Minutes are the last two characters and must be 0 to 59, and hours are the first two
            ' and must be 0 to 23. "24:00" and "12:75" are refused. Text such as "ab:cd" gives Val
            ' 0 and passes, but TimeValue later raises an error that ErrHandler reports.
            If Val(Microsoft.VisualBasic.Right(txtTime.Text, 2)) < 0 Or Val(Microsoft.VisualBasic.Right(txtTime.Text, 2)) > 59 Then
                MsgBox("Please specify a time in the range of 00:00 to 23:59")
                Exit Function
            End If
            If Val(Microsoft.VisualBasic.Left(txtTime.Text, 2)) < 0 Or Val(Microsoft.VisualBasic.Left(txtTime.Text, 2)) > 23 Then
                MsgBox("Please specify a time in the range of 00:00 to 23:59")
                Exit Function
            End If
            If Len(txtMinutesWarning.Text) = 0 Then txtMinutesWarning.Text = "0"
            If Val(txtMinutesWarning.Text) > 60 Then
                MsgBox("Maximum warning is 60 minutes")
                Exit Function
            End If
        End If

        EventData.Desc = txtDesc.Text

        ' Blank warning fields become "0" before they are assigned to numeric EventData fields
        ' further down.
        If Trim(txtMinutesWarning.Text) = vbNullString Then
            txtMinutesWarning.Text = "0"
        End If

        If Trim(txtDaysWarning.Text) = vbNullString Then
            txtDaysWarning.Text = "0"
        End If

        Dim i, d As Integer

        If chkShared.Checked = True Then
            EventData.SharedEvent = True
            If chkSpecificShare.Checked = True Then
                EventData.ShareNames = ""
                ' Each ticked user is added followed by vbCrLf. With users A and B ticked,
                ' ShareNames is "A" & vbCrLf & "B" & vbCrLf, which TickUsers splits back apart.
                For i = 0 To lstUsers.Items.Count - 1
                    If lstUsers.GetItemChecked(i) = True Then
                        EventData.ShareNames = EventData.ShareNames & lstUsers.Items(i).ToString & vbCrLf
                    End If
                Next
                EventData.ShareWithSpecific = True
            Else
                EventData.ShareNames = vbNullString
                EventData.ShareWithSpecific = False
            End If
        Else
            EventData.SharedEvent = False
            EventData.ShareNames = vbNullString
            EventData.ShareWithSpecific = False
        End If

        If chkEmailTo.Checked = True Then
            EventData.Email = txtEmailAlert.Text
            If txtEmailAlert.Text <> vbNullString Then SJVars.clsShared.cSettings.sSet("DefaultEmail", txtEmailAlert.Text)
        Else
            EventData.Email = vbNullString
        End If

        EventData.Owner = SJVars.clsShared.cSettings.sGet("Owner", "Not Set")

        If chkTimed.Checked = True Then
            EventData.DueTime = TimeValue(txtTime.Text)
            EventData.MinutesWarning = txtMinutesWarning.Text
            ' The alarm time is the due time minus the warning. Example: 09:10 with a 30-minute
            ' warning gives 08:40, and 00:10 gives 23:40 the evening before.
            EventData.AlarmTime = EventData.DueTime.AddDays(1).Subtract(New TimeSpan(0, EventData.MinutesWarning, 0))
            EventData.AlarmSet = True
        Else
            EventData.AlarmSet = False
        End If

        If chkMakeNoise.Checked = False Then
            EventData.PlayWav = False
            EventData.WavFile = vbNullString
        Else
            ' A sound file that is missing when saved is replaced by DefaultWavFile, so PlayWav is
            ' never stored with a path that failed FileExists.
            If Not (SJVars.clsShared.cFile.FileExists(lblWavFile.Text)) Then lblWavFile.Text = DefaultWavFile()
            EventData.WavFile = lblWavFile.Text
            EventData.PlayWav = True
        End If

        If optRepeat.Checked = True Then
            EventData.Recurring = True
        Else
            EventData.Recurring = False
        End If

        If chkRunFile.Checked = True Then
            EventData.ExecFile = True
            EventData.Filename = lblExecFile.Text
        Else
            ' Filename is left as it was when running a file is turned off.
            EventData.ExecFile = False
        End If

        ' The recurrence type is taken from the position of the selected tab, so the tab order in
        ' TabControl1 must match the eRecurrenceType values.
        EventData.RecurrenceType = TabControl1.SelectedIndex

        EventData.DaysWarning = txtDaysWarning.Text
        EventData.LastsDays = txtLastsDays.Text
        ' Now is the start date for every type except the three Recurring types, which replace it
        ' with the date on their own tab.
        EventData.StartDate = Now
        EventData.Category = cmbCategories.SelectedIndex + 1


        Select Case EventData.RecurrenceType

            Case eRecurrenceType.NormalMonthly
                If IsNumeric(txtDayOfMonth.Text) = False Then
                    MsgBox("Please enter a valid day of the month")
                    Exit Function
                End If
                EventData.DayOfMonth = txtDayOfMonth.Text
                EventData.MonthNumber = lstMonthNames.SelectedIndex + 1

            Case eRecurrenceType.Daily
                For i = 1 To 7
                    ' Box i sets bit i, so bit 0 is never used. Ticking the first and third boxes
                    ' gives 2 + 8 = 10, and no ticks gives 0, which is refused.
                    If Me.chkDay(i - 1).Checked Then d = d Or 2 ^ i
                Next

                If d = 0 Then
                    MsgBox("Please tick at least one day of the week")
                    Exit Function
                Else
                    EventData.WeekDays = d
                End If

            Case eRecurrenceType.RecurringMonthly
                If IsDate(lblMonthlyStartDate.Text) = False Then
                    MsgBox("Please enter a valid starting date")
                    Exit Function
                End If
                If IsNumeric(txtMonthlyPeriod.Text) = False Then
                    MsgBox("Please enter a number in the repeat box")
                    Exit Function
                End If
                EventData.StartDate = DateValue(lblMonthlyStartDate.Text)
                EventData.Period = txtMonthlyPeriod.Text

            Case eRecurrenceType.RecurringWeekly
                If IsDate(lblWeeklyStartDate.Text) = False Then
                    MsgBox("Please enter a valid starting date")
                    Exit Function
                End If
                If IsNumeric(txtWeeklyPeriod.Text) = False Then
                    MsgBox("Please enter a number in the repeat box")
                    Exit Function
                End If
                EventData.StartDate = DateValue(lblWeeklyStartDate.Text)
                EventData.Period = txtWeeklyPeriod.Text

            Case eRecurrenceType.RecurringDaily
                If IsDate(lblDailyStartDate.Text) = False Then
                    MsgBox("Please enter a valid starting date")
                    Exit Function
                End If
                If IsNumeric(txtDailyPeriod.Text) = False Then
                    MsgBox("Please enter a number in the repeat box")
                    Exit Function
                End If
                EventData.StartDate = DateValue(lblDailyStartDate.Text)
                EventData.Period = txtDailyPeriod.Text

            Case eRecurrenceType.SpecialMonthly
                EventData.Daynumber = lstDayNumber.SelectedIndex + 1
                EventData.DayOfWeek = lstDayName.SelectedIndex + 1
                ' This is not offset by 1 as it is for NormalMonthly, because index 0 here is
                ' "Every Month".
                EventData.MonthNumber = lstMonths.SelectedIndex

        End Select

        CopyFormToData = True

        Exit Function

ErrHandler:

        ' Errors 5 and 13 come from failed conversions such as TimeValue or the numeric field
        ' assignments. When the event is timed, the time field is blamed.
        If Err.Number = 5 Or Err.Number = 13 Then
            If chkTimed.Checked = True Then
                MsgBox("Time field " & txtTime.Text & " is not valid, please correct")
                Exit Function
            Else
                MsgBox(Err.Description)
                Exit Function
            End If

        Else
            MsgBox("An error occurred.  Please check the data fields.")
            Exit Function
        End If

    End Function

    Private Sub CopyDataToForm()
        On Error GoTo ErrHandler

        txtDesc.Text = EventData.Desc
        If Trim(EventData.Email) <> vbNullString Then
            chkEmailTo.CheckState = CheckState.Checked
            txtEmailAlert.Text = EventData.Email

        Else
            chkEmailTo.CheckState = CheckState.Unchecked
            txtEmailAlert.Text = vbNullString

        End If


        ' This runs before chkShared is restored, so ticking or unticking chkShared at the end
        ' still shows or hides these user choices through its handler.
        If EventData.ShareWithSpecific = True Then
            TickUsers(EventData.ShareNames)
            chkSpecificShare.CheckState = CheckState.Checked
        Else
            Call UntickUsers()
            chkSpecificShare.CheckState = CheckState.Unchecked
        End If

        If EventData.AlarmSet = True Then
            chkTimed.CheckState = CheckState.Checked
            ' The due time is shown as "HH:mm", the same five-character form that CopyFormToData
            ' requires when saving.
            txtTime.Text = Format(EventData.DueTime, "HH:mm")
            txtMinutesWarning.Text = EventData.MinutesWarning
        End If

        If EventData.ExecFile = True Then
            chkRunFile.CheckState = CheckState.Checked
            lblExecFile.Text = EventData.Filename
        Else
            chkRunFile.CheckState = CheckState.Unchecked
            lblExecFile.Text = vbNullString
        End If

        ' A stored duration of zero or less is shown as 1 day.
        If EventData.LastsDays <= 0 Then
            txtLastsDays.Text = "1"
        Else
            txtLastsDays.Text = EventData.LastsDays
        End If

        If EventData.Recurring = True Then
            optRepeat.Checked = True
        Else
            optShowOnce.Checked = True
        End If

        If EventData.PlayWav = True Then
            ' Ticking the box fires chkMakeNoise_CheckStateChanged, which may put the default
            ' sound in the label. The next line then sets the event's own file.
            chkMakeNoise.CheckState = CheckState.Checked
            lblWavFile.Text = EventData.WavFile
        Else
            chkMakeNoise.CheckState = CheckState.Unchecked
            lblWavFile.Text = vbNullString
        End If

        If EventData.SharedEvent = True Then
            chkShared.CheckState = CheckState.Checked
        Else
            chkShared.CheckState = CheckState.Unchecked
        End If

        cmbCategories.SelectedIndex = EventData.Category - 1

        TabControl1.SelectedIndex = EventData.RecurrenceType

        txtDaysWarning.Text = EventData.DaysWarning

        Select Case EventData.RecurrenceType

            Case eRecurrenceType.NormalMonthly
                txtDayOfMonth.Text = EventData.DayOfMonth
                lstMonthNames.SelectedIndex = EventData.MonthNumber - 1

            Case eRecurrenceType.Daily
                Dim i, d As Integer
                d = EventData.WeekDays
                For i = 1 To 7
                    ' Tests the same bits that CopyFormToData sets: WeekDays 10 ticks boxes 0 and
                    ' 2. Boxes are only ticked here and never cleared.
                    If d And 2 ^ i Then
                        chkDay(i - 1).CheckState = CheckState.Checked
                    End If
                Next

            ' The three Recurring types share StartDate and Period, so all three tabs are filled
            ' and whichever one is selected shows the right values.
            Case eRecurrenceType.RecurringMonthly, eRecurrenceType.RecurringWeekly, eRecurrenceType.RecurringDaily
                lblMonthlyStartDate.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(EventData.StartDate)
                txtMonthlyPeriod.Text = EventData.Period
                lblWeeklyStartDate.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(EventData.StartDate)
                txtWeeklyPeriod.Text = EventData.Period
                lblDailyStartDate.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(EventData.StartDate)
                txtDailyPeriod.Text = EventData.Period

            Case eRecurrenceType.SpecialMonthly
                lstDayNumber.SelectedIndex = EventData.Daynumber - 1
                lstDayName.SelectedIndex = EventData.DayOfWeek - 1
                ' The index and MonthNumber match directly, with 0 meaning "Every Month".
                lstMonths.SelectedIndex = EventData.MonthNumber

        End Select

        Exit Sub

ErrHandler:

        SJVars.clsShared.cLog.AddAction(Err, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub SetupRelatedItems()

        On Error GoTo ErrHandler


        ' The event time, the warning and their labels are shown only while the timed box is
        ' ticked.
        If chkTimed.Checked = True Then
            txtMinutesWarning.Visible = True
            txtTime.Visible = True
            lblEventTime.Visible = True
            lblMinWarning.Visible = True
        Else
            txtMinutesWarning.Visible = False
            txtTime.Visible = False
            lblEventTime.Visible = False
            lblMinWarning.Visible = False
        End If

        If chkRunFile.Checked = True Then
            cmdPickFile.Visible = True
            lblExecFile.Visible = True

        Else
            cmdPickFile.Visible = False
            ' The frequency controls are only ever hidden here. Ticking the box does not show them
            ' again.
            chkFrequency.Visible = False
            txtFrequency.Visible = False
            lblExecFile.Visible = False
            lblMinutes.Visible = False

        End If

        Exit Sub

ErrHandler:

        SJVars.clsShared.cLog.AddAction(Err, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub lblStartDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblMonthlyStartDate.Click, _
    lblWeeklyStartDate.Click, lblDailyStartDate.Click

        Dim tmpDate As Date
        Dim senderLabel As System.Windows.Forms.Label
        ' One handler serves all three start-date labels, so the label clicked comes from
        ' eventSender.
        senderLabel = CType(eventSender, System.Windows.Forms.Label)

        Try
            If IsDate(senderLabel.Text) = False Then
                ' Text that is not a valid date, such as the initial text set in frmEvent_Load,
                ' makes the picker start from today.
                tmpDate = Now.Date
            Else
                tmpDate = DateValue(senderLabel.Text)
            End If

            Dim NewDate As Date = SJVars.clsShared.cGetDate.GetDate("Enter start date for this event", tmpDate)

            ' A result equal to the default Date is not written to the label, so the label keeps
            ' its previous text.
            If NewDate <> Nothing Then
                senderLabel.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(NewDate)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            SJVars.clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub txtMinutesWarning_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMinutesWarning.TextChanged
        UpdateAlarmAdvice()
    End Sub

    Private Sub txtTime_Click(sender As Object, e As System.EventArgs) Handles txtTime.Click

        Dim getTime As New Lorbeto.clsGetTime(SJVars.clsShared.cLog)
        Dim tmpTime As Date

        ' When the text contains "H", the picker starts from the current time instead of trying to
        ' parse the text.
        If txtTime.Text.Contains("H") Then
            tmpTime = getTime.GetTime(Now, False, "Enter the event time")
        Else
            tmpTime = getTime.GetTime(TimeValue(txtTime.Text), False, "Enter the event time")
        End If

        If tmpTime <> Nothing Then
            txtTime.Text = Format(tmpTime, "HH:mm")
        End If

        ' Clears any selection and puts the caret at the start after the click.
        txtTime.Select(0, 0)

    End Sub

    Private Sub txtTime_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTime.TextChanged

        UpdateAlarmAdvice()

    End Sub

    Private Sub UpdateAlarmAdvice()
        On Error GoTo ErrHandler
        ' This runs on each change to the time or warning text.
        If chkTimed.Checked = False Then
            lblAlarmAdvice.Text = vbNullString
        Else
            ' Counted from a day on, so the alarm wraps past midnight. Example: 00:15 with a
            ' 30-minute warning gives 23:45.
            lblAlarmAdvice.Text = "(Alarm will sound at " & Format(Date.FromOADate(1 + TimeValue(txtTime.Text).ToOADate - TimeSerial(0, Val(txtMinutesWarning.Text), 0).ToOADate), "HH:mm") & ")"
        End If
        Exit Sub
ErrHandler:
        ' Any error, such as partly typed time text that TimeValue cannot parse, blanks the advice
        ' instead of showing a wrong time.
        lblAlarmAdvice.Text = vbNullString
    End Sub

    ''' <summary>
    ''' Clears all ticks first, then ticks each list entry whose text exactly matches one of the
    ''' lines. The empty piece left by the trailing vbCrLf of ShareNames matches no non-empty user.
    ''' </summary>
    Private Sub TickUsers(ByVal UserData As String)

        Dim i As Integer, j As Integer
        UntickUsers()

        Dim strTickUsers() As String
        strTickUsers = Split(UserData, vbCrLf)
        For i = 0 To UBound(strTickUsers)
            For j = 0 To lstUsers.Items.Count - 1
                If lstUsers.Items(j).ToString = strTickUsers(i) Then
                    lstUsers.SetItemChecked(j, True)
                End If
            Next
        Next

    End Sub

    Private Sub UntickUsers()
        Dim i As Integer
        For i = 0 To lstUsers.Items.Count - 1
            lstUsers.SetItemChecked(i, False)
        Next i
    End Sub

    ''' <summary>
    ''' Turns the form into a sharing-only picker. It hides every top-level control, then shows only
    ''' the settings tabs with the Basic and Advanced pages removed, plus the Save and Abort buttons
    ''' placed under Frame1.
    ''' </summary>
    Public Sub ConvertToPickShareMode()
        InitializeComponent()

        Dim Ctl As Control
        For Each Ctl In Controls
            Ctl.Visible = False
        Next Ctl

        tabSettings.Visible = True
        tabSettings.Enabled = True
        Frame1.Visible = True
        Frame1.Top = 15
        txtDesc.Visible = False
        Frame1.Height = tabSettings.Height + 30
        tabSettings.Top = 10

        chkShared.Visible = True
        tabSettings.SelectedIndex = 2
        tabSettings.Controls.Remove(TabBasic)
        tabSettings.Controls.Remove(TabAdvanced)

        ' The buttons are positioned from Frame1.Bottom, so they are placed after Frame1 has been
        ' resized to the height of the tabs.
        cmdAbort.Top = Frame1.Bottom + 10
        cmdSave.Top = cmdAbort.Top
        cmdAbort.Visible = True
        cmdSave.Visible = True
        Application.DoEvents()
    End Sub

    Private Sub chkEmailTo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEmailTo.CheckedChanged

    End Sub

    Private Sub chkTimed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTimed.CheckedChanged

    End Sub

    Private Sub Frame1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Frame1.Enter

    End Sub

    Private Sub txtLastsDays_TextChanged(sender As Object, e As EventArgs) Handles txtLastsDays.TextChanged

    End Sub

End Class
End Namespace
