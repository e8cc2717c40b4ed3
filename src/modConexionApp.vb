' Holds one shared OLE DB connection to the password-protected Jet database named base_app in the
' application folder, used for the local control settings. conexionBdApp must open that connection
' before consultar or either execSql is called, since all three build their commands on it without
' opening it.
Imports System.Data.OleDb

Public NotInheritable Class modConexionApp
    Private Shared conexion As New OleDbConnection

    Public Shared Sub conexionBdApp()
        Dim cadenaConexion As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
            "Data Source=" & My.Application.Info.DirectoryPath & "\" & "base_app" & _
            ";Jet OLEDB:Database Password=<DB_PASSWORD>"

        Try
            If conexion.State = ConnectionState.Open Then
                conexion.Close()
            End If

            conexion.ConnectionString = cadenaConexion
            conexion.Open()
        Catch ex As Exception
            ' On any open failure actualizaBaseApp gets the same string and the open is tried
            ' once more; a second failure is raised to the caller.
            modBaseApp.actualizaBaseApp(cadenaConexion)
            If conexion.State <> ConnectionState.Open Then
                conexion.ConnectionString = cadenaConexion
                conexion.Open()
            End If
        End Try
    End Sub

    Public Shared Function consultar(sql As String) As DataTable
        Dim adapter As New OleDbDataAdapter
        Dim dt As New DataSet

        ' The adapter opens and closes the shared connection itself if it is closed, and leaves it
        ' open if it already is.
        adapter = New OleDbDataAdapter(sql, conexion)
        adapter.Fill(dt)

        Return dt.Tables(0)
    End Function

    Public Shared Sub execSql(sql As String)
        Dim cmd As New OleDbCommand(sql, conexion)
        cmd.ExecuteNonQuery()
    End Sub

    Public Shared Sub execSql(sql As String, ParamArray parametros() As Object)
        Dim cmd As New OleDbCommand(sql, conexion)

        For Each valor As Object In parametros
            ' OLE DB binds ? placeholders by position, so values must come in the order of the ?
            ' marks.
            cmd.Parameters.AddWithValue("?", valor)
        Next

        cmd.ExecuteNonQuery()
    End Sub
End Class
