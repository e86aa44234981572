' Stand-in for the maker's Lorbeto library, written from its callers.
Namespace Lorbeto
    ''' <summary>Asks the user for a time of day.</summary>
    Public Class clsGetTime
        Private ReadOnly cLog As SJVars.clsLog

        Public Sub New(log As SJVars.clsLog)
            cLog = log
        End Sub

        ''' <summary>Returns today's date plus the picked time, or Nothing when cancelled.</summary>
        Public Function GetTime(start As Date, flag As Boolean, prompt As String) As Date
            Using frm As New frmGetTime(prompt, Today.Add(start.TimeOfDay))
                If frm.ShowDialog() = DialogResult.OK Then
                    Return Today.Add(frm.dtpTime.Value.TimeOfDay)
                End If
            End Using
            Return Nothing
        End Function
    End Class

    ''' <summary>Small modal time picker used by clsGetTime.</summary>
    Public Class frmGetTime
        Inherits Form

        Friend lblPrompt As Label
        Friend dtpTime As DateTimePicker
        Friend cmdOK As Button
        Friend cmdCancel As Button

        Public Sub New(prompt As String, start As Date)
            Text = "Time"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False
            ClientSize = New Size(260, 110)
            lblPrompt = New Label With {.Text = prompt, .Location = New Point(10, 10), .Size = New Size(240, 20)}
            dtpTime = New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "HH:mm",
                .ShowUpDown = True, .Location = New Point(10, 35), .Width = 100}
            dtpTime.Value = start
            cmdOK = New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(90, 75), .Width = 75}
            cmdCancel = New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(175, 75), .Width = 75}
            Controls.AddRange(New Control() {lblPrompt, dtpTime, cmdOK, cmdCancel})
            AcceptButton = cmdOK
            CancelButton = cmdCancel
        End Sub
    End Class
End Namespace
