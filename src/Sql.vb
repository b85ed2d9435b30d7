' Keeps a local SQL Server Compact database, Invent.sdf beside the executable, with product data
' in Datos, counted items in Inventario and per-location totals in Ubica, and moves data into and
' out of it. The data methods share the single ssceconn connection: each opens it if it is closed,
' runs its commands and normally closes it again before returning. cTable builds the tables on a
' new database before the other methods use them. convertToSQL loads products from a
' comma-separated file, verifyScan and verifyAgc look up single codes through an index, the update
' and insert methods record counts, and exportInvtToFile writes Inventario to a text file. Many
' errors are shown in message boxes rather than raised to the caller.
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Windows.forms
Imports System.IO.Directory
Imports System.IO
Imports System.Reflection
Imports BCD.Beep

Public Class Sql
    Dim path As String = GetAppPath() & "Invent.sdf"

    ''' <summary>
    ''' One connection object reused by every method, which checks State before Open and Close so it
    ''' works whether or not an earlier call left it open.
    ''' </summary>
    Dim ssceconn As New SqlCeConnection("Data Source= " & GetAppPath() & "Invent.sdf")
    ''' <summary>
    ''' Played before each error message in convertToSQL, and when an import ends with rejected
    ''' lines logged.
    ''' </summary>
    Dim sound As New Sound("\Windows\alarm3.wav")

    ''' <summary>
    ''' Result of verifyScan; the price is held as Decimal even though Datos stores Precio as text.
    ''' </summary>
    Structure info
        Dim item As String
        Dim desc As String
        Dim precio As Decimal
    End Structure

    Structure infoAgc
        Dim item As String
        Dim desc As String
    End Structure

    ''' <summary>
    ''' Reused by every lookup, so each lookup resets the fields first and a miss cannot return the
    ''' previous result; because info is a structure, the caller gets a copy.
    ''' </summary>
    Dim infop As New info
    Dim infoa As New infoAgc


    Public Sub cTable()
        Dim ssceCommand As SqlCeCommand

        If Not File.Exists(path) Then
            File.Delete(path)
            Dim ConnectionString As String = "Data Source= " & GetAppPath() & "Invent.sdf"
            Dim engine As SqlCeEngine = New SqlCeEngine(ConnectionString)
            ' CreateDatabase fails if the file already exists, which the File.Exists check
            ' prevents.
            engine.CreateDatabase()
        End If


        If ssceconn.State = ConnectionState.Closed Then
            ssceconn.Open()
        End If

        ssceCommand = ssceconn.CreateCommand

        ' Each table gets an identity id starting at 0 plus an index on its lookup column;
        ' verifyScan seeks through DatoID by name. CREATE TABLE raises an error if the table
        ' exists, so cTable expects a database without these tables.
        ssceCommand.CommandText = "CREATE TABLE Datos(id int IDENTITY(0,1) PRIMARY KEY, Codigo nvarchar(32), Descripcion nvarchar(65), Precio nvarchar(20))"
        ssceCommand.ExecuteNonQuery()
        ssceCommand.CommandText = "CREATE INDEX DatoID ON Datos(Codigo)"
        ssceCommand.ExecuteNonQuery()

        ssceCommand.CommandText = "CREATE TABLE Inventario(id int IDENTITY(0,1) PRIMARY KEY, Codigo nvarchar(32), Ubicacion nvarchar(10), Cantidad int)"
        ssceCommand.ExecuteNonQuery()
        ssceCommand.CommandText = "CREATE INDEX CodigoID ON Inventario(Codigo)"
        ssceCommand.ExecuteNonQuery()

        ssceCommand.CommandText = "CREATE TABLE Ubica(id int IDENTITY(0,1) PRIMARY KEY, Ubicacion nvarchar(10), Cantidad int)"
        ssceCommand.ExecuteNonQuery()
        ssceCommand.CommandText = "CREATE INDEX UbicaID ON Ubica(Ubicacion)"
        ssceCommand.ExecuteNonQuery()

        If ssceconn.State = ConnectionState.Open Then
            ssceconn.Close()
        End If

    End Sub

    Public Function GetAppPath() As String
        ' Location is the path of the running executable. The trailing backslash lets callers
        ' append a file name directly, so "\App\Inv.exe" becomes "\App\".
        Return System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) + "\"
    End Function

    ''' <summary>
    ''' Reads csvLocation &amp; "SKU.txt" line by line and inserts each line into Datos with one
    ''' prepared command; csvLocation must end with a path separator because the file name is
    ''' appended directly. Rejected lines go to errores.txt under ruta, and the PgsCodeBar progress
    ''' bar on the Main form follows the row count.
    ''' </summary>
    Public Sub convertToSQL(ByVal csvLocation As String)

        Dim Comienza As Date
        Dim Concluye As Date
        Dim Pantalla As Integer
        Dim Pasos As Integer
        Dim Record() As String
        Dim Registro As String
        Dim okContinue As Boolean = True


        Dim ssceCommand As SqlCeCommand = ssceconn.CreateCommand
        Pasos = 0
        Pantalla = 0


        Dim Bitacora As System.IO.StreamWriter

        Dim Arch As System.IO.FileStream
        ' Removing the previous log means an errores.txt present after the import holds only this
        ' run's lines; File.Delete does not fail when the file is absent.
        System.IO.File.Delete(ruta & "errores.txt")
        ' From here any runtime error jumps to L_Error; the delete above is not covered.
        On Error GoTo L_Error
        Arch = New System.IO.FileStream(csvLocation & "SKU.txt", FileMode.Open, FileAccess.Read)


        Comienza = TimeOfDay
        Dim Sr As New StreamReader(Arch)

        If (ssceconn.State = ConnectionState.Closed) Then


            ssceconn.Open()
        End If

        'inserts a Datos
        ssceCommand.CommandText = "INSERT INTO Datos(Codigo, Descripcion, Precio) VALUES (?,?,?)"
        ' The command is prepared once and only the parameter values change per line, so every
        ' insert reuses it.
        ssceCommand.Parameters.Add("Codigo", SqlDbType.NText, 32)
        ssceCommand.Parameters.Add("Descripcion", SqlDbType.NText, 40)
        ssceCommand.Parameters.Add("Precio", SqlDbType.NText, 20)
        ssceCommand.Prepare()


        Pantalla = 1
        Pasos = 1
        Do
            Registro = Sr.ReadLine

            ' ReadLine returns Nothing at end of file; the loop condition then stops, so this
            ' branch only has to skip processing.
            If Registro Is Nothing Then


            Else
                Record = Registro.Split(",")
                ' A line with exactly two fields is skipped; otherwise the first three fields
                ' become Codigo, Descripcion and Precio and any further fields are ignored. A
                ' single-field line raises error 9 and is handled below as a format error.
                If (Record.Length <> 2) Then

                    ssceCommand.Parameters(0).Value = Record(0)
                    ssceCommand.Parameters(1).Value = Record(1)
                    ssceCommand.Parameters(2).Value = Record(2)
                    ssceCommand.ExecuteNonQuery()


                    ' Pasos counts rows since the last bar update. Both counters start at 1, so at
                    ' row 100 Pasos is 100 and the bar is set to 100, Pasos returns to 0 and then
                    ' 1 at row 101, and the next update comes at row 200; reaching Maximum also
                    ' forces an update.
                    If (Pasos = 100 Or Pantalla = My.Forms.Main.PgsCodeBar.Maximum) Then
                        Pasos = 0
                        My.Forms.Main.PgsCodeBar.Value = Pantalla
                    End If
                    Pantalla = Pantalla + 1
                    Pasos = Pasos + 1
                End If
            End If
        Loop While Not Registro Is Nothing


        Sr.Close()
        Arch.Close()
        GoTo L_Exit
L_Error:
        ' Error 5 appends the failing record to the log and resumes at the statement after the one
        ' that raised it.
        If Err.Number = 5 Then
            Bitacora = New System.IO.StreamWriter(ruta & "errores.txt", True)


            Bitacora.WriteLine(Registro)
            Bitacora.Close()
            Resume Next
        End If

        ' Error 9 is subscript out of range and 53 is file not found; these and any other error
        ' clear okContinue to cancel the import, then fall through to L_Exit.
        If Err.Number = 9 Then
            sound.Play()
            MsgBox("Error en el formato del Archivo!!!, revise el archivo origen e intente nuevamente. Importacion Cancelada...")
            okContinue = False
        ElseIf Err.Number = 53 Then
            sound.Play()
            MsgBox("No hay archivos a Cargar!!!, Favor de copiarlos a la terminal e intente nuevamente. Importacion Cancelada...")
            okContinue = False
        Else
            sound.Play()
            MsgBox("Error en la importacion: " & Err.Description & " Importacion Cancelada...")
            okContinue = False
        End If
L_Exit:
        ' Arch is Nothing when the source file could not be opened, so only a stream that was
        ' opened gets closed.
        If Not Arch Is Nothing Then Arch.Close()
        If (ssceconn.State = ConnectionState.Open) Then

            ssceconn.Close()
        End If

        ' okContinue is cleared by every error but 5, which resumes, so only a whole import shows
        ' the completion message.
        If okContinue Then
            Concluye = TimeOfDay
            MsgBox("Importacion Finalizada Inicio:" & Comienza & " Fin:" & Concluye)

            If System.IO.File.Exists(ruta & "errores.txt") Then
                sound.Play()
                MsgBox("Revise archivo de errores, hubieron codigos duplicados.")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fills only desc and precio. When nothing matches, every field is returned as Nothing.
    ''' </summary>
    Public Function verifyScan(ByVal scan As String) As info
        Try
            If (ssceconn.State = ConnectionState.Closed) Then
                ssceconn.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString())
            ' The implicit return value still holds its default here, so the caller gets empty
            ' strings as Nothing and a zero precio, the same as a miss.
            Return verifyScan
        End Try

        Dim reader As SqlCeDataReader

        Dim ssceCommand As SqlCeCommand = ssceconn.CreateCommand

        ' TableDirect reads Datos through the DatoID index instead of running a query; SetRange
        ' with Match limits the rows to Codigo equal to scan, and Seek positions at the first of
        ' them.
        ssceCommand.CommandType = CommandType.TableDirect
        ssceCommand.IndexName = "DatoID"
        ssceCommand.CommandText = "Datos"

        Dim fkValue() As Object = New Object() {scan}
        ssceCommand.SetRange(DbRangeOptions.Match, fkValue, Nothing)
        reader = ssceCommand.ExecuteReader(CommandBehavior.Default)

        ' Search the specified row 
        reader.Seek(DbSeekOptions.FirstEqual, fkValue)

        infop.precio = Nothing
        infop.desc = Nothing
        infop.item = Nothing


        ' Only the first matching row is used; further rows with the same code are ignored.
        While reader.Read()
            ' Precio is stored as text and converted to Decimal on assignment.
            infop.precio = reader("precio")
            infop.desc = reader("Descripcion")
            Exit While
        End While
        reader.Close()

        If (ssceconn.State = ConnectionState.Open) Then
            ssceconn.Close()
        End If

        Return infop
    End Function

    Public Function verifyAgc(ByVal scan As String) As infoAgc
        Try
            If (ssceconn.State = ConnectionState.Closed) Then
                ssceconn.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString())
            ' As in verifyScan, an open failure returns the default infoAgc with both fields
            ' Nothing.
            Return verifyAgc
        End Try

        Dim reader As SqlCeDataReader

        Dim ssceCommand As SqlCeCommand = ssceconn.CreateCommand

        ' Same seek pattern as verifyScan, but on table Agc through an index named Codigo, and it
        ' fills item and desc.
        ssceCommand.CommandType = CommandType.TableDirect
        ssceCommand.IndexName = "Codigo"
        ssceCommand.CommandText = "Agc"

        Dim fkValue() As Object = New Object() {scan}
        ssceCommand.SetRange(DbRangeOptions.Match, fkValue, Nothing)
        reader = ssceCommand.ExecuteReader(CommandBehavior.Default)

        ' Search the specified row 
        reader.Seek(DbSeekOptions.FirstEqual, fkValue)

        infoa.item = Nothing
        infoa.desc = Nothing


        While reader.Read()
            infoa.item = reader("codigo")
            infoa.desc = reader("descripcion")
            Exit While
        End While
        reader.Close()

        If (ssceconn.State = ConnectionState.Open) Then
            ssceconn.Close()
        End If

        Return infoa
    End Function


    ''' <summary>
    ''' Sets Cantidad on every Ubica row whose Ubicacion equals ubica; if none match, nothing
    ''' changes and no error is raised.
    ''' </summary>
    Public Sub updateUbica(ByVal ubica As String, ByVal cantidad As String)

        If (ssceconn.State = ConnectionState.Closed) Then

            ssceconn.Open()

        End If
        On Error GoTo L_Error

        Dim ssceCommand As SqlCeCommand = ssceconn.CreateCommand
        ssceCommand.CommandText = "UPDATE Ubica SET Cantidad = ?  WHERE Ubicacion = ?"
        ' The ? placeholders are filled in the order the parameters are added, so Cantidad must be
        ' added before Ubicacion.
        ssceCommand.Parameters.Add("Cantidad", cantidad)
        ssceCommand.Parameters.Add("Ubicacion", ubica)
        ssceCommand.ExecuteNonQuery()
        GoTo L_Exit
