Namespace RMPLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEvent
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtFrequency As System.Windows.Forms.TextBox
    Public WithEvents chkFrequency As System.Windows.Forms.CheckBox
    Public WithEvents cmbCategories As System.Windows.Forms.ComboBox
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdAbort As System.Windows.Forms.Button
    Public WithEvents chkMakeNoise As System.Windows.Forms.CheckBox
    Public WithEvents cmdPickWav As System.Windows.Forms.Button
    Public WithEvents txtEmailAlert As System.Windows.Forms.TextBox
    Public WithEvents chkEmailTo As System.Windows.Forms.CheckBox
    Public WithEvents chkRunFile As System.Windows.Forms.CheckBox
    Public WithEvents cmdPickFile As System.Windows.Forms.Button
    Public WithEvents txtTime As System.Windows.Forms.TextBox
    Public WithEvents txtMinutesWarning As System.Windows.Forms.TextBox
    Public WithEvents chkTimed As System.Windows.Forms.CheckBox
    Public WithEvents optRepeat As System.Windows.Forms.RadioButton
    Public WithEvents optShowOnce As System.Windows.Forms.RadioButton
    Public WithEvents txtDaysWarning As System.Windows.Forms.TextBox
    Public WithEvents txtDesc As System.Windows.Forms.TextBox
    Public WithEvents lblAlarmAdvice As System.Windows.Forms.Label
    Public WithEvents lblWavFile As System.Windows.Forms.Label
    Public WithEvents lblExecFile As System.Windows.Forms.Label
    Public WithEvents lblMinWarning As System.Windows.Forms.Label
    Public WithEvents lblEventTime As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents txtMonthlyPeriod As System.Windows.Forms.TextBox
    Public WithEvents lblMonthlyStartDate As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents lstMonths As System.Windows.Forms.ComboBox
    Public WithEvents lstDayName As System.Windows.Forms.ComboBox
    Public WithEvents lstDayNumber As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents _chkDay_2 As System.Windows.Forms.CheckBox
    Public WithEvents _chkDay_4 As System.Windows.Forms.CheckBox
    Public WithEvents _chkDay_5 As System.Windows.Forms.CheckBox
    Public WithEvents _chkDay_6 As System.Windows.Forms.CheckBox
    Public WithEvents _chkDay_7 As System.Windows.Forms.CheckBox
    Public WithEvents lbl_dailyhelp As System.Windows.Forms.Label
    Public WithEvents txtDayOfMonth As System.Windows.Forms.TextBox
    Public WithEvents lstMonthNames As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lbl_normaldaylabel As System.Windows.Forms.Label
    Public WithEvents lbl_monthlabel As System.Windows.Forms.Label
    Public WithEvents txtWeeklyPeriod As System.Windows.Forms.TextBox
    Public WithEvents lblWeeklyStartDate As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents chkSpecificShare As System.Windows.Forms.CheckBox
    Public WithEvents lstUsers As System.Windows.Forms.CheckedListBox
    Public WithEvents chkShared As System.Windows.Forms.CheckBox
    Public WithEvents lblMinutes As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public WithEvents Label13 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEvent))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtEmailAlert = New System.Windows.Forms.TextBox
        Me.chkEmailTo = New System.Windows.Forms.CheckBox
        Me.txtTime = New System.Windows.Forms.TextBox
        Me.txtMinutesWarning = New System.Windows.Forms.TextBox
        Me.lstUsers = New System.Windows.Forms.CheckedListBox
        Me.txtFrequency = New System.Windows.Forms.TextBox
        Me.chkFrequency = New System.Windows.Forms.CheckBox
        Me.cmbCategories = New System.Windows.Forms.ComboBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdAbort = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.tabSettings = New System.Windows.Forms.TabControl
        Me.TabBasic = New System.Windows.Forms.TabPage
        Me.optShowOnce = New System.Windows.Forms.RadioButton
        Me.txtLastsDays = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblEventTime = New System.Windows.Forms.Label
        Me.chkTimed = New System.Windows.Forms.CheckBox
        Me.lblMinWarning = New System.Windows.Forms.Label
        Me.optRepeat = New System.Windows.Forms.RadioButton
        Me.lblAlarmAdvice = New System.Windows.Forms.Label
        Me.txtDaysWarning = New System.Windows.Forms.TextBox
        Me.TabAdvanced = New System.Windows.Forms.TabPage
        Me.chkRunFile = New System.Windows.Forms.CheckBox
        Me.chkMakeNoise = New System.Windows.Forms.CheckBox
        Me.lblExecFile = New System.Windows.Forms.Label
        Me.cmdPickWav = New System.Windows.Forms.Button
        Me.lblWavFile = New System.Windows.Forms.Label
        Me.cmdPickFile = New System.Windows.Forms.Button
        Me.tabSharing = New System.Windows.Forms.TabPage
        Me.lblSharingDisabled = New System.Windows.Forms.Label
        Me.chkSpecificShare = New System.Windows.Forms.CheckBox
        Me.chkShared = New System.Windows.Forms.CheckBox
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.txtMonthlyPeriod = New System.Windows.Forms.TextBox
        Me.lblMonthlyStartDate = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lstMonths = New System.Windows.Forms.ComboBox
        Me.lstDayName = New System.Windows.Forms.ComboBox
        Me.lstDayNumber = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._chkDay_2 = New System.Windows.Forms.CheckBox
        Me._chkDay_4 = New System.Windows.Forms.CheckBox
        Me._chkDay_5 = New System.Windows.Forms.CheckBox
        Me._chkDay_6 = New System.Windows.Forms.CheckBox
        Me._chkDay_7 = New System.Windows.Forms.CheckBox
        Me.lbl_dailyhelp = New System.Windows.Forms.Label
        Me.txtDayOfMonth = New System.Windows.Forms.TextBox
        Me.lstMonthNames = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lbl_normaldaylabel = New System.Windows.Forms.Label
        Me.lbl_monthlabel = New System.Windows.Forms.Label
        Me.txtWeeklyPeriod = New System.Windows.Forms.TextBox
        Me.lblWeeklyStartDate = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblMinutes = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me._chkDay_3 = New System.Windows.Forms.CheckBox
        Me._chkDay_1 = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.txtDailyPeriod = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblDailyStartDate = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.TabBasic.SuspendLayout()
        Me.TabAdvanced.SuspendLayout()
        Me.tabSharing.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtEmailAlert
        '
        Me.txtEmailAlert.AcceptsReturn = True
        Me.txtEmailAlert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmailAlert.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmailAlert.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmailAlert.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailAlert.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmailAlert.Location = New System.Drawing.Point(113, 100)
        Me.txtEmailAlert.MaxLength = 0
        Me.txtEmailAlert.Name = "txtEmailAlert"
        Me.txtEmailAlert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmailAlert.Size = New System.Drawing.Size(566, 27)
        Me.txtEmailAlert.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.txtEmailAlert, "Separate emails with ;  Also, email will only be sent if you do send/receive in y" & _
                "Mail.")
        '
        'chkEmailTo
        '
        Me.chkEmailTo.BackColor = System.Drawing.Color.Transparent
        Me.chkEmailTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEmailTo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmailTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEmailTo.Location = New System.Drawing.Point(6, 102)
        Me.chkEmailTo.Name = "chkEmailTo"
        Me.chkEmailTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEmailTo.Size = New System.Drawing.Size(101, 25)
        Me.chkEmailTo.TabIndex = 52
        Me.chkEmailTo.Text = "Email Alert To:"
        Me.ToolTip1.SetToolTip(Me.chkEmailTo, "Emailing only works when RMP is run as a part of Lorbeto's yMail client")
        Me.chkEmailTo.UseVisualStyleBackColor = False
        '
        'txtTime
        '
        Me.txtTime.AcceptsReturn = True
        Me.txtTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTime.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTime.Location = New System.Drawing.Point(115, 41)
        Me.txtTime.MaxLength = 5
        Me.txtTime.Name = "txtTime"
        Me.txtTime.ReadOnly = True
        Me.txtTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTime.Size = New System.Drawing.Size(61, 27)
        Me.txtTime.TabIndex = 46
        Me.txtTime.Text = "HH:mm"
        Me.txtTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtTime, "Event time. Please use 24-hour format, eg. 11pm is 23:00")
        '
        'txtMinutesWarning
        '
        Me.txtMinutesWarning.AcceptsReturn = True
        Me.txtMinutesWarning.BackColor = System.Drawing.SystemColors.Window
        Me.txtMinutesWarning.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMinutesWarning.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinutesWarning.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMinutesWarning.Location = New System.Drawing.Point(310, 41)
        Me.txtMinutesWarning.MaxLength = 2
        Me.txtMinutesWarning.Name = "txtMinutesWarning"
        Me.txtMinutesWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMinutesWarning.Size = New System.Drawing.Size(43, 27)
        Me.txtMinutesWarning.TabIndex = 49
        Me.txtMinutesWarning.Text = "30"
        Me.txtMinutesWarning.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtMinutesWarning, "(Minutes) The alarm will be shown at event time minus this setting.")
        '
        'lstUsers
        '
        Me.lstUsers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstUsers.BackColor = System.Drawing.SystemColors.Window
        Me.lstUsers.CheckOnClick = True
        Me.lstUsers.ColumnWidth = 101
        Me.lstUsers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstUsers.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUsers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstUsers.Location = New System.Drawing.Point(155, 6)
        Me.lstUsers.MultiColumn = True
        Me.lstUsers.Name = "lstUsers"
        Me.lstUsers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstUsers.Size = New System.Drawing.Size(525, 70)
        Me.lstUsers.TabIndex = 69
        Me.ToolTip1.SetToolTip(Me.lstUsers, "Available users")
        Me.lstUsers.Visible = False
        '
        'txtFrequency
        '
        Me.txtFrequency.AcceptsReturn = True
        Me.txtFrequency.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtFrequency.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrequency.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrequency.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrequency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrequency.Location = New System.Drawing.Point(454, 474)
        Me.txtFrequency.MaxLength = 0
        Me.txtFrequency.Name = "txtFrequency"
        Me.txtFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrequency.Size = New System.Drawing.Size(34, 27)
        Me.txtFrequency.TabIndex = 65
        Me.txtFrequency.Text = "00"
        Me.txtFrequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtFrequency.Visible = False
        '
        'chkFrequency
        '
        Me.chkFrequency.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.chkFrequency.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFrequency.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFrequency.Location = New System.Drawing.Point(375, 475)
        Me.chkFrequency.Name = "chkFrequency"
        Me.chkFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFrequency.Size = New System.Drawing.Size(73, 26)
        Me.chkFrequency.TabIndex = 64
        Me.chkFrequency.Text = "Every"
        Me.chkFrequency.UseVisualStyleBackColor = False
        Me.chkFrequency.Visible = False
        '
        'cmbCategories
        '
        Me.cmbCategories.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbCategories.BackColor = System.Drawing.SystemColors.Window
        Me.cmbCategories.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategories.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCategories.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCategories.Location = New System.Drawing.Point(194, 477)
        Me.cmbCategories.MaxDropDownItems = 16
        Me.cmbCategories.Name = "cmbCategories"
        Me.cmbCategories.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbCategories.Size = New System.Drawing.Size(141, 24)
        Me.cmbCategories.TabIndex = 42
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(633, 471)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 17
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdAbort
        '
        Me.cmdAbort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAbort.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbort.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbort.Location = New System.Drawing.Point(10, 471)
        Me.cmdAbort.Name = "cmdAbort"
        Me.cmdAbort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbort.Size = New System.Drawing.Size(81, 33)
        Me.cmdAbort.TabIndex = 16
        Me.cmdAbort.Text = "&Cancel"
        Me.cmdAbort.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.tabSettings)
        Me.Frame1.Controls.Add(Me.txtDesc)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(10, 139)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(706, 325)
        Me.Frame1.TabIndex = 23
        Me.Frame1.TabStop = False
        '
        'tabSettings
        '
        Me.tabSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabSettings.Controls.Add(Me.TabBasic)
        Me.tabSettings.Controls.Add(Me.TabAdvanced)
        Me.tabSettings.Controls.Add(Me.tabSharing)
        Me.tabSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabSettings.ItemSize = New System.Drawing.Size(112, 22)
        Me.tabSettings.Location = New System.Drawing.Point(6, 155)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.SelectedIndex = 0
        Me.tabSettings.Size = New System.Drawing.Size(695, 163)
        Me.tabSettings.TabIndex = 58
        '
        'TabBasic
        '
        Me.TabBasic.Controls.Add(Me.optShowOnce)
        Me.TabBasic.Controls.Add(Me.txtLastsDays)
        Me.TabBasic.Controls.Add(Me.txtTime)
        Me.TabBasic.Controls.Add(Me.Label14)
        Me.TabBasic.Controls.Add(Me.Label5)
        Me.TabBasic.Controls.Add(Me.Label4)
        Me.TabBasic.Controls.Add(Me.txtMinutesWarning)
        Me.TabBasic.Controls.Add(Me.lblEventTime)
        Me.TabBasic.Controls.Add(Me.chkTimed)
        Me.TabBasic.Controls.Add(Me.lblMinWarning)
        Me.TabBasic.Controls.Add(Me.optRepeat)
        Me.TabBasic.Controls.Add(Me.lblAlarmAdvice)
        Me.TabBasic.Controls.Add(Me.txtDaysWarning)
        Me.TabBasic.Location = New System.Drawing.Point(4, 26)
        Me.TabBasic.Name = "TabBasic"
        Me.TabBasic.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBasic.Size = New System.Drawing.Size(687, 133)
        Me.TabBasic.TabIndex = 0
        Me.TabBasic.Text = "Basic Settings"
        Me.TabBasic.UseVisualStyleBackColor = True
        '
        'optShowOnce
        '
        Me.optShowOnce.BackColor = System.Drawing.Color.Transparent
        Me.optShowOnce.Cursor = System.Windows.Forms.Cursors.Default
        Me.optShowOnce.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optShowOnce.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optShowOnce.Location = New System.Drawing.Point(6, 4)
        Me.optShowOnce.Name = "optShowOnce"
        Me.optShowOnce.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optShowOnce.Size = New System.Drawing.Size(109, 31)
        Me.optShowOnce.TabIndex = 13
        Me.optShowOnce.TabStop = True
        Me.optShowOnce.Text = "Show Once"
        Me.optShowOnce.UseVisualStyleBackColor = False
        '
        'txtLastsDays
        '
        Me.txtLastsDays.AcceptsReturn = True
        Me.txtLastsDays.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastsDays.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLastsDays.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastsDays.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastsDays.Location = New System.Drawing.Point(115, 74)
        Me.txtLastsDays.MaxLength = 5
        Me.txtLastsDays.Name = "txtLastsDays"
        Me.txtLastsDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastsDays.Size = New System.Drawing.Size(61, 27)
        Me.txtLastsDays.TabIndex = 46
        Me.txtLastsDays.Text = "1"
        Me.txtLastsDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(32, 77)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(77, 28)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Lasts for:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(182, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(60, 28)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "day(s)"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(368, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(113, 28)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Days warning"
        '
        'lblEventTime
        '
        Me.lblEventTime.BackColor = System.Drawing.Color.Transparent
        Me.lblEventTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEventTime.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEventTime.Location = New System.Drawing.Point(13, 41)
        Me.lblEventTime.Name = "lblEventTime"
        Me.lblEventTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEventTime.Size = New System.Drawing.Size(96, 26)
        Me.lblEventTime.TabIndex = 30
        Me.lblEventTime.Text = "Event Time:"
        Me.lblEventTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkTimed
        '
        Me.chkTimed.BackColor = System.Drawing.Color.Transparent
        Me.chkTimed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTimed.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTimed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTimed.Location = New System.Drawing.Point(211, 41)
        Me.chkTimed.Name = "chkTimed"
        Me.chkTimed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTimed.Size = New System.Drawing.Size(76, 29)
        Me.chkTimed.TabIndex = 47
        Me.chkTimed.Text = "Alarm:"
        Me.chkTimed.UseVisualStyleBackColor = False
        '
        'lblMinWarning
        '
        Me.lblMinWarning.BackColor = System.Drawing.Color.Transparent
        Me.lblMinWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMinWarning.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinWarning.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMinWarning.Location = New System.Drawing.Point(368, 40)
        Me.lblMinWarning.Name = "lblMinWarning"
        Me.lblMinWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMinWarning.Size = New System.Drawing.Size(124, 29)
        Me.lblMinWarning.TabIndex = 29
        Me.lblMinWarning.Text = "Minutes warning"
        Me.lblMinWarning.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optRepeat
        '
        Me.optRepeat.BackColor = System.Drawing.Color.Transparent
        Me.optRepeat.Checked = True
        Me.optRepeat.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRepeat.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRepeat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRepeat.Location = New System.Drawing.Point(141, 9)
        Me.optRepeat.Name = "optRepeat"
        Me.optRepeat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRepeat.Size = New System.Drawing.Size(136, 28)
        Me.optRepeat.TabIndex = 14
        Me.optRepeat.TabStop = True
        Me.optRepeat.Text = "Repeat Forever"
        Me.optRepeat.UseVisualStyleBackColor = False
        '
        'lblAlarmAdvice
        '
        Me.lblAlarmAdvice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAlarmAdvice.BackColor = System.Drawing.Color.Transparent
        Me.lblAlarmAdvice.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAlarmAdvice.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlarmAdvice.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblAlarmAdvice.Location = New System.Drawing.Point(13, 107)
        Me.lblAlarmAdvice.Name = "lblAlarmAdvice"
        Me.lblAlarmAdvice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlarmAdvice.Size = New System.Drawing.Size(665, 26)
        Me.lblAlarmAdvice.TabIndex = 57
        Me.lblAlarmAdvice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDaysWarning
        '
        Me.txtDaysWarning.AcceptsReturn = True
        Me.txtDaysWarning.BackColor = System.Drawing.SystemColors.Window
        Me.txtDaysWarning.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDaysWarning.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDaysWarning.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDaysWarning.Location = New System.Drawing.Point(310, 8)
        Me.txtDaysWarning.MaxLength = 2
        Me.txtDaysWarning.Name = "txtDaysWarning"
        Me.txtDaysWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDaysWarning.Size = New System.Drawing.Size(43, 27)
        Me.txtDaysWarning.TabIndex = 15
        Me.txtDaysWarning.Text = "3"
        Me.txtDaysWarning.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabAdvanced
        '
        Me.TabAdvanced.Controls.Add(Me.chkRunFile)
        Me.TabAdvanced.Controls.Add(Me.chkMakeNoise)
        Me.TabAdvanced.Controls.Add(Me.lblExecFile)
        Me.TabAdvanced.Controls.Add(Me.cmdPickWav)
        Me.TabAdvanced.Controls.Add(Me.lblWavFile)
        Me.TabAdvanced.Controls.Add(Me.txtEmailAlert)
        Me.TabAdvanced.Controls.Add(Me.cmdPickFile)
        Me.TabAdvanced.Controls.Add(Me.chkEmailTo)
        Me.TabAdvanced.Location = New System.Drawing.Point(4, 26)
        Me.TabAdvanced.Name = "TabAdvanced"
        Me.TabAdvanced.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAdvanced.Size = New System.Drawing.Size(687, 133)
        Me.TabAdvanced.TabIndex = 1
        Me.TabAdvanced.Text = "Advanced Settings"
        Me.TabAdvanced.UseVisualStyleBackColor = True
        '
        'chkRunFile
        '
        Me.chkRunFile.BackColor = System.Drawing.Color.Transparent
        Me.chkRunFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRunFile.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRunFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRunFile.Location = New System.Drawing.Point(6, 42)
        Me.chkRunFile.Name = "chkRunFile"
        Me.chkRunFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRunFile.Size = New System.Drawing.Size(88, 21)
        Me.chkRunFile.TabIndex = 51
        Me.chkRunFile.Text = "Run File:"
        Me.chkRunFile.UseVisualStyleBackColor = False
        '
        'chkMakeNoise
        '
        Me.chkMakeNoise.BackColor = System.Drawing.Color.Transparent
        Me.chkMakeNoise.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMakeNoise.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMakeNoise.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMakeNoise.Location = New System.Drawing.Point(6, 69)
        Me.chkMakeNoise.Name = "chkMakeNoise"
        Me.chkMakeNoise.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMakeNoise.Size = New System.Drawing.Size(130, 27)
        Me.chkMakeNoise.TabIndex = 56
        Me.chkMakeNoise.Text = "Custom Sound:"
        Me.chkMakeNoise.UseVisualStyleBackColor = False
        '
        'lblExecFile
        '
        Me.lblExecFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExecFile.BackColor = System.Drawing.Color.Transparent
        Me.lblExecFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExecFile.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExecFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExecFile.Location = New System.Drawing.Point(115, 43)
        Me.lblExecFile.Name = "lblExecFile"
        Me.lblExecFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExecFile.Size = New System.Drawing.Size(514, 20)
        Me.lblExecFile.TabIndex = 48
        Me.lblExecFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdPickWav
        '
        Me.cmdPickWav.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPickWav.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickWav.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPickWav.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickWav.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickWav.Location = New System.Drawing.Point(635, 72)
        Me.cmdPickWav.Name = "cmdPickWav"
        Me.cmdPickWav.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPickWav.Size = New System.Drawing.Size(43, 23)
        Me.cmdPickWav.TabIndex = 54
        Me.cmdPickWav.Text = ". . ."
        Me.cmdPickWav.UseVisualStyleBackColor = True
        '
        'lblWavFile
        '
        Me.lblWavFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWavFile.BackColor = System.Drawing.Color.Transparent
        Me.lblWavFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWavFile.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWavFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWavFile.Location = New System.Drawing.Point(142, 73)
        Me.lblWavFile.Name = "lblWavFile"
        Me.lblWavFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWavFile.Size = New System.Drawing.Size(487, 21)
        Me.lblWavFile.TabIndex = 55
        Me.lblWavFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdPickFile
        '
        Me.cmdPickFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPickFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPickFile.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickFile.Location = New System.Drawing.Point(635, 42)
        Me.cmdPickFile.Name = "cmdPickFile"
        Me.cmdPickFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPickFile.Size = New System.Drawing.Size(43, 23)
        Me.cmdPickFile.TabIndex = 50
        Me.cmdPickFile.Text = ". . ."
        Me.cmdPickFile.UseVisualStyleBackColor = True
        '
        'tabSharing
        '
        Me.tabSharing.Controls.Add(Me.lblSharingDisabled)
        Me.tabSharing.Controls.Add(Me.chkSpecificShare)
        Me.tabSharing.Controls.Add(Me.lstUsers)
        Me.tabSharing.Controls.Add(Me.chkShared)
        Me.tabSharing.Location = New System.Drawing.Point(4, 26)
        Me.tabSharing.Name = "tabSharing"
        Me.tabSharing.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSharing.Size = New System.Drawing.Size(687, 133)
        Me.tabSharing.TabIndex = 2
        Me.tabSharing.Text = "Sharing"
        Me.tabSharing.UseVisualStyleBackColor = True
        '
        'lblSharingDisabled
        '
        Me.lblSharingDisabled.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSharingDisabled.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSharingDisabled.Location = New System.Drawing.Point(31, 41)
        Me.lblSharingDisabled.Name = "lblSharingDisabled"
        Me.lblSharingDisabled.Size = New System.Drawing.Size(629, 34)
        Me.lblSharingDisabled.TabIndex = 71
        Me.lblSharingDisabled.Text = "To use this feature, enable sharing in the RMP options"
        Me.lblSharingDisabled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSharingDisabled.Visible = False
        '
        'chkSpecificShare
        '
        Me.chkSpecificShare.BackColor = System.Drawing.Color.Transparent
        Me.chkSpecificShare.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpecificShare.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSpecificShare.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpecificShare.Location = New System.Drawing.Point(6, 41)
        Me.chkSpecificShare.Name = "chkSpecificShare"
        Me.chkSpecificShare.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpecificShare.Size = New System.Drawing.Size(123, 34)
        Me.chkSpecificShare.TabIndex = 70
        Me.chkSpecificShare.Text = "Specific Users"
        Me.chkSpecificShare.UseVisualStyleBackColor = False
        Me.chkSpecificShare.Visible = False
        '
        'chkShared
        '
        Me.chkShared.BackColor = System.Drawing.Color.Transparent
        Me.chkShared.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShared.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShared.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShared.Location = New System.Drawing.Point(6, 6)
        Me.chkShared.Name = "chkShared"
        Me.chkShared.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShared.Size = New System.Drawing.Size(123, 32)
        Me.chkShared.TabIndex = 68
        Me.chkShared.Text = "Shared Event"
        Me.chkShared.UseVisualStyleBackColor = False
        '
        'txtDesc
        '
        Me.txtDesc.AcceptsReturn = True
        Me.txtDesc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDesc.BackColor = System.Drawing.SystemColors.Window
        Me.txtDesc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDesc.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.txtDesc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDesc.Location = New System.Drawing.Point(10, 19)
        Me.txtDesc.MaxLength = 0
        Me.txtDesc.Multiline = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc.Size = New System.Drawing.Size(688, 130)
        Me.txtDesc.TabIndex = 12
        '
        'txtMonthlyPeriod
        '
        Me.txtMonthlyPeriod.AcceptsReturn = True
        Me.txtMonthlyPeriod.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtMonthlyPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.txtMonthlyPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMonthlyPeriod.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonthlyPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMonthlyPeriod.Location = New System.Drawing.Point(278, 61)
        Me.txtMonthlyPeriod.MaxLength = 0
        Me.txtMonthlyPeriod.Name = "txtMonthlyPeriod"
        Me.txtMonthlyPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMonthlyPeriod.Size = New System.Drawing.Size(41, 27)
        Me.txtMonthlyPeriod.TabIndex = 32
        Me.txtMonthlyPeriod.Text = "2"
        Me.txtMonthlyPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMonthlyStartDate
        '
        Me.lblMonthlyStartDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblMonthlyStartDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblMonthlyStartDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMonthlyStartDate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonthlyStartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMonthlyStartDate.Location = New System.Drawing.Point(437, 61)
        Me.lblMonthlyStartDate.Name = "lblMonthlyStartDate"
        Me.lblMonthlyStartDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMonthlyStartDate.Size = New System.Drawing.Size(101, 23)
        Me.lblMonthlyStartDate.TabIndex = 44
        Me.lblMonthlyStartDate.Text = "dd/MM/yyyy"
        Me.lblMonthlyStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label12.Location = New System.Drawing.Point(166, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(106, 21)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "Repeat every "
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(319, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(112, 21)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "months from"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(8, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(689, 29)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "Event that repeats every x months from a starting date. "
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lstMonths
        '
        Me.lstMonths.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lstMonths.BackColor = System.Drawing.SystemColors.Window
        Me.lstMonths.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstMonths.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstMonths.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMonths.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstMonths.Location = New System.Drawing.Point(434, 58)
        Me.lstMonths.Name = "lstMonths"
        Me.lstMonths.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstMonths.Size = New System.Drawing.Size(133, 28)
        Me.lstMonths.TabIndex = 45
        '
        'lstDayName
        '
        Me.lstDayName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lstDayName.BackColor = System.Drawing.SystemColors.Window
        Me.lstDayName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstDayName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstDayName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDayName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstDayName.Location = New System.Drawing.Point(263, 58)
        Me.lstDayName.Name = "lstDayName"
        Me.lstDayName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstDayName.Size = New System.Drawing.Size(116, 28)
        Me.lstDayName.TabIndex = 4
        '
        'lstDayNumber
        '
        Me.lstDayNumber.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lstDayNumber.BackColor = System.Drawing.SystemColors.Window
        Me.lstDayNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstDayNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstDayNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDayNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstDayNumber.Location = New System.Drawing.Point(165, 58)
        Me.lstDayNumber.Name = "lstDayNumber"
        Me.lstDayNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstDayNumber.Size = New System.Drawing.Size(85, 28)
        Me.lstDayNumber.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(115, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(44, 21)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "The"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(390, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(38, 25)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "in"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(19, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(682, 44)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Use for 2nd Thursday/Last Sunday in month type events.  Pick the day number then t" & _
            "he day name."
        '
        '_chkDay_2
        '
        Me._chkDay_2.AutoSize = True
        Me._chkDay_2.BackColor = System.Drawing.Color.Transparent
        Me._chkDay_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkDay_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._chkDay_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkDay_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkDay_2.Location = New System.Drawing.Point(3, 33)
        Me._chkDay_2.Name = "_chkDay_2"
        Me._chkDay_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkDay_2.Size = New System.Drawing.Size(163, 25)
        Me._chkDay_2.TabIndex = 6
        Me._chkDay_2.Text = "Tuesday"
        Me._chkDay_2.UseVisualStyleBackColor = False
        '
        '_chkDay_4
        '
        Me._chkDay_4.AutoSize = True
        Me._chkDay_4.BackColor = System.Drawing.Color.Transparent
        Me._chkDay_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkDay_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._chkDay_4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkDay_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkDay_4.Location = New System.Drawing.Point(172, 33)
        Me._chkDay_4.Name = "_chkDay_4"
        Me._chkDay_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkDay_4.Size = New System.Drawing.Size(163, 25)
        Me._chkDay_4.TabIndex = 8
        Me._chkDay_4.Text = "Thursday"
        Me._chkDay_4.UseVisualStyleBackColor = False
        '
        '_chkDay_5
        '
        Me._chkDay_5.AutoSize = True
        Me._chkDay_5.BackColor = System.Drawing.Color.Transparent
        Me._chkDay_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkDay_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._chkDay_5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkDay_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkDay_5.Location = New System.Drawing.Point(341, 3)
        Me._chkDay_5.Name = "_chkDay_5"
        Me._chkDay_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkDay_5.Size = New System.Drawing.Size(163, 24)
        Me._chkDay_5.TabIndex = 9
        Me._chkDay_5.Text = "Friday"
        Me._chkDay_5.UseVisualStyleBackColor = False
        '
        '_chkDay_6
        '
        Me._chkDay_6.AutoSize = True
        Me._chkDay_6.BackColor = System.Drawing.Color.Transparent
        Me._chkDay_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkDay_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me._chkDay_6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkDay_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkDay_6.Location = New System.Drawing.Point(510, 3)
        Me._chkDay_6.Name = "_chkDay_6"
        Me._chkDay_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkDay_6.Size = New System.Drawing.Size(164, 24)
        Me._chkDay_6.TabIndex = 10
        Me._chkDay_6.Text = "Saturday"
        Me._chkDay_6.UseVisualStyleBackColor = False
        '
        '_chkDay_7
        '
        Me._chkDay_7.AutoSize = True
        Me._chkDay_7.BackColor = System.Drawing.Color.Transparent
        Me._chkDay_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkDay_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me._chkDay_7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkDay_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkDay_7.Location = New System.Drawing.Point(510, 33)
        Me._chkDay_7.Name = "_chkDay_7"
        Me._chkDay_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkDay_7.Size = New System.Drawing.Size(164, 25)
        Me._chkDay_7.TabIndex = 11
        Me._chkDay_7.Text = "Sunday"
        Me._chkDay_7.UseVisualStyleBackColor = False
        '
        'lbl_dailyhelp
        '
        Me.lbl_dailyhelp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_dailyhelp.BackColor = System.Drawing.Color.Transparent
        Me.lbl_dailyhelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_dailyhelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_dailyhelp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_dailyhelp.Location = New System.Drawing.Point(12, 9)
        Me.lbl_dailyhelp.Name = "lbl_dailyhelp"
        Me.lbl_dailyhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_dailyhelp.Size = New System.Drawing.Size(685, 21)
        Me.lbl_dailyhelp.TabIndex = 21
        Me.lbl_dailyhelp.Text = "Select the days of the week you want the event to occur on."
        Me.lbl_dailyhelp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtDayOfMonth
        '
        Me.txtDayOfMonth.AcceptsReturn = True
        Me.txtDayOfMonth.BackColor = System.Drawing.SystemColors.Window
        Me.txtDayOfMonth.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDayOfMonth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDayOfMonth.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDayOfMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDayOfMonth.Location = New System.Drawing.Point(47, 3)
        Me.txtDayOfMonth.MaxLength = 0
        Me.txtDayOfMonth.Name = "txtDayOfMonth"
        Me.txtDayOfMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDayOfMonth.Size = New System.Drawing.Size(54, 27)
        Me.txtDayOfMonth.TabIndex = 1
        '
        'lstMonthNames
        '
        Me.lstMonthNames.BackColor = System.Drawing.SystemColors.Window
        Me.lstMonthNames.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstMonthNames.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMonthNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstMonthNames.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMonthNames.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstMonthNames.Location = New System.Drawing.Point(168, 3)
        Me.lstMonthNames.MaximumSize = New System.Drawing.Size(170, 0)
        Me.lstMonthNames.Name = "lstMonthNames"
        Me.lstMonthNames.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstMonthNames.Size = New System.Drawing.Size(170, 28)
        Me.lstMonthNames.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(17, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(680, 52)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Choose day then month.  A day after the end of a month (e.g. 31) equals the last " & _
            "day in that month."
        '
        'lbl_normaldaylabel
        '
        Me.lbl_normaldaylabel.AutoSize = True
        Me.lbl_normaldaylabel.BackColor = System.Drawing.Color.Transparent
        Me.lbl_normaldaylabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_normaldaylabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_normaldaylabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_normaldaylabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_normaldaylabel.Location = New System.Drawing.Point(3, 0)
        Me.lbl_normaldaylabel.Name = "lbl_normaldaylabel"
        Me.lbl_normaldaylabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_normaldaylabel.Size = New System.Drawing.Size(38, 37)
        Me.lbl_normaldaylabel.TabIndex = 18
        Me.lbl_normaldaylabel.Text = "Day:"
        Me.lbl_normaldaylabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_monthlabel
        '
        Me.lbl_monthlabel.AutoSize = True
        Me.lbl_monthlabel.BackColor = System.Drawing.Color.Transparent
        Me.lbl_monthlabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_monthlabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_monthlabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_monthlabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_monthlabel.Location = New System.Drawing.Point(107, 0)
        Me.lbl_monthlabel.Name = "lbl_monthlabel"
        Me.lbl_monthlabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_monthlabel.Size = New System.Drawing.Size(55, 37)
        Me.lbl_monthlabel.TabIndex = 20
        Me.lbl_monthlabel.Text = "Month:"
        Me.lbl_monthlabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWeeklyPeriod
        '
        Me.txtWeeklyPeriod.AcceptsReturn = True
        Me.txtWeeklyPeriod.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtWeeklyPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.txtWeeklyPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeeklyPeriod.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeeklyPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWeeklyPeriod.Location = New System.Drawing.Point(282, 61)
        Me.txtWeeklyPeriod.MaxLength = 0
        Me.txtWeeklyPeriod.Name = "txtWeeklyPeriod"
        Me.txtWeeklyPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeeklyPeriod.Size = New System.Drawing.Size(41, 27)
        Me.txtWeeklyPeriod.TabIndex = 37
        Me.txtWeeklyPeriod.Text = "2"
        Me.txtWeeklyPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblWeeklyStartDate
        '
        Me.lblWeeklyStartDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblWeeklyStartDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblWeeklyStartDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWeeklyStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWeeklyStartDate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeeklyStartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWeeklyStartDate.Location = New System.Drawing.Point(435, 60)
        Me.lblWeeklyStartDate.Name = "lblWeeklyStartDate"
        Me.lblWeeklyStartDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWeeklyStartDate.Size = New System.Drawing.Size(101, 25)
        Me.lblWeeklyStartDate.TabIndex = 43
        Me.lblWeeklyStartDate.Text = "dd/MM/yyyy"
        Me.lblWeeklyStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(333, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(96, 20)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "weeks from"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(10, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(687, 25)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Event that repeats every x weeks from a starting date. "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(154, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(122, 27)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "Repeat every "
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMinutes
        '
        Me.lblMinutes.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblMinutes.BackColor = System.Drawing.SystemColors.Control
        Me.lblMinutes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMinutes.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinutes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMinutes.Location = New System.Drawing.Point(494, 477)
        Me.lblMinutes.Name = "lblMinutes"
        Me.lblMinutes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMinutes.Size = New System.Drawing.Size(84, 20)
        Me.lblMinutes.TabIndex = 66
        Me.lblMinutes.Text = "minutes"
        Me.lblMinutes.Visible = False
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(113, 477)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(75, 22)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Category:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.ItemSize = New System.Drawing.Size(76, 22)
        Me.TabControl1.Location = New System.Drawing.Point(6, 9)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(715, 131)
        Me.TabControl1.TabIndex = 72
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Controls.Add(Me.lbl_dailyhelp)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(707, 101)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Day of week"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me._chkDay_3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me._chkDay_7, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me._chkDay_1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me._chkDay_6, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me._chkDay_4, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me._chkDay_5, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me._chkDay_2, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(13, 33)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(677, 61)
        Me.TableLayoutPanel1.TabIndex = 59
        '
        '_chkDay_3
        '
        Me._chkDay_3.AutoSize = True
        Me._chkDay_3.BackColor = System.Drawing.Color.Transparent
        Me._chkDay_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkDay_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._chkDay_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkDay_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkDay_3.Location = New System.Drawing.Point(172, 3)
        Me._chkDay_3.Name = "_chkDay_3"
        Me._chkDay_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkDay_3.Size = New System.Drawing.Size(163, 24)
        Me._chkDay_3.TabIndex = 23
        Me._chkDay_3.Text = "Wednesday"
        Me._chkDay_3.UseVisualStyleBackColor = False
        '
        '_chkDay_1
        '
        Me._chkDay_1.AutoSize = True
        Me._chkDay_1.BackColor = System.Drawing.Color.Transparent
        Me._chkDay_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkDay_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._chkDay_1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkDay_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkDay_1.Location = New System.Drawing.Point(3, 3)
        Me._chkDay_1.Name = "_chkDay_1"
        Me._chkDay_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkDay_1.Size = New System.Drawing.Size(163, 24)
        Me._chkDay_1.TabIndex = 22
        Me._chkDay_1.Text = "Monday"
        Me._chkDay_1.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(707, 101)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Monthly"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 186.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lstMonthNames, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtDayOfMonth, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl_normaldaylabel, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl_monthlabel, 2, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(165, 55)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(351, 37)
        Me.TableLayoutPanel2.TabIndex = 26
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtMonthlyPeriod)
        Me.TabPage3.Controls.Add(Me.lblMonthlyStartDate)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(707, 101)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Every X months"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.txtWeeklyPeriod)
        Me.TabPage4.Controls.Add(Me.lblWeeklyStartDate)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(707, 101)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Weekly"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.lstMonths)
        Me.TabPage5.Controls.Add(Me.lstDayName)
        Me.TabPage5.Controls.Add(Me.Label1)
        Me.TabPage5.Controls.Add(Me.lstDayNumber)
        Me.TabPage5.Controls.Add(Me.Label2)
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(707, 101)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Day X of month"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.txtDailyPeriod)
        Me.TabPage6.Controls.Add(Me.Label17)
        Me.TabPage6.Controls.Add(Me.Label16)
        Me.TabPage6.Controls.Add(Me.lblDailyStartDate)
        Me.TabPage6.Controls.Add(Me.Label15)
        Me.TabPage6.Location = New System.Drawing.Point(4, 26)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(707, 101)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Every X days"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'txtDailyPeriod
        '
        Me.txtDailyPeriod.AcceptsReturn = True
        Me.txtDailyPeriod.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtDailyPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.txtDailyPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDailyPeriod.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDailyPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDailyPeriod.Location = New System.Drawing.Point(277, 59)
        Me.txtDailyPeriod.MaxLength = 0
        Me.txtDailyPeriod.Name = "txtDailyPeriod"
        Me.txtDailyPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDailyPeriod.Size = New System.Drawing.Size(41, 27)
        Me.txtDailyPeriod.TabIndex = 64
        Me.txtDailyPeriod.Text = "2"
        Me.txtDailyPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(161, 60)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(110, 20)
        Me.Label17.TabIndex = 68
        Me.Label17.Text = "Repeat every "
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label16.Location = New System.Drawing.Point(6, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(690, 23)
        Me.Label16.TabIndex = 67
        Me.Label16.Text = "Event that repeats every x days from a starting date. "
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDailyStartDate
        '
        Me.lblDailyStartDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDailyStartDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblDailyStartDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDailyStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDailyStartDate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDailyStartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDailyStartDate.Location = New System.Drawing.Point(424, 59)
        Me.lblDailyStartDate.Name = "lblDailyStartDate"
        Me.lblDailyStartDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDailyStartDate.Size = New System.Drawing.Size(101, 23)
        Me.lblDailyStartDate.TabIndex = 65
        Me.lblDailyStartDate.Text = "dd/MM/yyyy"
        Me.lblDailyStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(324, 62)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(94, 18)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "days from"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmEvent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(726, 512)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.txtFrequency)
        Me.Controls.Add(Me.chkFrequency)
        Me.Controls.Add(Me.cmbCategories)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdAbort)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.lblMinutes)
        Me.Controls.Add(Me.Label13)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(118, 108)
        Me.MinimumSize = New System.Drawing.Size(557, 469)
        Me.Name = "frmEvent"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RMP - Add/Edit event"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.tabSettings.ResumeLayout(False)
        Me.TabBasic.ResumeLayout(False)
        Me.TabBasic.PerformLayout()
        Me.TabAdvanced.ResumeLayout(False)
        Me.TabAdvanced.PerformLayout()
        Me.tabSharing.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Public WithEvents txtDailyPeriod As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents lblDailyStartDate As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tabSettings As System.Windows.Forms.TabControl
    Friend WithEvents TabBasic As System.Windows.Forms.TabPage
    Friend WithEvents TabAdvanced As System.Windows.Forms.TabPage
    Friend WithEvents tabSharing As System.Windows.Forms.TabPage
    Friend WithEvents lblSharingDisabled As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents _chkDay_3 As System.Windows.Forms.CheckBox
    Public WithEvents _chkDay_1 As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents txtLastsDays As System.Windows.Forms.TextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
End Class
End Namespace
