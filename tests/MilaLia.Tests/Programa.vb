Imports MySql.Data.MySqlClient

' Lo que las pruebas necesitan del entorno en que corre el programa: su carpeta (la del ejecutor,
' copiado junto a MilaLia.exe) y el MariaDB de las pruebas que arranca stubs/servicios.sh.
Public Module Programa
    Public ReadOnly Carpeta As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly PuertoDb As String = If(Environment.GetEnvironmentVariable("MILALIA_PUERTO_DB"), "3306")
    Public Const UsuarioDb As String = "milalia"

    ''' <summary>Consulta directa al servidor, para comprobar lo que el programa dejó escrito.</summary>
    Public Function Consulta(sql As String, Optional baseDatos As String = "") As DataTable
        Dim tabla As New DataTable
        Using conexion As New MySqlConnection($"Server=127.0.0.1;Port={PuertoDb};Uid={UsuarioDb};Pwd={UsuarioDb};Database={baseDatos};OldGuids=true")
            conexion.Open()
            Using adaptador As New MySqlDataAdapter(sql, conexion)
                adaptador.Fill(tabla)
            End Using
        End Using
        Return tabla
    End Function

    Public Function Valor(sql As String, Optional baseDatos As String = "") As Object
        Dim tabla = Consulta(sql, baseDatos)
        Return If(tabla.Rows.Count = 0, Nothing, tabla.Rows(0)(0))
    End Function

    ''' <summary>Trabajos que el sustituto de Crystal Reports dejó en la impresora predeterminada.</summary>
    Public Function Impresos(Optional impresora As String = "predeterminada") As List(Of String)
        Dim dir = Path.Combine(Carpeta, "impresoras", impresora)
        If Not Directory.Exists(dir) Then Return New List(Of String)
        Return Directory.GetFiles(dir).OrderBy(Function(f) f).Select(Function(f) File.ReadAllText(f)).ToList()
    End Function

    Public Sub BorrarImpresos()
        If Directory.Exists(Path.Combine(Carpeta, "impresoras")) Then Directory.Delete(Path.Combine(Carpeta, "impresoras"), True)
    End Sub
End Module
