' Stand-in for the maker's SJVars library (which can't be had), written from its callers.
Namespace SJVars

    Public Class clsGetDate

        ' Asks for a date in a small modal dialog; returns Nothing (Date.MinValue) when cancelled.
        Public Function GetDate(sPrompt As String, dStart As Date) As Date
            Using frm As New frmGetDate(sPrompt, dStart)
                If frm.ShowDialog() = DialogResult.OK Then Return frm.dtpDate.Value.Date
            End Using
            Return Nothing
        End Function
    End Class

    ' The date picker; with a time format (Lorbeto's clsGetTime) it picks a time of day instead.
    Friend Class frmGetDate
        Inherits Form

        Friend lblPrompt As New Label
        Friend dtpDate As New DateTimePicker
        Friend cmdOK As New Button
        Friend cmdCancel As New Button

        Public Sub New(sPrompt As String, dStart As Date, Optional sTimeFormat As String = "")
            Text = "Date"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            ClientSize = New Size(260, 110)

            lblPrompt.Text = sPrompt
            lblPrompt.SetBounds(10, 10, 240, 20)
            dtpDate.Format = DateTimePickerFormat.Short
            If sTimeFormat <> "" Then
                Text = "Time"
                dtpDate.Format = DateTimePickerFormat.Custom
                dtpDate.CustomFormat = sTimeFormat
                dtpDate.ShowUpDown = True
            End If
            dtpDate.SetBounds(10, 35, 240, 24)
            If dStart >= dtpDate.MinDate AndAlso dStart <= dtpDate.MaxDate Then dtpDate.Value = dStart Else dtpDate.Value = Today
            cmdOK.Text = "OK"
            cmdOK.DialogResult = DialogResult.OK
            cmdOK.SetBounds(90, 75, 75, 25)
            cmdCancel.Text = "Cancel"
            cmdCancel.DialogResult = DialogResult.Cancel
            cmdCancel.SetBounds(175, 75, 75, 25)

            Controls.AddRange(New Control() {lblPrompt, dtpDate, cmdOK, cmdCancel})
            AcceptButton = cmdOK
            CancelButton = cmdCancel
        End Sub
    End Class

End Namespace
