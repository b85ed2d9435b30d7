' Checks the main menu against a storage card folder made before any test runs. That folder's
' presence makes Main_Load take the terminal path, so imports read SKU.txt from Card and exports
' land there. Each test writes its input file or rows, clicks a menu button, and compares the
' database or the written file. Message boxes are answered by steps queued before the click.
Imports Inventarios

Public Class MainTests
    ''' <summary>
    ''' Main_Load only checks that \StorageCard exists, and then uses this folder under it.
    ''' </summary>
    Const Card As String = "\StorageCard\INVENTARIOS\"

    Shared Sub New()
        ' Created once for the class, so the folder exists before Main_Load looks for it.
        Directory.CreateDirectory(Card)
    End Sub

    Shared Sub Sku(ByVal ParamArray lines() As String)
        ' Each argument is one catalogue line: code, description and price separated by commas.
        File.WriteAllLines(Card & "SKU.txt", lines)
    End Sub

    <Fact>
    Sub FirstStartCreatesTheDatabase()
        RunUi(Sub()
                  Forms.Main.Show()
                  Assert.True(bTerminal)
                  Assert.Equal(Card, ruta)
                  ' cTable creates the three tables when Invent.sdf is missing; SQLite lists them
                  ' in sqlite_master.
                  Assert.Equal({"Datos", "Inventario", "Ubica"}, Rows("SELECT name AS r FROM sqlite_master WHERE type = 'table' ORDER BY name"))
              End Sub, fresh:=False)
    End Sub

    <Fact>
    Sub ImportLoadsTheCatalogue()
        RunUi(Sub()
                  ' Three lines set the progress bar's Maximum to 3, and one step per row brings
                  ' its Value to 3.
                  Sku("1,Leche,23.50", "2,Pan,35", "3,Cafe,89.90")
                  Forms.Main.Show()
                  Steps(Answer(DialogResult.OK))
                  Forms.Main.btnImportar.PerformClick()
                  Assert.Equal({"1 Leche 23.50", "2 Pan 35", "3 Cafe 89.90"}, Rows("SELECT Codigo || ' ' || Descripcion || ' ' || Precio AS r FROM Datos"))
                  Assert.Equal(3, Forms.Main.PgsCodeBar.Value)
                  Assert.StartsWith("Importacion Finalizada", Messages.Single())
              End Sub)
    End Sub

    <Fact>
    Sub ImportErrorsCancelIt()
        RunUi(Sub()
                  ' With no SKU.txt the import only reports that there is nothing to load.
                  File.Delete(Card & "SKU.txt")
                  Forms.Main.Show()
                  Steps(Answer(DialogResult.OK))
                  Forms.Main.btnImportar.PerformClick()
                  Assert.StartsWith("No hay archivos a Cargar", Messages.Single())

                  ' The second line has no description or price, so the import stops there with a
                  ' format error, having stored only code 1.
                  Sku("1,Leche,23.50", "2", "3,Cafe,89.90")
                  Steps(Answer(DialogResult.OK))
                  Forms.Main.btnImportar.PerformClick()
                  Assert.StartsWith("Error en el formato", Messages.Last())
                  Assert.Equal({"1"}, Rows("SELECT Codigo AS r FROM Datos"))

                  ' A folder that does not exist makes the whole import fail; the global ruta that
                  ' Main_Load set is changed here directly.
                  ruta = Card & "Falta\"
                  Steps(Answer(DialogResult.OK))
                  Forms.Main.btnImportar.PerformClick()
                  Assert.StartsWith("Error en la importacion", Messages.Last())
              End Sub)
    End Sub

    <Fact>
    Sub ImportLogsEachRefusedRecord()
        RunUi(Sub()
                  ' A catalogue that refuses a repeated code makes those inserts fail.
                  Rows("CREATE UNIQUE INDEX Unico ON Datos(Codigo)")
                  ' The second line of each code breaks the index, so those two lines go to
                  ' errores.txt unchanged and only the first of each stays in Datos.
                  Sku("1,Leche,23.50", "1,Leche,24", "2,Pan,35", "2,Pan,36")
                  Forms.Main.Show()
                  ' Two messages are answered, the last one being the warning about duplicates.
                  Steps(Answer(DialogResult.OK), Answer(DialogResult.OK))
                  Forms.Main.btnImportar.PerformClick()
                  Assert.Equal({"1,Leche,24", "2,Pan,36"}, File.ReadAllLines(Card & "errores.txt"))
                  Assert.Equal("Revise archivo de errores, hubieron codigos duplicados.", Messages.Last())
                  Assert.Equal({"1", "2"}, Rows("SELECT Codigo AS r FROM Datos"))
              End Sub)
    End Sub

    <Fact>
    Sub ExportWritesTheCounts()
        RunUi(Sub()
                  Dim inst As New Sql
                  inst.updateInventario("750", "A1", "5")
                  inst.updateInventario("751", "B2", "3")
                  Forms.Main.Show()
                  sArchivo = "Prueba"
                  ' Deleted first so that the lines read back come from this export alone.
                  File.Delete(Card & "Prueba.txt")
                  ' Yes keeps the location in each line as location;code;quantity, while No writes
                  ' code;quantity.
                  Steps(Answer(DialogResult.Yes))
                  Forms.Main.btnExportar.PerformClick()
                  Assert.Equal({"A1;750;5", "B2;751;3"}, File.ReadAllLines(Card & "Prueba.txt"))
                  File.Delete(Card & "Prueba.txt")
                  Steps(Answer(DialogResult.No))
                  Forms.Main.btnExportar.PerformClick()
                  Assert.Equal({"750;5", "751;3"}, File.ReadAllLines(Card & "Prueba.txt"))
              End Sub)
    End Sub

    <Fact>
    Sub ClearsEmptyCountsOrCatalogue()
        RunUi(Sub()
                  Dim inst As New Sql
                  inst.Inserta_Ubica("A1")
                  inst.updateInventario("750", "A1", "5")
                  Rows("INSERT INTO Datos(Codigo, Descripcion, Precio) VALUES ('750', 'Leche', '1')")
                  Forms.Main.Show()
                  Forms.Main.btnBorraInvt.PerformClick()
                  ' btnBorraInvt empties Inventario and Ubica and keeps the one catalogue row.
                  Assert.Equal({"0 0 1"}, Rows("SELECT (SELECT COUNT(*) FROM Inventario) || ' ' || (SELECT COUNT(*) FROM Ubica) || ' ' || (SELECT COUNT(*) FROM Datos) AS r"))
                  inst.updateInventario("750", "A1", "5")
                  ' btnBorraCat empties only Datos, leaving the recounted row.
                  Forms.Main.btnBorraCat.PerformClick()
                  Assert.Equal({"1 0"}, Rows("SELECT (SELECT COUNT(*) FROM Inventario) || ' ' || (SELECT COUNT(*) FROM Datos) AS r"))
              End Sub)
    End Sub

    <Fact>
    Sub OpeningAnInventoryShowsItsLocations()
        RunUi(Sub()
                  Forms.Main.Show()
                  Forms.Main.btnAbrir.PerformClick()
                  ' Main hides itself before AbreTramo shows.
                  Assert.False(Forms.Main.Visible)
                  Forms.AbreTramo.txtDesc.Text = "Tienda"
                  Forms.AbreTramo.btnAceptar.PerformClick()
                  Settle()
                  ' The inventory name becomes sArchivo, and RackPage2 shows it in lblDesc while
                  ' AbreTramo stays hidden.
                  Assert.Equal("Tienda", sArchivo)
                  Assert.False(Forms.AbreTramo.Visible)
                  Assert.True(Forms.RackPage2.Visible)
                  Assert.Equal("Tienda", Forms.RackPage2.lblDesc.Text)
              End Sub)
    End Sub

    <Fact>
    Sub TerminarInventarioWritesTheCommaFile()
        RunUi(Sub()
                  Dim inst As New Sql
                  ' Rows are inserted B2 first, yet the file lists A1 first.
                  inst.updateInventario("751", "B2", "3")
                  inst.updateInventario("750", "A1", "5")
                  Forms.Main.Show()
                  sArchivo = "Prueba"
                  Forms.Main.Hide()
                  Forms.RackPage2.Show()
                  Steps(Answer(DialogResult.Yes))
                  ' Yes writes location,code,quantity lines to a file named sArchivo with no
                  ' extension; the menu then comes back and RackPage2 hides.
                  Forms.RackPage2.btnEndInvt.PerformClick()
                  Assert.Equal({"A1,750,5", "B2,751,3"}, File.ReadAllLines(Card & "Prueba"))
                  Assert.True(Forms.Main.Visible)
                  Assert.False(Forms.RackPage2.Visible)
                  Forms.RackPage2.Show()
                  Steps(Answer(DialogResult.No))
                  Forms.RackPage2.btnEndInvt.PerformClick()
                  ' No drops the location, leaving code,quantity lines with 750 before 751, though
                  ' 751 was inserted first.
                  Assert.Equal({"750,5", "751,3"}, File.ReadAllLines(Card & "Prueba"))
              End Sub)
    End Sub
End Class
