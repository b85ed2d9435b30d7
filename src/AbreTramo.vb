Public Class AbreTramo

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' The exports are named after the inventory.
        sArchivo = txtDesc.Text.Trim
        ' RackPage2 reads txtDesc on every refresh, so this form is hidden, not closed.
        Me.Hide()
        RackPage2.Show()
    End Sub
End Class
