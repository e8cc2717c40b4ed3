' Talks to the MySQL server whose host, user, password and port are read from the local control
' table. conectar loads those settings into the module fields and opens the shared connection,
' showing the settings form when reading or opening fails. execSql, copiaSeguridad,
' RestaurarCopiaSeguridad and actualizarImagen each call it, switch to the target database, do one
' job and close it. consultar instead builds its own short-lived connection from the fields
' already loaded, so conectar must have run first.
Imports MySql.Data.MySqlClient

Module modConexionServer
    Public conexionServidor As New MySqlConnection
    Public bdComunServer As String = "gtd_comun"
    Public SERVIDORSERVIDOR, USUARIOSERVIDOR, CONTRASEÑASERVIDOR, bdEmpresaServer, PUERTODB As String

    Public Sub conectar()
        Try
            Dim dr As DataRow

            ' Rows(0) throws when control has no row, and a null column fails the string
            ' assignment; either case lands in the catch.
            dr = modConexionApp.consultar("SELECT * FROM control").Rows(0)
            SERVIDORSERVIDOR = dr.Item("servidor")
            USUARIOSERVIDOR = dr.Item("usuarioservidor")
            CONTRASEÑASERVIDOR = dr.Item("contrasenaservidor")
            PUERTODB = dr.Item("puertoservidor")
        Catch ex As Exception
            ' After the settings form closes, conectar calls itself again to reread the table, so
            ' it keeps prompting until the read succeeds.
            frmEditarConexion.ShowDialog()
            conectar()

            Exit Sub
        End Try

        Try
            If conexionServidor.State = ConnectionState.Open Then conexionServidor.Close()

            conexionServidor.ConnectionString = "Server=" & SERVIDORSERVIDOR & "; Uid=" & USUARIOSERVIDOR & "; " & vbCrLf & _
                    "                    Pwd=" & CONTRASEÑASERVIDOR & "; Port=" & PUERTODB & "; old guids=true"

            conexionServidor.Open()
        Catch ex As Exception
            ' If the server cannot be opened, the form is shown once and End then terminates the
            ' whole application.
            frmEditarConexion.ShowDialog()
            End
        End Try
    End Sub

    Public Function consultar(sql As String, baseDatos As String, ParamArray parametros() As Object) As DataTable
        Dim dt As New DataTable
        Dim cadenaConexion As String

        cadenaConexion = "Server=" & SERVIDORSERVIDOR & _
            ";Uid=" & USUARIOSERVIDOR & _
            ";Pwd=" & CONTRASEÑASERVIDOR & _
            ";Port=" & PUERTODB & _
            ";Database=" & baseDatos & _
            ";OldGuids=true"

        Using conn As New MySqlConnection(cadenaConexion)
            Try
                conn.Open()
                Dim adapt As New MySqlDataAdapter(sql, conn)
                ' Los valores van como @p0, @p1... en el orden en que se pasan.
                For i As Integer = 0 To parametros.Length - 1
                    adapt.SelectCommand.Parameters.AddWithValue("@p" & i, parametros(i))
                Next
                adapt.Fill(dt)
            Catch ex As Exception
                ' Errors are only shown in a message; the caller still gets a table, empty if the
                ' open or query failed before any row was loaded.
                MsgBox("Error al consultar: " & ex.Message)
            End Try
        End Using

        Return dt
    End Function

    Public Sub execSql(sql As String, baseDatos As String)
        modConexionServer.conectar()
        modConexionServer.conexionServidor.ChangeDatabase(baseDatos)

        Dim cmd As New MySqlCommand(sql, conexionServidor)
        cmd.ExecuteNonQuery()

        modConexionServer.conexionServidor.Close()
    End Sub

    Friend Sub copiaSeguridad(baseDatos As String, ruta As String, fechaHora As String)
        modConexionServer.conectar()

        modConexionServer.conexionServidor.ChangeDatabase(baseDatos)

        Dim cmd As New MySqlCommand
        cmd.Connection = modConexionServer.conexionServidor

        Dim mb As New MySqlBackup(cmd)

        ' The dump goes into a subfolder named from the given timestamp, so ruta C:\copias with
        ' fechaHora 1200 writes C:\copias\backup_1200\gtd_comun.sql for gtd_comun.
        ruta &= "\backup_" & fechaHora

        System.IO.Directory.CreateDirectory(ruta)
        mb.ExportToFile(ruta & "\" & baseDatos & ".sql")
        modConexionServer.conexionServidor.Close()
    End Sub

    Friend Sub RestaurarCopiaSeguridad(ruta As String)
        Dim sqlCreateDatabase As MySqlCommand
        Dim sqlDropDatabase As MySqlCommand
        Dim baseDatos As String

        For Each archivo In My.Computer.FileSystem.GetFiles(ruta)
            ' Each file restores the database named after it, so gtd_comun.sql drops, recreates
            ' and fills gtd_comun.
            baseDatos = IO.Path.GetFileName(archivo)
            baseDatos = baseDatos.Replace(".sql", "")

            ' conectar runs once per file because each iteration closes the connection at its end.
            modConexionServer.conectar()
            ' The database may or may not exist yet, since DROP uses IF EXISTS.
            sqlDropDatabase = New MySqlCommand("DROP DATABASE IF EXISTS `" & baseDatos.Replace("`", "``") & "`", modConexionServer.conexionServidor)
            sqlDropDatabase.ExecuteNonQuery()

            sqlCreateDatabase = New MySqlCommand("CREATE DATABASE `" & baseDatos.Replace("`", "``") & "`", modConexionServer.conexionServidor)
            sqlCreateDatabase.ExecuteNonQuery()

            modConexionServer.conexionServidor.ChangeDatabase(baseDatos)
            sqlCreateDatabase.Connection = modConexionServer.conexionServidor

            Dim mb As New MySqlBackup(sqlCreateDatabase)
            mb.ImportFromFile(archivo)

            modConexionServer.conexionServidor.Close()
        Next
    End Sub

    Public Sub actualizarImagen(imagen As Image, tabla As String, columna As String, id As Integer, baseDatos As String)
        conectar()
        conexionServidor.ChangeDatabase(baseDatos)

        Try
            Dim ms As New IO.MemoryStream

            ' RawFormat keeps the image's own encoding, so the stored bytes are in the format the
            ' image was loaded from.
            imagen.Save(ms, imagen.RawFormat)

            Dim imageBinary As Byte() = ms.ToArray()

            Dim sql As New MySqlCommand("UPDATE " & tabla & " SET " & columna & "=@imagen WHERE id=" & id & "", conexionServidor)

            sql.Parameters.AddWithValue("@imagen", imageBinary)
            sql.ExecuteNonQuery()
        Catch ex As Exception
            ' Any exception here shows its own message.
            MsgBox("Error al guardar la imagen: " & ex.Message)
        End Try

        conexionServidor.Close()
    End Sub
End Module
