' Stand-in for the maker's Lorbeto library, written from its callers.
Imports System.Drawing.Printing

Namespace Lorbeto
    ''' <summary>Prints plain text across as many pages as needed.</summary>
    Public Class clsPrint
        Private lines() As String
        Private nextLine As Integer
        Private printFont As Font

        Public Sub New()
        End Sub

        Public Sub PrintText(doc As PrintDocument, text As String)
            lines = If(text, "").Replace(vbCrLf, vbLf).Split(ChrW(10))
            nextLine = 0
            printFont = New Font("Arial", 10)
            AddHandler doc.PrintPage, AddressOf OnPrintPage
            Try
                doc.Print()
            Finally
                RemoveHandler doc.PrintPage, AddressOf OnPrintPage
                printFont.Dispose()
            End Try
        End Sub

        Private Sub OnPrintPage(sender As Object, e As PrintPageEventArgs)
            Dim lineHeight As Single = printFont.GetHeight(e.Graphics)
            Dim y As Single = e.MarginBounds.Top
            Do While nextLine < lines.Length
                If y + lineHeight > e.MarginBounds.Bottom AndAlso y > e.MarginBounds.Top Then Exit Do
                e.Graphics.DrawString(lines(nextLine), printFont, Brushes.Black, e.MarginBounds.Left, y)
                y += lineHeight
                nextLine += 1
            Loop
            e.HasMorePages = nextLine < lines.Length
        End Sub
    End Class
End Namespace
