' Edits the quantity of one record in the Inventario table of the SQL Server Compact file
' Invent.sdf, which sits beside the executable. Instance builds the dialog once and reuses it,
' moving its binding to the caller's row on every call. Load fills the text boxes from shared
' values and keeps the starting quantity. Saving writes the new quantity by id, adds the change to
' the rack and inventory totals shown on the Inventario form, then closes the dialog.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection


Public Class InventarioEditViewDialog
    Dim ssceconn As New SqlCeConnection("Data Source= " & GetAppPath() & "Invent.sdf")
    Dim sqlUpdateField As SqlCeCommand = ssceconn.CreateCommand()
    ''' <summary>
    ''' Quantity as it was when the dialog loaded; the save uses it to work out how much the
    ''' quantity changed.
    ''' </summary>
    Dim oldcant As String

    Dim inst As Sql = New Sql()

    Private Shared defaultInstance As InventarioEditViewDialog

    ''' <summary>
    ''' Only the first call creates the form and binds it to bindingSource, so later callers keep
    ''' that first data source. Every call resets the scroll and copies the caller's current
    ''' position.
    ''' </summary>
    Public Shared Function Instance(ByVal bindingSource As BindingSource) As InventarioEditViewDialog
        Cursor.Current = Cursors.WaitCursor
        If defaultInstance Is Nothing Then
            defaultInstance = New InventarioEditViewDialog()
            defaultInstance.InventarioBindingSource.DataSource = bindingSource
        End If
        defaultInstance.CodigoTextBox.Focus()
        defaultInstance.AutoScrollPosition = New Point(0, 0)
        defaultInstance.InventarioBindingSource.Position = bindingSource.Position
        Cursor.Current = Cursors.Default
        Return defaultInstance
    End Function

    Function GetAppPath() As String
        Dim appPath As String

        ' Get .exe path and add backslash at the end. 
        appPath = Path.GetDirectoryName( _
            Assembly.GetExecutingAssembly().Location) & "\"

        Return appPath
    End Function

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Input that is not numeric leaves the database and totals untouched and returns focus to
        ' the quantity box.
        If IsNumeric(CantidadTextBox.Text) Then
            If ssceconn.State = ConnectionState.Closed Then ssceconn.Open()

            sqlUpdateField.CommandText = "UPDATE Inventario SET Cantidad = @cantidad WHERE id = @id"
            ' The same command object is reused on every save, so parameters from the previous
            ' save must be removed first.
            sqlUpdateField.Parameters.Clear()
            sqlUpdateField.Parameters.AddWithValue("@cantidad", CantidadTextBox.Text)
            sqlUpdateField.Parameters.AddWithValue("@id", sID)
            sqlUpdateField.ExecuteNonQuery()

            Dim newval As Integer

            ' Example: loaded with 5 and saved as 8 gives newval 3, so both totals rise by 3;
            ' saving 2 instead gives -3.
            newval = Val(CantidadTextBox.Text) - oldcant

            iRackGlobal = iRackGlobal + newval
            Inventario.LblTRack.Text = iRackGlobal
            inst.updateUbica(tramo, iRackGlobal)

            iInvtGlobal = iInvtGlobal + newval
            Inventario.lblTinvt.Text = iInvtGlobal
            'No hace falta actualizar aqui, lo hace el ver listado detalles


            If ssceconn.State = ConnectionState.Open Then ssceconn.Close()

            flagControl = False
            sQty = CantidadTextBox.Text
            Me.Close()
        Else
            MsgBox("Indique un numero en la cantidad!")
            CantidadTextBox.Focus()
        End If

    End Sub

    Private Sub InventarioEditViewDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CodigoTextBox.Text = sCodigo
        UbicacionTextBox.Text = sUbica
        CantidadTextBox.Text = sQty
        oldcant = sQty

        CantidadTextBox.Focus()

    End Sub

End Class
