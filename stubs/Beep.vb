' Stand-in for BCD.Beep, the terminal's sound. There is no device to play on here, so Play makes no
' sound, and a .wav missing from this machine does not stop the program.
Namespace BCD.Beep
    Public Class Sound
        Public Sub New(ByVal path As String)
        End Sub

        Public Sub Play()
        End Sub
    End Class
End Namespace
