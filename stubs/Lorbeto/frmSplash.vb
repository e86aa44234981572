' Stand-in for the maker's Lorbeto library, written from its callers.
Namespace Lorbeto
    ''' <summary>Borderless splash window showing a picture with a status line beneath it.</summary>
    Public Class frmSplash
        Inherits Form

        Public WithEvents lblStatus As Label
        Private picSplash As PictureBox

        Public Sub New(picture As Bitmap)
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.CenterScreen
            ShowInTaskbar = False
            lblStatus = New Label With {.Dock = DockStyle.Bottom, .Height = 20, .TextAlign = ContentAlignment.MiddleCenter}
            picSplash = New PictureBox With {.Dock = DockStyle.Fill, .Image = picture, .SizeMode = PictureBoxSizeMode.CenterImage}
            Dim w As Integer = 400, h As Integer = 250
            If picture IsNot Nothing Then
                w = Math.Max(w, picture.Width)
                h = Math.Max(h, picture.Height + lblStatus.Height)
            End If
            ClientSize = New Size(w, h)
            Controls.Add(picSplash)
            Controls.Add(lblStatus)
        End Sub
    End Class
End Namespace
