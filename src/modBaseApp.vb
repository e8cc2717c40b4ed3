' Creates the local OLE DB database if needed and brings its schema up to date: missing tables and
' columns are added, and a failing DDL statement is ignored. actualizaBaseApp drives the whole
' process. It creates the file through the ADOX catalog, opens the shared connection, and calls
' actualizartablas and then actualizarCampos for each column of the "control" table. It then seeds
' one row if the table is empty, while moving frmProgreso through two steps. Every helper runs on
' the module-level connection, so actualizaBaseApp must open it before they are called.
Imports System.Data.OleDb

Module modBaseApp
    ''' <summary>
    ''' Shared by every helper here; it stays open after actualizaBaseApp returns, which lets
    ''' relacionarTablas use it later.
    ''' </summary>
    Private conexion As New OleDbConnection
    Private cat As New ADOX.Catalog
    Public Sub actualizaBaseApp(ByVal cadenaConexion As String)
        frmProgreso.Show()
        ' Two progress steps: one after the connection opens and one after the control table is
        ' updated.
        frmProgreso.pbProceso.Maximum = 2
        Dim pausa As Integer = 10
        Dim contarProgreso As Integer = 0
        crearBd(cadenaConexion)
        ' ConnectionString cannot be changed on an open OleDbConnection, so a connection left open
        ' by an earlier call is closed first.
        If conexion.State = ConnectionState.Open Then
            conexion.Close()
        End If

        conexion.ConnectionString = cadenaConexion
        conexion.Open()
        contarProgreso += 1
        frmProgreso.progreso(contarProgreso)
        Threading.Thread.Sleep(pausa)

        Dim nombreTabla As String

        nombreTabla = "control"

        ' Every column is added as a separate ALTER TABLE. Columns that already exist fail and are
        ' skipped, so running this again only adds the new ones.
        actualizartablas(nombreTabla)
        actualizarCampos(nombreTabla, "id", "autonumerico", "nn, pk")
        actualizarCampos(nombreTabla, "version", "texto")
        actualizarCampos(nombreTabla, "instalacion", "fecha")
        actualizarCampos(nombreTabla, "idempresa", "numero")
        actualizarCampos(nombreTabla, "idusuario", "numero")
        actualizarCampos(nombreTabla, "claveusuario", "texto")
        actualizarCampos(nombreTabla, "portamonedas", "texto", "df=''")
        actualizarCampos(nombreTabla, "tiempocobro", "numero", "df=10")
        actualizarCampos(nombreTabla, "tamañoLetra", "numero", "df=10")
        actualizarCampos(nombreTabla, "numeroDecimales", "numero", "df=2")
        actualizarCampos(nombreTabla, "tecladoAlfanumerico", "sino", "df=True")
        actualizarCampos(nombreTabla, "tecladoNumerico", "sino", "df=True")
        actualizarCampos(nombreTabla, "idlicencia", "numero", "df=0")
        actualizarCampos(nombreTabla, "conexion", "texto")
        actualizarCampos(nombreTabla, "antelacionnotificaciones", "numero", "df=3")
        actualizarCampos(nombreTabla, "servidor", "texto")
        actualizarCampos(nombreTabla, "usuarioservidor", "texto")
        actualizarCampos(nombreTabla, "contrasenaservidor", "texto")
        actualizarCampos(nombreTabla, "puertoservidor", "numero", "df=0")
        actualizarCampos(nombreTabla, "webservice", "texto")
        actualizarCampos(nombreTabla, "tamañoTicket", "texto", "df='80MM'")
        actualizarCampos(nombreTabla, "sincronizaDespacho", "sino")
        actualizarCampos(nombreTabla, "sincronizacionDespacho", "texto")
        actualizarCampos(nombreTabla, "impresoraetiquetas", "texto")
        actualizarCampos(nombreTabla, "ticketRegalo", "sino", "df=False")
        actualizarCampos(nombreTabla, "pedidosMostrador", "sino", "df=False")
        actualizarCampos(nombreTabla, "imprimirMostrador", "sino", "df=False")
        actualizarCampos(nombreTabla, "maestro", "sino", "df=True")
        actualizarCampos(nombreTabla, "accesoProductos", "sino", "df=False")
        actualizarCampos(nombreTabla, "resolucionPantalla", "texto")
        ' Ensures the control table holds at least one row, with version '1.00' and today's short
        ' date as the installation date.
        Dim registrosControl As DataTable = consultarRegistros("SELECT * FROM " & nombreTabla)
        If registrosControl.Rows.Count = 0 Then
            ' insertamos un registro
            exeSql("INSERT INTO " & nombreTabla & " (version, instalacion) VALUES ('" & "1.00" & "', '" & Date.Now.ToShortDateString & "')")
        End If
        contarProgreso += 1
        frmProgreso.progreso(contarProgreso)
        Threading.Thread.Sleep(pausa)

        frmProgreso.Close()
    End Sub
    ''' <summary>
    ''' ADOX Catalog.Create raises an error when the database already exists. That exception is
    ''' swallowed, so calling this on every start is harmless.
    ''' </summary>
    Private Sub crearBd(ByVal cadenaConexion As String)
        Try
            cat.Create(cadenaConexion)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates an empty table. If the table exists the statement fails, and the error is ignored.
    ''' </summary>
    Private Sub actualizartablas(ByVal nombreTabla As String)
        Try
            Dim sql As New OleDbCommand("CREATE TABLE " & nombreTabla & "", conexion)
            sql.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the column clause from atributos, a comma-separated list. For example "nn, pk"
    ''' becomes " NOT NULL PRIMARY KEY", and "df='80MM'" becomes " DEFAULT '80MM'". An empty
    ''' atributos yields one empty item that matches no case, which leaves no extra clause.
    ''' </summary>
    Private Sub actualizarCampos(ByVal tabla As String, ByVal columna As String, ByVal tipo As String, Optional ByVal atributos As String = "")
        Dim propiedades As String = ""
        ' CChar keeps only the first character, so the split is on the comma alone, and the Trim
        ' on the next line removes the following space.
        Dim lp() As String = atributos.Split(CChar(", "))
        Dim p() As String
        For Each c As String In lp
            p = Trim(c).Split(CChar("="))
            Select Case p(0)
                Case "nn"
                    propiedades &= " NOT NULL"
                Case "pk"
                    propiedades &= " PRIMARY KEY"
                Case "df"
                    ' Only the text between the first and second "=" is used as the default value.
                    propiedades &= " DEFAULT " & p(1)
            End Select
        Next
        Try
            ' Maps the module's type names to Access/Jet SQL types. A tipo that is not listed adds
            ' nothing. Any failure, such as a column that already exists, is ignored.
            Select Case tipo
                Case "autonumerico"
                    Dim sql As New OleDbCommand("ALTER TABLE " & tabla & " ADD COLUMN " & columna & " Counter" + propiedades, conexion)
                    sql.ExecuteNonQuery()
                Case "numero"
                    Dim sql As New OleDbCommand("ALTER TABLE " & tabla & " ADD COLUMN " & columna & " integer" & propiedades, conexion)
                    sql.ExecuteNonQuery()
                Case "decimal"
                    Dim sql As New OleDbCommand("ALTER TABLE " & tabla & " ADD COLUMN " & columna & " single" & propiedades, conexion)
                    sql.ExecuteNonQuery()
                Case "texto"
                    Dim sql As New OleDbCommand("ALTER TABLE " & tabla & " ADD COLUMN " & columna & " varchar (255)" & propiedades, conexion)
                    sql.ExecuteNonQuery()
                Case "memo"
                    Dim sql As New OleDbCommand("ALTER TABLE " & tabla & " ADD COLUMN " & columna & " text" & propiedades, conexion)
                    sql.ExecuteNonQuery()
                Case "fecha"
                    Dim sql As New OleDbCommand("ALTER TABLE " & tabla & " ADD COLUMN " & columna & " DATE" & propiedades, conexion)
                    sql.ExecuteNonQuery()
                Case "hora"
                    Dim sql As New OleDbCommand("ALTER TABLE " & tabla & " ADD COLUMN " & columna & " time" & propiedades, conexion)
                    sql.ExecuteNonQuery()
                Case "sino"
                    Dim sql As New OleDbCommand("ALTER TABLE " & tabla & " ADD COLUMN " & columna & " YesNo" & propiedades, conexion)
                    sql.ExecuteNonQuery()
            End Select
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds a named foreign key with cascading delete and update. Errors, such as the constraint
    ''' already being present, are swallowed. This needs conexion to be open already.
    ''' </summary>
    Public Sub relacionarTablas(ByVal tablaForanea As String, ByVal campoForaneo As String, ByVal tablaReferencia As String, ByVal campoReferencia As String, ByVal nombreRelacion As String)
        Try
            Dim sql As New OleDbCommand("ALTER TABLE " & tablaForanea & " ADD CONSTRAINT " & nombreRelacion & " FOREIGN KEY (" & campoForaneo & ") REFERENCES " & tablaReferencia & "(" & campoReferencia & ") ON DELETE CASCADE ON UPDATE CASCADE", conexion)
            sql.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills a DataSet and returns its first table. The adapter created on the first line is
    ''' replaced before it is used.
    ''' </summary>
    Private Function consultarRegistros(ByVal sql As String) As DataTable
        Dim miAdaptador As New OleDbDataAdapter
        Dim miTabla As New DataSet
        miAdaptador = New OleDbDataAdapter(sql, conexion)
        miAdaptador.Fill(miTabla)
        Return miTabla.Tables(0)
    End Function

    Private Sub exeSql(ByVal sql As String)
        Dim insertar As New OleDbCommand(sql, conexion)
        insertar.ExecuteNonQuery()
    End Sub
    Private Sub cargarTablas(ByVal fichero As String)
        Dim ficheroXml As String = My.Application.Info.DirectoryPath & "\" & fichero
        Dim ficheroAdministradores As New Xml.XmlDocument()
        ficheroAdministradores.Load(ficheroXml)
        Dim administradores As Xml.XmlNodeList
        Dim administrador As Xml.XmlNode
    End Sub

End Module
