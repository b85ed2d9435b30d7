' A hidden Windows CE message window that passes messages to the Inventario form. A WM_APP message
' sends its WParam as an integer to RespondToMessage, and a WM_COMMAND whose WParam matches
' IDM_RESUME calls ReInit. Every message then goes to the base handler.
Imports Microsoft.WindowsCE.Forms

Public Class MsgWindow
    Inherits MessageWindow

    Public Const WM_APP As Integer = &H8000
    Public Const WM_USER As Integer = &H400

    Public Const WM_COMMAND As Integer = &H111

    Dim IDM_RESUME As IntPtr
    Dim IDM_SUSPEND As IntPtr

    Dim msgform As Inventario

    Public Sub New(ByVal msgform As Inventario)
        Me.msgform = msgform
    End Sub

    Protected Overrides Sub WndProc(ByRef msg As Microsoft.WindowsCE.Forms.Message)
        Select Case msg.Msg
            Case WM_APP
                msgform.RespondToMessage(msg.WParam.ToInt32)
            Case WM_COMMAND
                If msg.WParam = IDM_RESUME Then
                    msgform.ReInit()
                End If
        End Select
        MyBase.WndProc(msg)
    End Sub
End Class
