' Drives the counting screens end to end on one database: Counted seeds a catalogue item and two
' counted locations through the Sql calls. The tests then click the screens' buttons, fill their
' fields and read back both the controls and the Inventario and Ubica tables. Modal message boxes
' and dialogs are answered by steps queued before the click that opens them. Each asserted message
' is the text the screen showed. Location totals are written by updateUbica apart from
' updateInventario, so the seeded Ubica counts are set to the sums of their locations' quantities.
Imports System.Reflection
Imports Inventarios
Imports Microsoft.WindowsCE.Forms

Public Class CountTests
    ''' <summary>
    ''' Writes to the database through the same calls the screens use, to set up rows without going
    ''' through the screens.
    ''' </summary>
    Dim inst As New Sql

    ' Two locations, A1 with 5 and 3 counted and B2 with 4, as RackPage2 lists them.
    Sub Counted()
        Rows("INSERT INTO Datos(Codigo, Descripcion, Precio) VALUES ('750', 'Leche', '23.50')")
        inst.Inserta_Ubica("A1")
        inst.Inserta_Ubica("B2")
        ' Code 751 is not in Datos, yet its count is stored: the catalogue check is done by
        ' buscaCodigo on the counting screen.
        inst.updateInventario("750", "A1", "5")
        inst.updateInventario("751", "A1", "3")
        inst.updateInventario("750", "B2", "4")
        ' updateInventario leaves Ubica alone, so the totals are set here by hand: A1 is 5 + 3 =
        ' 8, B2 is 4.
        inst.updateUbica("A1", "8")
        inst.updateUbica("B2", "4")
        Forms.RackPage2.Show()
    End Sub

    Function Ubica() As List(Of String)
        ' Gives one string per location, name and count joined by SQLite's || operator, so a whole
        ' table compares against one string array.
        Return Rows("SELECT Ubicacion || ' ' || Cantidad AS r FROM Ubica")
    End Function

    ' Opens A1's counting screen and its list, and picks the list's row as a tap does.
    Sub Pick(ByVal row As Integer)
        ' Nothing has moved the list's current row, so btnSelect opens the first location, A1.
        Forms.RackPage2.btnSelect.PerformClick()
        Forms.Inventario.btnRevisar.PerformClick()
        ' Setting CurrentRowIndex moves the selection without a tap; the tests raise OnClick
        ' themselves to open the summary dialog for that row.
        Forms.ABCTramo.DataGrid1.CurrentRowIndex = row
    End Sub

    <Fact>
    Sub NewLocationIsListed()
        RunUi(Sub()
                  Forms.RackPage2.Show()
                  Forms.RackPage2.btnRack.PerformClick()
                  Forms.NewRack.txtUbica.Text = "A1"
                  Forms.NewRack.btnAceptar.PerformClick()
                  Settle()
                  ' The new location is stored with count 0, and it shows in the grid's first cell
                  ' once RackPage2 has refreshed.
                  Assert.Equal({"A1 0"}, Ubica())
                  Assert.Equal("A1", Forms.RackPage2.DataGrid1.Item(0, 0))
              End Sub)
    End Sub

    <Fact>
    Sub SeleccionarOpensTheLocation()
        RunUi(Sub()
                  Forms.RackPage2.Show()
                  ' The message box is modal, so its OK is queued before the click that raises it;
                  ' with no location yet, the click only shows the message.
                  Steps(Answer(DialogResult.OK))
                  Forms.RackPage2.btnSelect.PerformClick()
                  Assert.Equal("Ingrese primero una ubicacion", Messages.Single())
                  Counted()
                  Settle()
                  ' Row 1 is B2, so the globals take B2 and its count 4, and the counting screen
                  ' shows that location.
                  Forms.RackPage2.DataGrid1.CurrentRowIndex = 1
                  Forms.RackPage2.btnSelect.PerformClick()
                  Assert.Equal({"B2", "4"}, {tramo, iRackGlobal.ToString()})
                  Assert.True(Forms.Inventario.Visible)
                  Assert.Equal("B2", Forms.Inventario.lblTramo.Text)
              End Sub)
    End Sub

    <Fact>
    Sub CountingAddsToTheLocation()
        RunUi(Sub()
                  Counted()
                  Forms.RackPage2.btnSelect.PerformClick()
                  Dim screen As Inventario = Forms.Inventario
                  ' 750 is in Datos, so its description and price fill in and the focus moves to
                  ' the quantity.
                  Enter(screen.txtCodigo, "750")
                  Assert.Equal({"Leche", "23.50"}, {screen.lblDescripcion.Text, screen.lblPrecio.Text})
                  Steps(Answer(DialogResult.OK))
                  ' "x" is refused with one message and nothing is stored; "2" is then accepted.
                  Enter(screen.txtCantidad, "x")
                  Enter(screen.txtCantidad, "2")
                  Assert.Equal({"Indique un numero en la cantidad!"}, Messages)
                  ' A1 goes from 8 to 10, and the whole count goes from 12 (A1's 8 plus B2's 4) to
                  ' 14; ReInit then empties the code field.
                  Assert.Equal({"10", "14", ""}, {screen.LblTRack.Text, screen.lblTinvt.Text, screen.txtCodigo.Text})
                  Assert.Equal({"A1 10", "B2 4"}, Ubica())
                  Assert.Equal("750 A1 2", Rows("SELECT Codigo || ' ' || Ubicacion || ' ' || Cantidad AS r FROM Inventario").Last())
                  Steps(Answer(DialogResult.OK))
                  ' 999 is missing from Datos, so the message shows and the description stays
                  ' empty.
                  Enter(screen.txtCodigo, "999")
                  Assert.Equal("El codigo no existe en el catalogo!", Messages.Last())
                  Assert.Equal("", screen.lblDescripcion.Text)
              End Sub)
    End Sub

    <Fact>
    Sub ABCTramoListsItsLocation()
        RunUi(Sub()
                  Counted()
                  Pick(0)
                  Dim grid As DataGrid = Forms.ABCTramo.DataGrid1
                  Assert.Equal(2, grid.VisibleRowCount)
                  ' Only A1's two rows are listed, in Inventario's column order: code in column 0,
                  ' location in column 1.
                  Assert.Equal({"750", "A1", "751", "A1"}, {grid.Item(0, 0), grid.Item(0, 1), grid.Item(1, 0), grid.Item(1, 1)})
              End Sub)
    End Sub

    <Fact>
    Sub TapOnALocationWithNoCountsOpensNothing()
        RunUi(Sub()
                  inst.Inserta_Ubica("C3")
                  Forms.RackPage2.Show()
                  Forms.RackPage2.btnSelect.PerformClick()
                  Forms.Inventario.btnRevisar.PerformClick()
                  ' C3 has no Inventario rows, so a tap on its empty list opens no summary dialog.
                  Raise(Forms.ABCTramo.DataGrid1, "OnClick", EventArgs.Empty)
                  Assert.Empty(Application.OpenForms.OfType(Of InventarioSummaryViewDialog))
              End Sub)
    End Sub

    <Fact>
    Sub BorraDeletesTheCount()
        RunUi(Sub()
                  Counted()
                  Pick(1)
                  ' Row 1 is 751 in A1 with 3; the summary dialog's Button1, followed by an OK,
                  ' deletes it.
                  Steps(Press(Of InventarioSummaryViewDialog)("Button1"), Answer(DialogResult.OK))
                  Raise(Forms.ABCTramo.DataGrid1, "OnClick", EventArgs.Empty)
                  Assert.Equal({"750 A1", "750 B2"}, Rows("SELECT Codigo || ' ' || Ubicacion AS r FROM Inventario"))
                  Assert.Equal({"A1 5", "B2 4"}, Ubica())
                  ' A1 drops from 8 to 5, the whole count drops from 12 to 9, and one row is left
                  ' in the list.
                  Assert.Equal({"5", "9"}, {Forms.Inventario.LblTRack.Text, Forms.Inventario.lblTinvt.Text})
                  Assert.Equal(1, Forms.ABCTramo.DataGrid1.VisibleRowCount)
              End Sub)
    End Sub

    <Fact>
    Sub EditarChangesTheCount()
        RunUi(Sub()
                  Counted()
                  Pick(0)
                  ' Each edit step reports False until an edit dialog is open. It then types the
                  ' quantity and posts the click on Button2 through BeginInvoke rather than
                  ' clicking inside the step.
                  Dim edit As Func(Of String, Func(Of Boolean)) = Function(qty) Function()
                                                                                    Dim dialog As InventarioEditViewDialog = Application.OpenForms.OfType(Of InventarioEditViewDialog).LastOrDefault()
                                                                                    If dialog Is Nothing Then Return False
                                                                                    dialog.CantidadTextBox.Text = qty
                                                                                    dialog.BeginInvoke(New MethodInvoker(AddressOf dialog.Button2.PerformClick))
                                                                                    Return True
                                                                                End Function
                  ' Button2 opens the editor: "x" is refused with a message answered by OK, then
                  ' "9" is accepted, and the summary dialog's Button3 is pressed last.
                  Steps(Press(Of InventarioSummaryViewDialog)("Button2"), edit("x"), Answer(DialogResult.OK), edit("9"), Press(Of InventarioSummaryViewDialog)("Button3"))
                  Raise(Forms.ABCTramo.DataGrid1, "OnClick", EventArgs.Empty)
                  Assert.Equal({"Indique un numero en la cantidad!"}, Messages)
                  Assert.Equal({"750 A1 9", "751 A1 3", "750 B2 4"}, Rows("SELECT Codigo || ' ' || Ubicacion || ' ' || Cantidad AS r FROM Inventario"))
                  ' Row 0 is 750 in A1 with 5, so A1 goes 8 - 5 + 9 = 12 and the whole count goes
                  ' 12 - 5 + 9 = 16.
                  Assert.Equal({"A1 12", "B2 4"}, Ubica())
                  Assert.Equal({"12", "16"}, {Forms.Inventario.LblTRack.Text, Forms.Inventario.lblTinvt.Text})
                  Assert.Equal(9, Forms.ABCTramo.DataGrid1.Item(0, 2))
              End Sub)
    End Sub

    ' Hands the window the messages that the scanner and the terminal send.
    Class Scanner
        Inherits MsgWindow

        ''' <summary>
        ''' WndProc is protected, and nothing on this machine sends window messages, so this
        ''' subclass exists to call it.
        ''' </summary>
        Sub New(ByVal screen As Inventario)
            MyBase.New(screen)
        End Sub

        Sub Send(ByVal msg As Integer, ByVal wParam As Integer)
            ' Builds the message as the scanner or the terminal would, with wParam carried as an
            ' IntPtr.
            WndProc(New Message With {.Msg = msg, .WParam = New IntPtr(wParam)})
        End Sub
    End Class

    <Fact>
    Sub MsgWindowPassesScansAndResume()
        RunUi(Sub()
                  Counted()
                  Forms.RackPage2.btnSelect.PerformClick()
                  Dim screen As Inventario = Forms.Inventario
                  Dim window As New Scanner(screen)
                  screen.txtCodigo.Text = "750"
                  ' The code already stands in txtCodigo, as a scan leaves it; WM_APP makes the
                  ' screen look it up as Enter does.
                  window.Send(MsgWindow.WM_APP, 750)
                  Assert.Equal("Leche", screen.lblDescripcion.Text)
                  window.Send(MsgWindow.WM_COMMAND, 0)
                  ' The resume message empties the code and the description, as ReInit does.
                  Assert.Equal({"", ""}, {screen.txtCodigo.Text, screen.lblDescripcion.Text})
              End Sub)
    End Sub

    <Fact>
    Sub EliminarRemovesTheLocation()
        RunUi(Sub()
                  Counted()
                  Settle()
                  Forms.RackPage2.DataGrid1.CurrentRowIndex = 1
                  Steps(Answer(DialogResult.Yes))
                  ' The delete handler is private, so reflection calls it directly; Yes confirms
                  ' removing B2.
                  GetType(RackPage2).GetMethod("btnDelete_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Forms.RackPage2, {Nothing, EventArgs.Empty})
                  Assert.Equal({"A1 8"}, Ubica())
                  ' B2's Inventario row goes with the location, while A1's count of 8 and its two
                  ' rows stay.
                  Assert.Equal({"A1", "A1"}, Rows("SELECT Ubicacion AS r FROM Inventario"))
              End Sub)
    End Sub

    <Fact>
    Sub DialogsFollowTheBindingSource()
        RunUi(Sub()
                  Dim data As New InventDataSet1
                  data.Inventario.Rows.Add("750", "A1", 5, 1)
                  data.Inventario.Rows.Add("751", "A1", 3, 2)
                  Dim source As New BindingSource(data, "Inventario")
                  source.Position = 1
                  ' Both dialogs are built from the same source and keep its position 1, the
                  ' second row, 751.
                  Assert.Equal(1, InventarioSummaryViewDialog.Instance(source).InventarioBindingSource.Position)
                  Assert.Equal(1, InventarioEditViewDialog.Instance(source).InventarioBindingSource.Position)
              End Sub)
    End Sub
End Class