' Shows the error number and text; only error 5 resumes at the next statement, and any other error
' falls through to L_Exit, which just closes the connection.
L_Error:
        MsgBox(Err.Number)
        MsgBox(Err.Description)
        If Err.Number = 5 Then
            Resume Next
        End If
L_Exit:


        If (ssceconn.State = ConnectionState.Open) Then
            ssceconn.Close()
        End If
    End Sub
    Public Sub Inserta_Ubica(ByVal ubica As String)

        If (ssceconn.State = ConnectionState.Closed) Then

            ssceconn.Open()

        End If
        On Error GoTo L_Error

        Dim ssceCommand As SqlCeCommand = ssceconn.CreateCommand
        ' Starts the location with Cantidad 0. UbicaID is not a unique index, so inserting an
        ' existing location adds a second row, and updateUbica then changes both.
        ssceCommand.CommandText = "INSERT INTO Ubica(Ubicacion, Cantidad) VALUES (?,'0')"
        ssceCommand.Parameters.Add("Ubicacion", ubica)
        ssceCommand.ExecuteNonQuery()
        GoTo L_Exit
L_Error:
        MsgBox(Err.Number)
        MsgBox(Err.Description)
        If Err.Number = 5 Then
            Resume Next
        End If
L_Exit:


        If (ssceconn.State = ConnectionState.Open) Then
            ssceconn.Close()
        End If
    End Sub
    ''' <summary>
    ''' Appends one row per call, so repeated counts of the same code and location stay as separate
    ''' rows rather than being summed, and exportInvtToFile writes each of them.
    ''' </summary>
    Public Sub updateInventario(ByVal cbarras As String, ByVal ubica As String, ByVal cantidad As String)

        If (ssceconn.State = ConnectionState.Closed) Then

            ssceconn.Open()

        End If

        Dim ssceCommand As SqlCeCommand = ssceconn.CreateCommand
        On Error GoTo L_Error
        ssceCommand.CommandText = "INSERT INTO Inventario(Codigo, Ubicacion, Cantidad) VALUES (?,?,?)"
        ssceCommand.Parameters.Add("Codigo", SqlDbType.NText, 32)
        ssceCommand.Parameters.Add("Ubicacion", SqlDbType.NText, 10)
        ssceCommand.Parameters.Add("Cantidad", SqlDbType.NText, 5)
        ssceCommand.Prepare()

        ssceCommand.Parameters(0).Value = cbarras
        ssceCommand.Parameters(1).Value = ubica
        ssceCommand.Parameters(2).Value = cantidad
        ssceCommand.ExecuteNonQuery()
        GoTo L_Exit
