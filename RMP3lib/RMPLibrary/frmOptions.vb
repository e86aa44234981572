' Runs a modal options dialog for the user's settings and the shared user list. Load fills the
' controls from cSettings: single or networked mode, owner ID, data path, alarm WAV, and the sound
' and silent-start flags. Save checks the input, stores it back, renames owner records through
' DBEvents, raises SaveSettings and then marks modRMP as initialised. Both Save and Cancel only
' hide the form, so callers read DialogResult and Abort afterwards. The shared user list is a text
' file named RMPShared.ini in the shared data path, holding one ID per line, and lstUsers is read
' from it and written to it.
Option Explicit On

Imports SJVars.clsShared
Imports RMP3lib.RMPLibrary.modRMP

Namespace RMPLibrary
Friend Class frmOptions
	Inherits System.Windows.Forms.Form

    Private Const Modulename As String = "frmOptions"

    ''' <summary>
    ''' Set True by Cancel or by a title-bar close while no DialogResult is set, and set False only
    ''' once Save gets past the owner check.
    ''' </summary>
    Public Abort As Boolean

    ''' <summary>
    ''' Raised after every value has been stored, so handlers read the new settings from cSettings.
    ''' </summary>
    Public Event SaveSettings()


    Private Sub cmdAbort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbort.Click
        ' Any error is logged and the next line runs, so the form is still hidden.
        On Error GoTo Err_cmdAbort_Click
        Abort = True
        ' DialogResult is set before Hide so that FormClosing sees a value other than None.
        DialogResult = DialogResult.Cancel
        Me.Hide()
        System.Windows.Forms.Application.DoEvents()
        Exit Sub
Err_cmdAbort_Click:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdAddUser_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddUser.Click
        If Trim(Me.txtOwner.Text) = "" Then
            MsgBox("You need to enter an ID before you can add it")
            Exit Sub
        End If
        If Trim(txtSharedDBPath.Text) = "" Then
            MsgBox("You need to supply the shared data path before you can add users to it.")
            Exit Sub
        End If

        ' The list is reloaded first so that IDs added through the file since the last read are
        ' kept when it is written back.
        ReadSharedIni()

        ' The loop runs backwards so RemoveAt doesn't shift indices it has yet to visit. Every
        ' match is removed, so re-adding an ID moves it to the end instead of duplicating it:
        ' [a,b,a] plus a becomes [b,a].
        For i As Integer = lstUsers.Items.Count - 1 To 0 Step -1
            If cText.StringsEqual(lstUsers.Items(i).ToString, txtOwner.Text) Then
                lstUsers.Items.RemoveAt(i)
            End If
        Next
        ' The text is added as typed, untrimmed.
        lstUsers.Items.Add(txtOwner.Text)
        WriteSharedIni()

    End Sub

    Private Sub cmdDatapath_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDatapath.Click
        Dim strFile As String
        ' The picker opens at the current DataPath, and an empty result means nothing was chosen.
        strFile = cFileSel.GetPath(modRMP.DataPath, "Select the storage path for your data files", True)
        If strFile <> "" Then
            Me.txtDatapath.Text = strFile
            ' The folder is created as soon as it is picked, even if Save is never pressed.
            cFile.MkMissingDir(strFile)
        End If

    End Sub

    Private Sub cmdDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDel.Click
        If lstUsers.SelectedItems.Count > 0 Then
            If MsgBox("Are you sure you want to remove these users?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' This loop also runs backwards so that removals keep the remaining indices valid
                ' when several items are selected.
                For i As Integer = lstUsers.Items.Count - 1 To 0 Step -1
                    If lstUsers.GetSelected(i) Then
                        lstUsers.Items.RemoveAt(i)
                    End If
                Next
                WriteSharedIni()
            End If
        End If
    End Sub

    Private Sub cmdHomePage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        cWWW.WebSiteVisit("http://www.reminder-software.example/RMP3.html")
    End Sub

    Private Sub cmdPickWav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPickWav.Click
        Dim strFile As String
        ' A chosen name that doesn't exist is ignored without a message.
        strFile = cFileSel.AskForFilename("Select a WAV file", CurDir(), "*.wav")
        If strFile <> "" Then
            If cFile.FileExists(strFile) Then
                Me.txtAlarmWav.Text = strFile
            End If
        End If
    End Sub

    Private Sub cmdReload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReload.Click
        ' Reads from the path now typed in txtSharedDBPath, which may differ from the saved one.
        ReadSharedIni()
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error GoTo Err_cmdSave_Click
        If optNetworked.Checked Then
            ' The trailing slash is added only in networked mode; in single mode the path is
            ' stored as typed.
            txtSharedDBPath.Text = cFile.AddSlashIfMissing(txtSharedDBPath.Text)
        End If
        ' A missing WAV turns sound off instead of blocking the save.
        If Not cFile.FileExists(txtAlarmWav.Text) Then
            If Not chkNoSound.Checked Then
                MsgBox("Cannot find specified WAV file. Sounds disabled.")
                chkNoSound.CheckState = CheckState.Checked
            End If
        End If
        If Trim(Me.txtOwner.Text) = "" Then
            MsgBox("You must specify a user ID")
            ' Leaves before DialogResult is set, so the dialog stays open, though the sound and
            ' path changes above have already been made to the controls.
            Exit Sub
        Else
            If Me.chkSilentStart.Checked = True Then
                cSettings.sSet("SilentStart", True)
            Else
                cSettings.sSet("SilentStart", False)
            End If
            Abort = False
            cSettings.sSet("SharedDataPath", txtSharedDBPath.Text)
            If Me.optSingle.Checked = True Then
                cSettings.sSet("Owner", "Single")
                DBEvents.SetAllToSingleUser()
            Else
                ' With no saved owner this is "Single". Example: saved "ann" and new "bob" renames
                ' ann to bob, then Single to bob, so records from either source end up under bob.
                Dim Original As String = cSettings.sGet("Owner", "Single")
                If Original <> txtOwner.Text Then
                    DBEvents.RenameOwner(Original, txtOwner.Text)
                End If
                DBEvents.RenameOwner("Single", txtOwner.Text)
                cSettings.sSet("Owner", txtOwner.Text)
            End If
            cSettings.sSet("Networked", optNetworked.Checked)
            ' The data path is stored without a trailing slash, unlike the shared path.
            Me.txtDatapath.Text = cFile.RemoveSlashFromEnd(txtDatapath.Text)
            cSettings.sSet("DataPath", txtDatapath.Text)
            ' The module value is updated too, so the rest of the program uses the new path at
            ' once.
            modRMP.DataPath = txtDatapath.Text
            cSettings.sSet("WavFile", txtAlarmWav.Text)
            If chkNoSound.Checked Then
                cSettings.sSet("NoSounds", True)
            Else
                cSettings.sSet("NoSounds", False)
            End If
            RaiseEvent SaveSettings()
            ' Set only after a save that passed validation.
            modRMP.Initialised = True
        End If
        DialogResult = DialogResult.OK
        Me.Hide()
        System.Windows.Forms.Application.DoEvents()
        Exit Sub
Err_cmdSave_Click:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub frmOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_frmOptions_Load
        ' The default is the folder of DBFilename.
        txtSharedDBPath.Text = cFile.AddSlashIfMissing(cSettings.sGet("SharedDataPath", cFile.PathOnly(modRMP2Constants.DBFilename)))
        Me.txtOwner.Text = cSettings.sGet("Owner", "Not Set")
        ' The user file is read only in networked mode, and checking optNetworked also shows
        ' Frame2 through its handler.
        If cSettings.sGet("Networked", False) Then
            optNetworked.Checked = True
            ReadSharedIni()
        Else
            optSingle.Checked = True
        End If
        Me.txtDatapath.Text = cSettings.sGet("DataPath", modRMP.DataPath)
        ' The default is alarm.wav next to the application.
        Me.txtAlarmWav.Text = cSettings.sGet("WavFile", IO.Path.Combine(My.Application.Info.DirectoryPath, "alarm.wav"))
        ' NoSounds defaults to True, so sound stays off until it is configured.
        If cSettings.sGet("NoSounds", True) Then
            chkNoSound.CheckState = CheckState.Checked
        Else
            chkNoSound.CheckState = CheckState.Unchecked
        End If
        If cSettings.sGet("SilentStart", False) Then
            chkSilentStart.CheckState = CheckState.Checked
        Else
            chkSilentStart.CheckState = CheckState.Unchecked
        End If
        cFormFont.SetFormFont(Me, cFormFont.DefaultUIFont.Name, cFormFont.DefaultUIFont.Size)
        Exit Sub
Err_frmOptions_Load:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub frmOptions_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing from the title bar counts as cancelling. Save and Cancel set DialogResult before
        ' they hide the form, since Mono ends their dialog with UserClosing too.
        If eventArgs.CloseReason = System.Windows.Forms.CloseReason.UserClosing And DialogResult = DialogResult.None Then
            Abort = True
        End If
    End Sub

    Private Sub optNetworked_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optNetworked.CheckedChanged
        ' Checked is reached by late binding on the Object sender. Both option buttons raise
        ' CheckedChanged, and only the one becoming checked acts.
        If eventSender.Checked Then
            Frame2.Visible = True
        End If
    End Sub

    Private Sub optSingle_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSingle.CheckedChanged
        If eventSender.Checked Then
            Frame2.Visible = False
        End If
    End Sub

    Private Sub WriteSharedIni()
        Dim strFile As String = BuildSharedIni()
        Dim sb As New Text.StringBuilder
        For i As Integer = 0 To lstUsers.Items.Count - 1
            ' Every ID, the last included, ends with a newline.
            sb.Append(lstUsers.Items.Item(i).ToString & vbNewLine)
        Next
        cFile.WriteTextFile(strFile, sb.ToString, False)
    End Sub

    Private Sub ReadSharedIni()
        On Error GoTo Err_ReadSharedIni
        Dim strUserList As String = "", strIniFile As String
        strIniFile = BuildSharedIni()
        cFile.ReadTextFile(strIniFile, strUserList)
        ' Any failure in the read or the fill is logged and skipped by the handler below.
        modRMPSubs.FillUserList(strUserList, lstUsers, True)
        System.Windows.Forms.Application.DoEvents()
        Exit Sub
Err_ReadSharedIni:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Function BuildSharedIni() As String
        ' The path is rebuilt from the textbox on each call, so unsaved edits to the shared path
        ' change where reads and writes go.
        Return cFile.AddSlashIfMissing(txtSharedDBPath.Text) & "RMPShared.ini"
    End Function

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
End Namespace
