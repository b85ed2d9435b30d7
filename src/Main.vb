Imports System.IO

Public Class Main
    Dim inst As New Sql

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The terminal keeps its files on the storage card; elsewhere the SDMMC card is used.
        bTerminal = Directory.Exists("\StorageCard")
        If bTerminal Then
            ruta = "\StorageCard\INVENTARIOS\"
        Else
            ruta = "\SDMMC\INVENTARIOS\"
        End If

        ' On the first start the database does not exist yet, and cTable creates it with its tables.
        If Not File.Exists(inst.GetAppPath() & "Invent.sdf") Then
            inst.cTable()
        End If
    End Sub

    Private Sub btnImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportar.Click
        ' convertToSQL moves the bar one step a row, so its Maximum is the file's line count.
        If File.Exists(ruta & "SKU.txt") Then
            PgsCodeBar.Maximum = File.ReadAllLines(ruta & "SKU.txt").Length
        End If
        inst.convertToSQL(ruta)
    End Sub

    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        inst.exportInvtToFile()
    End Sub

    Private Sub btnBorraInvt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorraInvt.Click
        inst.limpiaInventario()
        inst.limpiaUbica()
    End Sub

    Private Sub btnBorraCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorraCat.Click
        inst.limpiaProductos()
    End Sub

    Private Sub btnAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbrir.Click
        Me.Hide()
        AbreTramo.Show()
    End Sub
End Class
