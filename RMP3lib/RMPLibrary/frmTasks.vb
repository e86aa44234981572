' Keeps a to-do list in a list box and saves it as tasklist.xml in the configured data folder.
' LoadTasks fills the list, turning a legacy tasklist.dat (one task per line) into the XML file
' the first time no XML file exists. Each add, change or delete rewrites the whole XML file
' through SaveTasks. Closing the form only hides it and stores its window settings, so the same
' instance is shown again. Printing builds a numbered text listing and remembers the printer the
' user picked.
Option Strict Off
Option Explicit On

Imports SJVars.clsShared

Namespace RMPLibrary
Friend Class frmTasks
	 Inherits System.Windows.Forms.Form
	 Const Modulename As String = "frmTasks"

	''' <summary>
	''' Print helper used only by cmd_print_Click to send the numbered listing through
	''' PrintDocument1.
	''' </summary>
	Private cPrinting As New Lorbeto.clsPrint

    ''' <summary>
    ''' Reloads from disk before counting, so the count reflects the saved file, and the reload
    ''' clears and refills lst_tasks, dropping the current selection.
    ''' </summary>
    Public ReadOnly Property TaskCount() As Integer
        Get
            LoadTasks()
            TaskCount = lst_tasks.Items.Count
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the file from scratch: the XML header, the root element, one DETAILS element per
    ''' list item in list order, then the closing tags. Any error is logged and execution resumes at
    ''' the next statement, so one failed write does not stop the rest.
    ''' </summary>
    Public Sub SaveTasks()
        On Error GoTo ErrNextModule

        Dim TasksFile As String
        Dim i As Integer
        Dim TaskLine As String

        ' Falls back to DataPath when no "Datapath" setting exists; LoadTasks and the backup code
        ' build the same path.
        TasksFile = System.IO.Path.Combine(cSettings.sGet("Datapath", DataPath), "tasklist.xml")

        ' Erasing first means the appends below start from an empty file rather than adding to the
        ' old task list.
        cFile.EraseFile(TasksFile)
        cFile.AppendToTextFile(TasksFile, cHtml.XMLHeader, False)

        cFile.AppendToTextFile(TasksFile, "<RMP2>", False)
        cFile.AppendToTextFile(TasksFile, vbTab & "<TASK>", False)

        For i = 0 To lst_tasks.Items.Count - 1
            TaskLine = vbTab & vbTab & "<DETAILS>" & lst_tasks.Items.Item(i).ToString & "</DETAILS>"
            cFile.AppendToTextFile(TasksFile, TaskLine, False)
        Next

        cFile.AppendToTextFile(TasksFile, vbTab & "</TASK>", False)
        cFile.AppendToTextFile(TasksFile, "</RMP2>", False)

        ' With no tasks, the file just written is removed, so an empty list leaves no tasklist.xml
        ' on disk.
        If lst_tasks.Items.Count = 0 Then
            cFile.EraseFile(TasksFile)
        End If

' Reached normally with Err.Number at 0, which just falls through; after an error it logs and
' resumes with the statement after the one that failed.
ErrNextModule:
        If Err.Number <> 0 Then
            cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
            Resume Next
        End If
    End Sub

    Private Sub cmd_add_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_add.Click
        Dim NewTask As String

        Try
            NewTask = InputBox("Enter a to-do item:", "Enter a task")
            ' Cancel returns an empty string, and trimming also rejects entries made only of
            ' spaces; a valid task goes to the end of the list and is saved at once.
            If NewTask.Trim <> "" Then
                lst_tasks.Items.Add(NewTask)
                SaveTasks()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try


    End Sub

    ''' <summary>
    ''' Replaces the selected task by removing it and appending the edited text, so a changed task
    ''' moves to the bottom of the list.
    ''' </summary>
    Private Sub cmd_change_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_change.Click
        On Error GoTo ErrNextModule
        Dim ChangedTask As String

        If lst_tasks.SelectedIndex = -1 Then
            MsgBox("Please select a task first")
            Exit Sub
        End If

        ' Pre-fills the box with lst_tasks.Text, the selected task's text.
        ChangedTask = InputBox("", "Change Task", lst_tasks.Text)

        ' Only an empty result, such as from Cancel, is rejected; unlike adding, spaces alone are
        ' kept.
        If ChangedTask <> "" Then
            lst_tasks.Items.RemoveAt(lst_tasks.SelectedIndex)
            lst_tasks.Items.Add(ChangedTask)
            SaveTasks()
        End If
ErrNextModule:
        If Err.Number <> 0 Then
            cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
            Resume Next
        End If
    End Sub

    Private Sub cmd_delete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_delete.Click
        On Error GoTo ErrNextModule

        If lst_tasks.SelectedIndex = -1 Then
            MsgBox("Please select a task first")
            Exit Sub
        End If

        lst_tasks.Items.RemoveAt(lst_tasks.SelectedIndex)
        SaveTasks()

        ' Reselects the first task so change and delete have a target; on an empty list the
        ' selection stays at -1.
        If lst_tasks.Items.Count > 0 Then lst_tasks.SelectedIndex = 0

ErrNextModule:
        If Err.Number <> 0 Then
            cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
            Resume Next
        End If
    End Sub

    Private Sub Cmd_exit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_exit.Click
        HideForm()
    End Sub

    Private Sub cmd_print_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_print.Click
        On Error GoTo ErrNextModule
        Dim sPrintout As New System.Text.StringBuilder
        Dim i As Integer

        ' Restores the last printer used before showing the dialog, so the user's choice persists
        ' between sessions.
        If cSettings.sGet("TaskPrinter", "") <> "" Then
            PrintDialog1.PrinterSettings.PrinterName = cSettings.sGet("TaskPrinter", PrintDialog1.PrinterSettings.PrinterName)
        End If

        With PrintDialog1
            If .ShowDialog = DialogResult.OK Then
                cSubs.BusyMouse()

                ' The printer name is stored as soon as the dialog is confirmed, before printing
                ' is attempted.
                cSettings.sSet("TaskPrinter", .PrinterSettings.PrinterName)

                sPrintout.Append(vbCrLf)
                sPrintout.Append("Printed " & Now())
                sPrintout.Append(vbCrLf)
                sPrintout.Append(vbCrLf)

                For i = 0 To lst_tasks.Items.Count - 1
                    ' Numbering starts at 1, so item 0 prints as "1) " followed by its text.
                    sPrintout.Append((i + 1) & ") " & lst_tasks.Items.Item(i).ToString & vbCrLf)
                Next

                cPrinting.PrintText(PrintDocument1, sPrintout.ToString)

                cSubs.NormalMouse()

            End If
        End With

' Reached both after a normal run and on any error; errors are not logged here, only the mouse
' cursor is restored before the method exits.
ErrNextModule:
        cSubs.NormalMouse()
        'Give no error feedback to the user
    End Sub

    Private Sub frmTasks_FormClosing(ByVal sender As Object, _
                                     ByVal e As FormClosingEventArgs) _
                                     Handles Me.FormClosing
        HideForm()
        ' Cancelling the close keeps the form instance alive so it can be shown again; HideForm
        ' has already stored its window settings.
        e.Cancel = True
    End Sub

    Private Sub frmTasks_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrNextModule

        Icon = My.Resources.RMP_Main_ICO
        cSettings.ReadWindowSettings("Tasks", Me, True)

        ' Window settings are read first, then the list is filled from disk.
        LoadTasks()

ErrNextModule:
        If Err.Number <> 0 Then
            cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
            Resume Next
        End If
    End Sub

    Private Sub LoadTasks()

        On Error GoTo ErrNextModule

        Dim aTasks() As String
        Dim i As Integer
        Dim infile As Integer
        Dim TaskFile As String
        Dim TasksFileXML As String
        Dim sText As String = ""

        lst_tasks.Items.Clear()

        TaskFile = System.IO.Path.Combine(cSettings.sGet("Datapath", DataPath), "tasklist.dat")
        TasksFileXML = System.IO.Path.Combine(cSettings.sGet("Datapath", DataPath), "tasklist.xml")

        ' The legacy file is used only when no XML file exists; its lines are read in order, then
        ' the legacy file is erased and SaveTasks writes the XML, so this conversion runs once.
        If cFile.FileExists(TaskFile) = True And cFile.FileExists(TasksFileXML) = False Then
            infile = FreeFile()
            FileOpen(infile, TaskFile, OpenMode.Input)
            Do While Not EOF(infile)
                sText = LineInput(infile)
                lst_tasks.Items.Add(sText)
            Loop
            FileClose(infile)
            If lst_tasks.Items.Count > 0 Then lst_tasks.SelectedIndex = 0

            cFile.EraseFile(TaskFile)
            SaveTasks()
        Else
            cFile.ReadTextFile(TasksFileXML, sText)
            ReDim aTasks(1)

            cHtml.ExtractXMLArray(sText, "<TASK>", "</TASK>", "</DETAILS>", aTasks)

            For i = 0 To UBound(aTasks)
                ' Only pieces containing a DETAILS tag become tasks, compared case-insensitively,
                ' so any trailing text outside the tags is skipped.
                If InStr(1, aTasks(i), "<DETAILS>", CompareMethod.Text) > 0 Then
                    lst_tasks.Items.Add(cHtml.ExtractBetweenTags(aTasks(i), "<DETAILS>", "</DETAILS>"))
                End If
            Next
        End If
ErrNextModule:
        If Err.Number <> 0 Then
            cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
            Resume Next
        End If
    End Sub

    Private Sub HideForm()
        ' Uses the same "Tasks" key that frmTasks_Load reads back with ReadWindowSettings.
        cSettings.StoreWindowSettings("Tasks", Me)
        Me.Hide()

    End Sub
End Class
End Namespace
