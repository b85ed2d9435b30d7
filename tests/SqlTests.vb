' Tests the Sql class against Invent.sdf, with each test run through RunUi on its own UI thread.
' RunUi deletes the database first and, unless fresh is False, builds the tables with cTable, so
' each test starts from empty tables. Tests write rows with Sql or raw SQL and read them back with
' Rows.
Imports Inventarios

Public Class SqlTests
    Dim inst As New Sql

    <Fact>
    Sub CTableMakesTheThreeTables()
        RunUi(Sub()
                  ' With fresh:=False the deleted database is not rebuilt beforehand, so cTable
                  ' alone must produce these tables.
                  inst.cTable()
                  ' The query sorts by name, so the expected list is alphabetical, not the order
                  ' cTable creates them.
                  Assert.Equal({"Datos", "Inventario", "Ubica"}, Rows("SELECT name AS r FROM sqlite_master WHERE type = 'table' ORDER BY name"))
              End Sub, fresh:=False)
    End Sub

    <Fact>
    Sub VerifyScanFindsDescriptionAndPrice()
        RunUi(Sub()
                  ' The price is stored as the text '23.50', and verifyScan must return it as the
                  ' decimal 23.5.
                  Rows("INSERT INTO Datos(Codigo, Descripcion, Precio) VALUES ('750', 'Leche', '23.50')")
                  Dim found As Sql.info = inst.verifyScan("750")
                  Assert.Equal("Leche", found.desc)
                  Assert.Equal(23.5D, found.precio)
                  ' An unknown code yields an info whose desc is Nothing, not an exception.
                  Assert.Null(inst.verifyScan("751").desc)
              End Sub)
    End Sub

    <Fact>
    Sub VerifyAgcReadsTheAgcTable()
        RunUi(Sub()
                  ' Agc is built here because cTable makes only the three tables checked above.
                  Rows("CREATE TABLE Agc(Codigo nvarchar(32), Descripcion nvarchar(65))")
                  Rows("CREATE INDEX Codigo ON Agc(Codigo)")
                  Rows("INSERT INTO Agc VALUES ('9', 'Agua')")
                  Dim found As Sql.infoAgc = inst.verifyAgc("9")
                  Assert.Equal({"9", "Agua"}, {found.item, found.desc})
                  Assert.Null(inst.verifyAgc("8").desc)
              End Sub)
    End Sub

    <Fact>
    Sub UpdateUbicaSetsTheInsertedLocation()
        RunUi(Sub()
                  inst.Inserta_Ubica("A1")
                  ' A newly inserted location starts with a count of 0.
                  Assert.Equal({"A1 0"}, Rows("SELECT Ubicacion || ' ' || Cantidad AS r FROM Ubica"))
                  inst.updateUbica("A1", "7")
                  Assert.Equal({"A1 7"}, Rows("SELECT Ubicacion || ' ' || Cantidad AS r FROM Ubica"))
              End Sub)
    End Sub

    <Fact>
    Sub UpdateInventarioAddsACount()
        RunUi(Sub()
                  inst.updateInventario("750", "A1", "5")
                  inst.updateInventario("750", "A1", "2")
                  ' Each call adds its own row instead of summing, so 5 and 2 both remain for code
                  ' 750 at A1.
                  Assert.Equal({"750 A1 5", "750 A1 2"}, Rows("SELECT Codigo || ' ' || Ubicacion || ' ' || Cantidad AS r FROM Inventario"))
              End Sub)
    End Sub

    <Fact>
    Sub LimpiaEmptiesCountsAndLocations()
        RunUi(Sub()
                  inst.Inserta_Ubica("A1")
                  inst.updateInventario("750", "A1", "5")
                  inst.limpiaInventario()
                  inst.limpiaUbica()
                  ' UNION ALL checks both tables in one query, so a row left in either fails the
                  ' test.
                  Assert.Empty(Rows("SELECT Codigo AS r FROM Inventario UNION ALL SELECT Ubicacion FROM Ubica"))
              End Sub)
    End Sub

    <Fact>
    Sub LimpiaProductosLeavesDatosReady()
        RunUi(Sub()
                  Rows("INSERT INTO Datos(Codigo, Descripcion, Precio) VALUES ('750', 'Leche', '1')")
                  inst.limpiaProductos()
                  Assert.Null(inst.verifyScan("750").desc)
                  ' Reinserting code 750 shows that no old row remains after limpiaProductos.
                  Rows("INSERT INTO Datos(Codigo, Descripcion, Precio) VALUES ('750', 'Pan', '2')")
                  Assert.Equal("Pan", inst.verifyScan("750").desc)
              End Sub)
    End Sub
End Class
