''' <summary>
''' The values that the screens hand to each other.
''' </summary>
Module Globales
    Public tramo As String
    Public sCodigo As String
    Public sUbica As String
    Public sQty As String
    Public sID As String
    Public sArchivo As String
    Public ruta As String
    Public iRackGlobal As Integer
    Public iInvtGlobal As Integer
    Public flagControl As Boolean
    Public bTerminal As Boolean
End Module
