' Stand-in for the maker's Lorbeto library, written from its callers.
Namespace Lorbeto
    ''' <summary>Message-pumping helpers.</summary>
    Public Class cDelay
        Public Shared Sub DoEvents()
            Application.DoEvents()
        End Sub

        ''' <summary>Waits the given number of seconds while keeping the UI responsive.</summary>
        Public Shared Sub Delay(seconds As Double)
            Dim sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
            Do While sw.Elapsed.TotalSeconds < seconds
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
        End Sub
    End Class
End Namespace
