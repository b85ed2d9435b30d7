' Stand-in for Microsoft.WindowsCE.Forms, the device's message window. Nothing on this machine sends
' it the scanner's messages: whatever holds a MessageWindow hands them to its WndProc.
Namespace Microsoft.WindowsCE.Forms
    Public Structure Message
        Public Msg As Integer
        Public WParam As IntPtr
    End Structure

    Public Class MessageWindow
        Protected Overridable Sub WndProc(ByRef m As Message)
        End Sub
    End Class
End Namespace
