' Stand-in for the maker's SJVars library (which can't be had), written from its callers.
Namespace SJVars

    Public Class clsFormFont

        Public Sub SetFormFont(frm As Form, sName As String, sngSize As Single)
            If frm Is Nothing Then Exit Sub
            Try
                frm.Font = New Font(sName, sngSize)
            Catch ex As Exception
                clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            End Try
        End Sub

        Public ReadOnly Property DefaultUIFont As Font
            Get
                Return If(SystemFonts.MessageBoxFont, SystemFonts.DefaultFont)
            End Get
        End Property
    End Class

End Namespace
