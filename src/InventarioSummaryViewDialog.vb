' Shows one inventory record's code, location and quantity, taken from shared values, and lets the
' user edit it in another dialog or delete it. Instance hands out one shared form whose binding
' source wraps the caller's BindingSource and follows its current position. Deleting subtracts the
' record's quantity from the two running totals shown on Inventario, removes the Inventario row,
' then reads the location's Cantidad in Ubica and writes it back reduced by the same quantity. All
' queries go through a connection to Invent.sdf in the executable's folder, which is opened and
' closed around each delete.
Imports System
Imports System.Drawing
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection

Public Class InventarioSummaryViewDialog
    Private Shared defaultInstance As InventarioSummaryViewDialog
    ''' <summary>
    ''' GetAppPath already ends in a backslash, so the file name is appended directly.
    ''' </summary>
    Dim ssceconn As New SqlCeConnection("Data Source= " & GetAppPath() & "Invent.sdf")
    ''' <summary>
    ''' This one command serves both the DELETE and the UPDATE, so its parameters must be cleared
    ''' between uses.
    ''' </summary>
    Dim sqlUpdateField As SqlCeCommand = ssceconn.CreateCommand()
    Dim inst As New Sql


    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.AttachVisibilityBindings(Me.Controls)
    End Sub

    ''' <summary>
    ''' Only the collection passed in is walked; controls inside containers are reached only by
    ''' calling this again with their own collection.
    ''' </summary>
    Public Sub AttachVisibilityBindings(ByVal controls As Control.ControlCollection)
        Dim c As Integer
        ' Loop over each child control
        For c = 0 To controls.Count - 1
            ' If the control doesn't have a Visible binding, it's skipped
            If controls(c).DataBindings("Visible") IsNot Nothing Then
                ' Add the control-value convert event to the Visible
                ' Binding's Format event.
                AddHandler controls(c).DataBindings("Visible").Format, AddressOf Visibility_Format
                ' Set the Datasource update to never, preventing controls
                ' from having their visible status updated based on the 
                ' underlying bound data
                controls(c).DataBindings("Visible").DataSourceUpdateMode _
                   = DataSourceUpdateMode.Never
            End If
        Next
    End Sub

    Public Sub Visibility_Format(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.ConvertEventArgs)
        ' Convert DBNull values to 'False' for visible property,
        ' meaning the control will not be displayed.
        ' All other values (non null) values are True
        If TryCast(e.Value, DBNull) Is DBNull.Value Then
            e.Value = False
        Else
            e.Value = True
        End If
    End Sub

    ''' <summary>
    ''' The DataSource is set only on the first call; later calls reuse it and only sync Position,
    ''' so if the caller sits on row 3 the dialog shows row 3.
    ''' </summary>
    Public Shared Function Instance(ByVal bindingSource As BindingSource) As InventarioSummaryViewDialog
        Cursor.Current = Cursors.WaitCursor
        If (defaultInstance Is Nothing) Then
            defaultInstance = New InventarioSummaryViewDialog()
            defaultInstance.InventarioBindingSource.DataSource = bindingSource
        End If
        defaultInstance.AutoScrollPosition = New System.Drawing.Point(0, 0)
        defaultInstance.InventarioBindingSource.Position = bindingSource.Position
        Cursor.Current = Cursors.Default
        Return defaultInstance
    End Function


    Public Function GetAppPath() As String
        Return Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) + "\"
    End Function


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim instance As New InventarioEditViewDialog
        instance.ShowDialog()
        instance.Dispose()
        ' A modal dialog that closes raises neither GotFocus nor Activated here.
        InventarioSummaryViewDialog_GotFocus(Me, e)

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim newQty, queryQty As String
        Dim cmd1 As New SqlCeCommand
        If (ssceconn.State = ConnectionState.Closed) Then
            ssceconn.Open()
        End If

        ' Val turns a non-numeric sQty into 0; with sQty "5" and iRackGlobal 120 the total becomes
        ' 115.
        iRackGlobal -= Val(sQty)
        Inventario.LblTRack.Text = iRackGlobal.ToString()
        iInvtGlobal -= Val(sQty)
        Inventario.lblTinvt.Text = iInvtGlobal.ToString()

        flagControl = False
        ' Without this, the parameters added by an earlier click would stay on the command and
        ' @cantidad and @ubicacion would be added twice.
        sqlUpdateField.Parameters.Clear()
        sqlUpdateField.CommandText = "DELETE FROM Inventario WHERE id = " & sID

        sqlUpdateField.ExecuteNonQuery()

        cmd1.CommandText = "SELECT * FROM Ubica WHERE Ubicacion = @ubicacion"
        ' A null location is sent as an empty string, so the parameter always has a value.
        cmd1.Parameters.Add(New SqlCeParameter("@ubicacion", If(sUbica, String.Empty)))
        cmd1.Connection = ssceconn
        cmd1.CommandType = CommandType.Text

        Dim reader1 As SqlCeDataReader = cmd1.ExecuteReader()

        ' If several rows match, the last Cantidad wins; if none match, queryQty stays Nothing and
        ' Val treats it as 0.
        While reader1.Read
            queryQty = reader1.Item("Cantidad")
        End While
        reader1.Close()

        ' For example, Cantidad "30" and sQty "5" give 25; with no Ubica row the result is -5.
        newQty = Val(queryQty) - Val(sQty)

        sqlUpdateField.CommandText = "UPDATE Ubica SET Cantidad = @cantidad WHERE Ubicacion = @ubicacion"
        sqlUpdateField.Parameters.Add(New SqlCeParameter("@cantidad", newQty))
        sqlUpdateField.Parameters.Add(New SqlCeParameter("@ubicacion", If(sUbica, String.Empty)))

        sqlUpdateField.ExecuteNonQuery()

        If (ssceconn.State = ConnectionState.Open) Then
            ssceconn.Close()
        End If

        MessageBox.Show("Registro borrado! ", "Registro borrado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        Me.Close()

    End Sub

    ''' <summary>
    ''' Copying sQty again here lets a quantity changed in the edit dialog show once this form is
    ''' active again.
    ''' </summary>
    Private Sub InventarioSummaryViewDialog_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Activated

        Me.CantidadLabel1.Text = sQty

    End Sub

    ''' <summary>
    ''' Code, location and quantity are taken from the shared values, not from the bound data.
    ''' </summary>
    Private Sub InventarioSummaryViewDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.CodigoLabel1.Text = sCodigo
        Me.UbicacionLabel1.Text = sUbica
        Me.CantidadLabel1.Text = sQty
    End Sub
End Class
