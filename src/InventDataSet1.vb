Imports System.ComponentModel
Imports System.Data.SqlServerCe

''' <summary>
''' The tables of Invent.sdf that the screens show. The columns follow the order of the forms' table
''' styles, which is also the order in which DataGrid1.Item(row, i) indexes them.
''' </summary>
Public Class InventDataSet1
    Inherits DataSet

    Private tableInventario As New DataTable("Inventario")
    Private tableUbica As New DataTable("Ubica")

    Public Sub New()
        tableInventario.Columns.Add("Codigo", GetType(String))
        tableInventario.Columns.Add("Ubicacion", GetType(String))
        tableInventario.Columns.Add("Cantidad", GetType(Integer))
        tableInventario.Columns.Add("id", GetType(Integer))
        tableUbica.Columns.Add("Ubicacion", GetType(String))
        tableUbica.Columns.Add("Cantidad", GetType(Integer))
        tableUbica.Columns.Add("id", GetType(Integer))
        Tables.Add(tableInventario)
        Tables.Add(tableUbica)
    End Sub

    Public ReadOnly Property Inventario() As DataTable
        Get
            Return tableInventario
        End Get
    End Property

    Public ReadOnly Property Ubica() As DataTable
        Get
            Return tableUbica
        End Get
    End Property
End Class

Namespace InventDataSet1TableAdapters

    ''' <summary>
    ''' Reads all the rows of the table it fills from Invent.sdf.
    ''' </summary>
    Public Class TableAdapter
        Inherits Component

        Public ClearBeforeFill As Boolean

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            If ClearBeforeFill Then dataTable.Clear()
            Dim ssceconn As New SqlCeConnection("Data Source= " & New Sql().GetAppPath() & "Invent.sdf")
            Dim da As New SqlCeDataAdapter("SELECT * FROM " & dataTable.TableName, ssceconn)
            Return da.Fill(dataTable)
        End Function
    End Class

    Public Class InventarioTableAdapter
        Inherits TableAdapter
    End Class

    Public Class UbicaTableAdapter
        Inherits TableAdapter
    End Class
End Namespace