L_Error:
        MsgBox(Err.Number)
        MsgBox(Err.Description)
        If Err.Number = 5 Then
            Resume Next
        End If
L_Exit:


        If (ssceconn.State = ConnectionState.Open) Then
            ssceconn.Close()
        End If
    End Sub
    Public Sub limpiaInventario()

        If (ssceconn.State = ConnectionState.Closed) Then

            ssceconn.Open()

        End If

        ' Removes every counted row but keeps the table and its index, unlike limpiaProductos,
        ' which recreates its table.
        Dim ssceCommand As SqlCeCommand = New SqlCeCommand("DELETE FROM Inventario", ssceconn)
        ssceCommand.ExecuteNonQuery()

        If (ssceconn.State = ConnectionState.Open) Then
            ssceconn.Close()
        End If
    End Sub
    Public Sub limpiaUbica()

        If (ssceconn.State = ConnectionState.Closed) Then

            ssceconn.Open()

        End If
        Dim ssceCommand As SqlCeCommand = New SqlCeCommand("DELETE FROM Ubica", ssceconn)
        ssceCommand.ExecuteNonQuery()

        If (ssceconn.State = ConnectionState.Open) Then
            ssceconn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes every Inventario row to a text file named from sArchivo, in a folder chosen by
    ''' bTerminal, in a layout the user picks.
    ''' </summary>
    Public Sub exportInvtToFile()
        ' Character code 59 is a semicolon, used as the field separator.
        Dim separador As Integer = 59
        Dim response As DialogResult
        Dim pregunta As Boolean = False
        Dim comando As New SqlCeCommand
        Dim archivo As System.IO.FileStream

        ' Button2 makes No the default, so just confirming the dialog gives the two-field
        ' Codigo;Cantidad layout.
        response = MessageBox.Show("Guardar archivos por Mueble?", "Guarda por Mueble/Todo", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If response = Windows.Forms.DialogResult.Yes Then pregunta = True

        If (ssceconn.State = ConnectionState.Closed) Then

            ssceconn.Open()

        End If
        Dim sfile As String

        If bTerminal Then
            sfile = "\StorageCard\INVENTARIOS\" & sArchivo & ".txt"
            ' CreateNew throws if the file already exists, so an earlier export with the same
            ' sArchivo is never overwritten.
            archivo = New System.IO.FileStream(sfile, FileMode.CreateNew, FileAccess.Write)
        Else
            sfile = "\SDMMC\INVENTARIOS\invt" & sArchivo & ".txt"
            archivo = New System.IO.FileStream(sfile, FileMode.CreateNew, FileAccess.Write)
        End If

        Dim ReportWriter As New System.IO.StreamWriter(archivo)
        Dim linea As String
        comando.CommandText = "SELECT * FROM Inventario"
        comando.Connection = ssceconn
        comando.CommandType = CommandType.Text
        Dim theReader As SqlCeDataReader

        theReader = comando.ExecuteReader
        While theReader.Read


            If pregunta = False Then
                linea = theReader("Codigo") & Chr(separador) & theReader("Cantidad")
                ReportWriter.WriteLine(linea)

            Else
                ' With Yes, a row at location A1 with code 750 and count 3 is written as A1;750;3;
                ' with No it is written as 750;3.
                linea = theReader("Ubicacion") & Chr(separador) & theReader("Codigo") & Chr(separador) & theReader("Cantidad")
                ReportWriter.WriteLine(linea)
            End If
        End While
        ReportWriter.Close()
        archivo.Close()

        If (ssceconn.State = ConnectionState.Open) Then
            ssceconn.Close()
        End If
    End Sub


    ''' <summary>
    ''' Empties Datos by dropping and recreating it, which also restarts the identity at 0 and
    ''' rebuilds the DatoID index that verifyScan seeks through.
    ''' </summary>
    Public Sub limpiaProductos()

        If (ssceconn.State = ConnectionState.Closed) Then

            ssceconn.Open()

        End If


        Dim ssceCommand As SqlCeCommand = ssceconn.CreateCommand


        ssceCommand.CommandText = "DROP TABLE Datos"

        ssceCommand.ExecuteNonQuery()


        Dim ssceCommand2 As SqlCeCommand = ssceconn.CreateCommand

        ' Descripcion is sized 40 here, the same size convertToSQL gives its Descripcion
        ' parameter.
        ssceCommand2.CommandText = "CREATE TABLE Datos(id int IDENTITY(0,1) PRIMARY KEY, Codigo nvarchar(32), Descripcion nvarchar(40), Precio nvarchar(20))"
        ssceCommand2.ExecuteNonQuery()

        ssceCommand2.CommandText = "CREATE INDEX DatoID ON Datos(Codigo)"
        ssceCommand2.ExecuteNonQuery()

        If (ssceconn.State = ConnectionState.Open) Then
            ssceconn.Close()
        End If
    End Sub

End Class
