Imports System.Data.SqlServerCe

Public Class ABCTramo
    Dim ubica As String
    ''' <summary>
    ''' Runs whenever the form regains focus, e.g. after the summary dialog closes, so the grid is
    ''' refilled; ClearBeforeFill prevents duplicate rows.
    ''' </summary>
    Private Sub ABCTramo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Activated
        ubica = tramo
        ' Quotes are doubled to stay inside the literal; the trailing * makes this a prefix match.
        InventarioBindingSource.Filter = String.Format("Ubicacion Like '" & Replace(ubica, "'", "''")) + "*'"
        ' Mono's DataGrid loses its current row when rows arrive with no add-new row, so the row is
        ' allowed while filling and turned off again: the device's grid never had it.
        InventarioBindingSource.AllowNew = True
        Me.InventarioTableAdapter.Fill(Me.InventDataSet1.Inventario)
        InventarioBindingSource.AllowNew = False
    End Sub

    Private Sub ABCTramo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ubica = tramo
        InventarioBindingSource.Filter = String.Format("Ubicacion Like '" & Replace(ubica, "'", "''")) + "*'"
        InventarioBindingSource.AllowNew = True
        Me.InventarioTableAdapter.Fill(Me.InventDataSet1.Inventario)
        InventarioBindingSource.AllowNew = False
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        flagControl = True
        Me.Close()
    End Sub

    Private Sub DataGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Click
        Dim iCurrentRow As Integer

        iCurrentRow = DataGrid1.CurrentRowIndex
        ' With no counts no row is current: the BindingSource says -1 where Mono's grid still says 0.
        If InventarioBindingSource.Position < 0 Then Exit Sub
        ' Indexes follow the table style column order: Codigo, Ubicacion, Cantidad, id.
        sCodigo = CType(DataGrid1.Item(iCurrentRow, 0), String)
        sUbica = CType(DataGrid1.Item(iCurrentRow, 1), String)
        sQty = CType(DataGrid1.Item(iCurrentRow, 2), String)
        sID = CType(DataGrid1.Item(iCurrentRow, 3), String)
        Dim SumView As New InventarioSummaryViewDialog()

        SumView.ShowDialog()
        SumView.Dispose()
        ' A modal dialog that closes raises neither GotFocus nor Activated here, so the grid is refilled.
        ABCTramo_GotFocus(Me, e)
    End Sub
End Class
