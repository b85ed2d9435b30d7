Public Class Inventario
    Dim inst As New Sql
    Dim msgwin As MsgWindow

    Private Sub Inventario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The scanner's messages reach this screen through its message window.
        msgwin = New MsgWindow(Me)
        lblTramo.Text = tramo
        LblTRack.Text = iRackGlobal
        lblTinvt.Text = iInvtGlobal
    End Sub

    ''' <summary>
    ''' The scanner's WM_APP: the scanned code stands in the code field, accepted as Enter does.
    ''' </summary>
    Public Sub RespondToMessage(ByVal code As Integer)
        buscaCodigo()
    End Sub

    ''' <summary>
    ''' On the terminal's resume the screen starts again from an empty code field.
    ''' </summary>
    Public Sub ReInit()
        txtCodigo.Text = ""
        txtCantidad.Text = ""
        lblDescripcion.Text = ""
        lblPrecio.Text = ""
        txtCodigo.Focus()
    End Sub

    Private Sub buscaCodigo()
        Dim producto As Sql.info = inst.verifyScan(txtCodigo.Text)
        If producto.desc Is Nothing Then
            MsgBox("El codigo no existe en el catalogo!")
            txtCodigo.Focus()
        Else
            lblDescripcion.Text = producto.desc
            lblPrecio.Text = producto.precio
            txtCantidad.Focus()
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            buscaCodigo()
        End If
    End Sub

    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If IsNumeric(txtCantidad.Text) Then
                inst.updateInventario(txtCodigo.Text, tramo, txtCantidad.Text)

                ' The location's count and the whole count grow by the quantity.
                iRackGlobal = iRackGlobal + Val(txtCantidad.Text)
                iInvtGlobal = iInvtGlobal + Val(txtCantidad.Text)
                inst.updateUbica(tramo, iRackGlobal)
                LblTRack.Text = iRackGlobal
                lblTinvt.Text = iInvtGlobal

                ReInit()
            Else
                MsgBox("Indique un numero en la cantidad!")
                txtCantidad.Focus()
            End If
        End If
    End Sub

    Private Sub btnRevisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRevisar.Click
        ABCTramo.Show()
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
