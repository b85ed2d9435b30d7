Public Class NewRack
    Dim inst As New Sql

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' RackPage2 lists the new location when it comes back to the front.
        inst.Inserta_Ubica(txtUbica.Text)
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
