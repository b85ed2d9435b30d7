' Lists storage locations from the Ubica table in a grid, shows the summed quantity of all of
' them, and lets the user open a location, add one, delete one along with its Inventario lines, or
' export the Inventario table to a text file. Load and every focus or activation refill the grid
' through the table adapter, then recompute the total with fillinvtbyrack when rows are visible.
' One SqlCeConnection field is shared by every database method, each opening it if closed and
' closing it afterwards. Selecting a row passes its values through shared variables before showing
' Inventario, and exporting returns to Main.
Imports System.Data.Sql
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text

Public Class RackPage2
    Public iNextRack As Integer = 0
    Public iCurrentInvt As Integer = 0
    ''' <summary>
    ''' True after a refill that left at least one visible grid row; it decides whether the total is
    ''' recomputed.
    ''' </summary>
    Public FlagDatos As Boolean = False

    ''' <summary>
    ''' Built when the form is created, so Invent.sdf must sit in the executable's own folder.
    ''' </summary>
    Dim ssceconn As SqlCeConnection = New SqlCeConnection("Data Source= " & GetAppPath() & "Invent.sdf")


    Public Function GetAppPath() As String
        ' For example, a Location of \Program Files\Inventarios\Inventarios.exe gives \Program
        ' Files\Inventarios\, with the trailing backslash the database name needs.
        Return System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) + "\"
    End Function

    Private Sub RackPage2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono's DataGrid loses its current row when rows arrive with no add-new row, so the row is
        ' allowed while filling and turned off again: the device's grid never had it.
        UbicaBindingSource.AllowNew = True
        UbicaTableAdapter.Fill(Me.InventDataSet1.Ubica)
        UbicaBindingSource.AllowNew = False

        If Me.DataGrid1.VisibleRowCount > 0 Then
            FlagDatos = True
        Else
            ' With no rows the label is forced to "0" and the sum query is skipped, so iInvtGlobal
            ' keeps whatever value it had before.
            FlagDatos = False
            Me.lblTotalInvt.Text = "0"
        End If

        If FlagDatos Then
            fillinvtbyrack()
        End If
    End Sub

    ''' <summary>
    ''' Runs on both GotFocus and Activated, so coming back from NewRack or Inventario repeats the
    ''' Load refill and also copies the trimmed description from AbreTramo.
    ''' </summary>
    Private Sub RackPage2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Activated
        UbicaBindingSource.AllowNew = True
        UbicaTableAdapter.Fill(Me.InventDataSet1.Ubica)
        UbicaBindingSource.AllowNew = False

        If Me.DataGrid1.VisibleRowCount > 0 Then
            FlagDatos = True
        Else
            FlagDatos = False
            Me.lblTotalInvt.Text = "0"
        End If

        If FlagDatos Then
            fillinvtbyrack()
        End If

        Me.lblDesc.Text = AbreTramo.txtDesc.Text.Trim
    End Sub

    Private Sub fillinvtbyrack()
        Try
            If (ssceconn.State = ConnectionState.Closed) Then
                ssceconn.Open()
            End If

            Dim objCmd As SqlCeCommand = ssceconn.CreateCommand
            ' Sums every Ubica row, not just the selected one; on an empty table SUM yields one
            ' NULL row, the IsDBNull check skips it, and ntotinvt stays 0.
            objCmd.CommandText = "SELECT SUM(Cantidad) as totalInvt FROM Ubica"
            Dim ssceDR As SqlCeDataReader = objCmd.ExecuteReader()

            Dim ntotinvt As Integer
            While ssceDR.Read()
                If Not (IsDBNull(ssceDR.Item("totalInvt"))) Then
                    ' CInt rounds a fractional sum to the nearest integer, halves to even, so 12.5
                    ' becomes 12.
                    ntotinvt = CInt(ssceDR.Item("totalInvt"))
                End If
            End While

            If (ssceconn.State = ConnectionState.Open) Then
                ssceconn.Close()
            End If

            Me.lblTotalInvt.Text = CStr(ntotinvt)
            ' The label and iInvtGlobal always receive the same total.
            iInvtGlobal = ntotinvt

        Catch ex As Exception
            ' On failure the error number and text are shown first, then a generic message, and
            ' the label and iInvtGlobal are left unchanged.
            MsgBox(Err.Number & " " & Err.Description)
            MsgBox("Error al conectar BD", MsgBoxStyle.Critical, "Ubicaciones")
        End Try
    End Sub


    Private Sub btnEndInvt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndInvt.Click

        Dim ssceCmd As SqlCeCommand = New SqlCeCommand
        Dim result As DialogResult
        Dim FlagGuardaUbicacion As Boolean = False

        ' Yes writes three fields per line (Ubicacion,Codigo,Cantidad). No writes only
        ' Codigo,Cantidad.
        result = MessageBox.Show("Guardar archivos por Ubicacion?", "Guarda por Ubicacion/Todo", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        If result = DialogResult.Yes Then
            FlagGuardaUbicacion = True
        End If

        Dim path As String
        ' For example, with sArchivo "a.txt" a terminal writes \StorageCard\INVENTARIOS\a.txt,
        ' otherwise \SDMMC\INVENTARIOS\invta.txt.
        If bTerminal Then
            path = "\StorageCard\INVENTARIOS\" & sArchivo
        Else
            path = "\SDMMC\INVENTARIOS\invt" & sArchivo
        End If

        ' False overwrites any existing file; Encoding.Default uses the device's ANSI code page.
        Dim writer As New StreamWriter(path, False, Encoding.Default)

        If (ssceconn.State = ConnectionState.Closed) Then
            ssceconn.Open()
        End If

        ' Ordering by Ubicacion keeps each location's lines together in both output formats.
        ssceCmd.CommandText = "SELECT * FROM Inventario ORDER BY Ubicacion"

        ssceCmd.Connection = ssceconn
        ssceCmd.CommandType = CommandType.Text

        Dim ssceDR As SqlCeDataReader = ssceCmd.ExecuteReader()

        While ssceDR.Read()

            If Not FlagGuardaUbicacion Then
                writer.Write(ssceDR.Item("Codigo").ToString().Trim() & "," & ssceDR.Item("Cantidad").ToString().Trim())
                writer.WriteLine()
            Else
                writer.Write(ssceDR.Item("Ubicacion").ToString().Trim() & "," & ssceDR.Item("Codigo").ToString().Trim() & "," & ssceDR.Item("Cantidad").ToString().Trim())
                writer.WriteLine()
            End If
        End While

        writer.Close()

        If (ssceconn.State = ConnectionState.Open) Then
            ssceconn.Close()
        End If

        ' Finishing the export leaves this form and returns to Main.
        Me.Hide()
        Main.Show()
    End Sub

    Private Sub btnRack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRack.Click
        ' This form stays open, so its Activated handler refreshes the grid when NewRack closes.
        NewRack.Show()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim ssceCmd As SqlCeCommand = New SqlCeCommand
        Dim result As DialogResult
        Dim sRack As String
        result = MessageBox.Show("Esta seguro de eliminar el rack ? ", "Eliminar Rack", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        If result = DialogResult.Yes Then
            Dim index As Integer
            index = DataGrid1.CurrentRowIndex
            ' Column 0 of the current row holds the location key that both deletes match.
            sRack = CStr(DataGrid1.Item(index, 0))

            If (ssceconn.State = ConnectionState.Closed) Then
                ssceconn.Open()
            End If

            ssceCmd.Connection = ssceconn
            ssceCmd.CommandType = CommandType.Text
            ' The parameter is added once and reused by both statements, since only CommandText
            ' changes between them.
            ssceCmd.Parameters.AddWithValue("@ubicacion", sRack)

            ssceCmd.CommandText = "DELETE FROM Ubica WHERE Ubicacion = @ubicacion"
            ssceCmd.ExecuteNonQuery()

            ssceCmd.CommandText = "DELETE FROM Inventario WHERE Ubicacion = @ubicacion"
            ssceCmd.ExecuteNonQuery()

            ' Update only repaints the grid control; it does not refill the data.
            Me.DataGrid1.Update()
            Me.Focus()

            If (ssceconn.State = ConnectionState.Open) Then
                ssceconn.Close()
            End If
        End If
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' Guards against an empty grid, where there is no current row to read.
        If Me.DataGrid1.VisibleRowCount > 0 Then
            Dim index As Integer

            index = DataGrid1.CurrentRowIndex

            tramo = CStr(DataGrid1.Item(index, 0))

            ' Column 1 goes through CInt, so it must hold a number.
            iRackGlobal = CInt(DataGrid1.Item(index, 1))

            Inventario.Show()
            ' Focus after Show brings Inventario in front of this form.
            Inventario.Focus()
        Else
            MsgBox("Ingrese primero una ubicacion")
        End If
    End Sub
End Class
