Namespace RMPLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
#Region "Windows Form Designer generated code "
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
    Public WithEvents chkSilentStart As System.Windows.Forms.CheckBox
    Public WithEvents txtDatapath As System.Windows.Forms.TextBox
    Public WithEvents cmdDatapath As System.Windows.Forms.Button
    Public WithEvents chkNoSound As System.Windows.Forms.CheckBox
    Public WithEvents cmdPickWav As System.Windows.Forms.Button
    Public WithEvents txtAlarmWav As System.Windows.Forms.TextBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents optNetworked As System.Windows.Forms.RadioButton
    Public WithEvents optSingle As System.Windows.Forms.RadioButton
    Public WithEvents cmdReload As System.Windows.Forms.Button
    Public WithEvents cmdDel As System.Windows.Forms.Button
    Public WithEvents cmdAddUser As System.Windows.Forms.Button
    Public WithEvents lstUsers As System.Windows.Forms.ListBox
    Public WithEvents txtSharedDBPath As System.Windows.Forms.TextBox
    Public WithEvents txtOwner As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdAbort As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkSilentStart = New System.Windows.Forms.CheckBox
        Me.txtDatapath = New System.Windows.Forms.TextBox
        Me.optNetworked = New System.Windows.Forms.RadioButton
        Me.cmdReload = New System.Windows.Forms.Button
        Me.txtSharedDBPath = New System.Windows.Forms.TextBox
        Me.txtOwner = New System.Windows.Forms.TextBox
        Me.cmdDatapath = New System.Windows.Forms.Button
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.chkNoSound = New System.Windows.Forms.CheckBox
        Me.cmdPickWav = New System.Windows.Forms.Button
        Me.txtAlarmWav = New System.Windows.Forms.TextBox
        Me.optSingle = New System.Windows.Forms.RadioButton
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.cmdDel = New System.Windows.Forms.Button
        Me.cmdAddUser = New System.Windows.Forms.Button
        Me.lstUsers = New System.Windows.Forms.ListBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdAbort = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkSilentStart
        '
        Me.chkSilentStart.BackColor = System.Drawing.SystemColors.Control
        Me.chkSilentStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSilentStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSilentStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSilentStart.Location = New System.Drawing.Point(71, 48)
        Me.chkSilentStart.Name = "chkSilentStart"
        Me.chkSilentStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSilentStart.Size = New System.Drawing.Size(389, 29)
        Me.chkSilentStart.TabIndex = 22
        Me.chkSilentStart.Text = "Silent startup (Show reminders, but not event list)"
        Me.ToolTip1.SetToolTip(Me.chkSilentStart, "If you set this option you have to right-click the RMP icon in the system tray to" & _
                " bring up the main screen.")
        Me.chkSilentStart.UseVisualStyleBackColor = False
        '
        'txtDatapath
        '
        Me.txtDatapath.AcceptsReturn = True
        Me.txtDatapath.BackColor = System.Drawing.SystemColors.Window
        Me.txtDatapath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDatapath.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDatapath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDatapath.Location = New System.Drawing.Point(102, 12)
        Me.txtDatapath.MaxLength = 0
        Me.txtDatapath.Name = "txtDatapath"
        Me.txtDatapath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDatapath.Size = New System.Drawing.Size(358, 23)
        Me.txtDatapath.TabIndex = 19
        Me.txtDatapath.Text = "Events.xml"
        Me.ToolTip1.SetToolTip(Me.txtDatapath, "This is the folder where the program will store your data.")
        '
        'optNetworked
        '
        Me.optNetworked.BackColor = System.Drawing.SystemColors.Control
        Me.optNetworked.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNetworked.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNetworked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNetworked.Location = New System.Drawing.Point(273, 153)
        Me.optNetworked.Name = "optNetworked"
        Me.optNetworked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNetworked.Size = New System.Drawing.Size(143, 21)
        Me.optNetworked.TabIndex = 13
        Me.optNetworked.TabStop = True
        Me.optNetworked.Text = "Networked"
        Me.ToolTip1.SetToolTip(Me.optNetworked, "You can share events on a LAN")
        Me.optNetworked.UseVisualStyleBackColor = False
        '
        'cmdReload
        '
        Me.cmdReload.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReload.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReload.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReload.Location = New System.Drawing.Point(345, 135)
        Me.cmdReload.Name = "cmdReload"
        Me.cmdReload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReload.Size = New System.Drawing.Size(74, 27)
        Me.cmdReload.TabIndex = 26
        Me.cmdReload.Text = "Reload"
        Me.ToolTip1.SetToolTip(Me.cmdReload, "If you change the shared folder, you'll need to reload the user list.")
        Me.cmdReload.UseVisualStyleBackColor = True
        '
        'txtSharedDBPath
        '
        Me.txtSharedDBPath.AcceptsReturn = True
        Me.txtSharedDBPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtSharedDBPath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSharedDBPath.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSharedDBPath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSharedDBPath.Location = New System.Drawing.Point(7, 47)
        Me.txtSharedDBPath.MaxLength = 0
        Me.txtSharedDBPath.Name = "txtSharedDBPath"
        Me.txtSharedDBPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSharedDBPath.Size = New System.Drawing.Size(316, 23)
        Me.txtSharedDBPath.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtSharedDBPath, "If you are running a networked version, you must specify the shared data path.   A" & _
                "ll RMP users must have write access.")
        '
        'txtOwner
        '
        Me.txtOwner.AcceptsReturn = True
        Me.txtOwner.BackColor = System.Drawing.SystemColors.Window
        Me.txtOwner.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOwner.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOwner.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOwner.Location = New System.Drawing.Point(46, 89)
        Me.txtOwner.MaxLength = 12
        Me.txtOwner.Name = "txtOwner"
        Me.txtOwner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOwner.Size = New System.Drawing.Size(65, 23)
        Me.txtOwner.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtOwner, "A short name to identify the user on the network (e.g. Dad, Fred, etc)")
        '
        'cmdDatapath
        '
        Me.cmdDatapath.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDatapath.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDatapath.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDatapath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDatapath.Location = New System.Drawing.Point(468, 12)
        Me.cmdDatapath.Name = "cmdDatapath"
        Me.cmdDatapath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDatapath.Size = New System.Drawing.Size(42, 23)
        Me.cmdDatapath.TabIndex = 18
        Me.cmdDatapath.Text = ". . ."
        Me.cmdDatapath.UseVisualStyleBackColor = True
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.chkNoSound)
        Me.Frame3.Controls.Add(Me.cmdPickWav)
        Me.Frame3.Controls.Add(Me.txtAlarmWav)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(17, 83)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(494, 61)
        Me.Frame3.TabIndex = 14
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "WAV file for alarms"
        '
        'chkNoSound
        '
        Me.chkNoSound.BackColor = System.Drawing.SystemColors.Control
        Me.chkNoSound.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNoSound.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNoSound.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNoSound.Location = New System.Drawing.Point(378, 16)
        Me.chkNoSound.Name = "chkNoSound"
        Me.chkNoSound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoSound.Size = New System.Drawing.Size(111, 34)
        Me.chkNoSound.TabIndex = 17
        Me.chkNoSound.Text = "No Sounds"
        Me.chkNoSound.UseVisualStyleBackColor = False
        '
        'cmdPickWav
        '
        Me.cmdPickWav.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickWav.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPickWav.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickWav.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickWav.Location = New System.Drawing.Point(336, 20)
        Me.cmdPickWav.Name = "cmdPickWav"
        Me.cmdPickWav.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPickWav.Size = New System.Drawing.Size(36, 25)
        Me.cmdPickWav.TabIndex = 16
        Me.cmdPickWav.Text = ". . ."
        Me.cmdPickWav.UseVisualStyleBackColor = True
        '
        'txtAlarmWav
        '
        Me.txtAlarmWav.AcceptsReturn = True
        Me.txtAlarmWav.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlarmWav.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlarmWav.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAlarmWav.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlarmWav.Location = New System.Drawing.Point(12, 21)
        Me.txtAlarmWav.MaxLength = 0
        Me.txtAlarmWav.Name = "txtAlarmWav"
        Me.txtAlarmWav.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlarmWav.Size = New System.Drawing.Size(318, 23)
        Me.txtAlarmWav.TabIndex = 15
        Me.txtAlarmWav.Text = "alarm.wav"
        '
        'optSingle
        '
        Me.optSingle.BackColor = System.Drawing.SystemColors.Control
        Me.optSingle.Checked = True
        Me.optSingle.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSingle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSingle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSingle.Location = New System.Drawing.Point(125, 153)
        Me.optSingle.Name = "optSingle"
        Me.optSingle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSingle.Size = New System.Drawing.Size(106, 21)
        Me.optSingle.TabIndex = 12
        Me.optSingle.TabStop = True
        Me.optSingle.Text = "Single User"
        Me.optSingle.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdReload)
        Me.Frame2.Controls.Add(Me.cmdDel)
        Me.Frame2.Controls.Add(Me.cmdAddUser)
        Me.Frame2.Controls.Add(Me.lstUsers)
        Me.Frame2.Controls.Add(Me.txtSharedDBPath)
        Me.Frame2.Controls.Add(Me.txtOwner)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 188)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(503, 174)
        Me.Frame2.TabIndex = 5
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Network Settings (Specify path first, click Reload, then add your ID)"
        Me.Frame2.Visible = False
        '
        'cmdDel
        '
        Me.cmdDel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDel.Location = New System.Drawing.Point(426, 135)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDel.Size = New System.Drawing.Size(69, 27)
        Me.cmdDel.TabIndex = 25
        Me.cmdDel.Text = "Delete"
        Me.cmdDel.UseVisualStyleBackColor = True
        '
        'cmdAddUser
        '
        Me.cmdAddUser.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddUser.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddUser.Location = New System.Drawing.Point(117, 88)
        Me.cmdAddUser.Name = "cmdAddUser"
        Me.cmdAddUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddUser.Size = New System.Drawing.Size(63, 24)
        Me.cmdAddUser.TabIndex = 24
        Me.cmdAddUser.Text = "Add"
        Me.cmdAddUser.UseVisualStyleBackColor = True
        '
        'lstUsers
        '
        Me.lstUsers.BackColor = System.Drawing.SystemColors.Window
        Me.lstUsers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstUsers.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUsers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstUsers.ItemHeight = 16
        Me.lstUsers.Location = New System.Drawing.Point(345, 22)
        Me.lstUsers.Name = "lstUsers"
        Me.lstUsers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstUsers.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstUsers.Size = New System.Drawing.Size(146, 100)
        Me.lstUsers.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(186, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(140, 35)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Click ADD once your ID is set."
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(194, 24)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Path to shared data folder:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(28, 24)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "ID:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Location = New System.Drawing.Point(12, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(311, 39)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "The ID MUST be unique to each copy of RMP using the shared folder (above)"
        '
        'cmdAbort
        '
        Me.cmdAbort.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbort.Location = New System.Drawing.Point(16, 372)
        Me.cmdAbort.Name = "cmdAbort"
        Me.cmdAbort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbort.Size = New System.Drawing.Size(81, 33)
        Me.cmdAbort.TabIndex = 1
        Me.cmdAbort.Text = "&Cancel"
        Me.cmdAbort.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(432, 372)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(84, 20)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Data path:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(522, 417)
        Me.Controls.Add(Me.chkSilentStart)
        Me.Controls.Add(Me.txtDatapath)
        Me.Controls.Add(Me.cmdDatapath)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.optNetworked)
        Me.Controls.Add(Me.optSingle)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cmdAbort)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.Label4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reminder Options"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
End Namespace
