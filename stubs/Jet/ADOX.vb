' Sustituto de ADOX (Microsoft ADO Ext., biblioteca COM de Windows) para Mono: Catalog.Create crea
' la base de "Data Source=" como archivo SQLite vacío, que luego abre el OleDbConnection de
' stubs/Jet/OleDb.vb. Solo está lo que usa modBaseApp.crearBd.
Imports Mono.Data.Sqlite

Namespace Global.ADOX

    Public Class Catalog
        Public Sub Create(cadenaConexion As String)
            Dim ruta As String = Global.System.Data.OleDb.JetSqlite.RutaArchivo(cadenaConexion)
            ' Como ADOX, falla si el archivo ya existe; modBaseApp.crearBd ignora ese error.
            If IO.File.Exists(ruta) Then Throw New IO.IOException("La base de datos ya existe: " & ruta)
            SqliteConnection.CreateFile(ruta)
        End Sub
    End Class

End Namespace
