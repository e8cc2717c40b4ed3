' Sustituto de System.Data.OleDb (Jet/Access) para Mono, donde OleDb no está implementado.
' Cada archivo Access nombrado en "Data Source=" se guarda como un archivo SQLite a través de
' Mono.Data.Sqlite. Provider y "Jet OLEDB:Database Password" se ignoran. Solo están los miembros
' que usan modConexionApp, modBaseApp y modTaberdic; el SQL de Jet que envían se traduce en
' JetSqlite. Al compilarse dentro de MilaLia.exe, estos tipos tapan a los de System.Data.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend cn As SqliteConnection

        Public Property ConnectionString As String = ""

        Public ReadOnly Property State As ConnectionState
            Get
                If cn IsNot Nothing AndAlso cn.State = ConnectionState.Open Then Return ConnectionState.Open
                Return ConnectionState.Closed
            End Get
        End Property

        Public Sub Open()
            Dim ruta As String = JetSqlite.RutaArchivo(ConnectionString)
            ' Como Jet, no crea la base: modConexionApp.conexionBdApp usa este error para crearla.
            If Not IO.File.Exists(ruta) Then Throw New IO.FileNotFoundException("No existe la base de datos " & ruta, ruta)
            cn = New SqliteConnection("Data Source=" & ruta)
            cn.Open()
        End Sub

        Public Sub Close()
            If cn IsNot Nothing Then
                cn.Close()
                cn.Dispose()
                cn = Nothing
            End If
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly valores As New List(Of Object)

        ' El nombre no cuenta: como en OLE DB, los "?" se enlazan en el orden en que se añaden.
        Public Sub AddWithValue(nombre As String, valor As Object)
            valores.Add(valor)
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly sql As String
        Private ReadOnly conexion As OleDbConnection

        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(sql As String, conexion As OleDbConnection)
            Me.sql = sql
            Me.conexion = conexion
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Dim cn As SqliteConnection = JetSqlite.Abierta(conexion)
            Dim m As Match

            ' CREATE TABLE sin columnas (modBaseApp.actualizartablas): SQLite exige al menos una, así
            ' que se crea con la columna de relleno, que desaparece al añadir la primera de verdad.
            m = Regex.Match(sql, "^\s*CREATE\s+TABLE\s+([^\s(]+)\s*$", RegexOptions.IgnoreCase)
            If m.Success Then
                Return JetSqlite.Ejecutar(cn, "CREATE TABLE " & m.Groups(1).Value & " (" & JetSqlite.RELLENO & " INT)")
            End If

            ' ALTER TABLE t ADD COLUMN c <tipo Jet> <propiedades> (modBaseApp.actualizarCampos).
            m = Regex.Match(sql, "^\s*ALTER\s+TABLE\s+(\S+)\s+ADD\s+COLUMN\s+(\S+)\s+(Counter|integer|single|varchar\s*\(\s*\d+\s*\)|text|DATE|time|YesNo)(?!\w)(.*)$",
                            RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then
                Return JetSqlite.AñadirColumna(cn, m.Groups(1).Value, m.Groups(2).Value, m.Groups(3).Value, m.Groups(4).Value)
            End If

            ' ALTER TABLE ... ADD CONSTRAINT ... FOREIGN KEY (modBaseApp.relacionarTablas, que hoy no
            ' se llama): SQLite no puede añadir restricciones a una tabla que ya existe, así que se
            ' ignora y la relación (con sus cascadas) no se crea.
            If Regex.IsMatch(sql, "^\s*ALTER\s+TABLE\s+\S+\s+ADD\s+CONSTRAINT\s", RegexOptions.IgnoreCase) Then Return 0

            Return JetSqlite.Ejecutar(cn, JetSqlite.Traducir(sql), Parameters.valores)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly sql As String
        Private ReadOnly conexion As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(sql As String, conexion As OleDbConnection)
            Me.sql = sql
            Me.conexion = conexion
        End Sub

        Public Function Fill(dataSet As DataSet) As Integer
            Dim cn As SqliteConnection = JetSqlite.Abierta(conexion)
            ' SQLite expande "SELECT *" con el esquema que la conexión tiene en memoria, y no ve las
            ' columnas que otra conexión (modBaseApp) haya añadido hasta leer la base; esta lectura
            ' previa se lo hace recargar.
            JetSqlite.Ejecutar(cn, "SELECT 1 FROM sqlite_master LIMIT 1")
            Using da As New SqliteDataAdapter(JetSqlite.Traducir(sql), cn)
                Fill = da.Fill(dataSet)
            End Using
            ' SELECT * no debe devolver la columna de relleno de una tabla aún sin columnas.
            For Each tabla As DataTable In dataSet.Tables
                If tabla.Columns.Contains(JetSqlite.RELLENO) Then tabla.Columns.Remove(JetSqlite.RELLENO)
            Next
        End Function
    End Class

    ' Utilidades internas: cadena de conexión y traducción de Jet SQL a SQLite.
    Friend NotInheritable Class JetSqlite
        ' Columna que tiene una tabla creada con "CREATE TABLE x" hasta recibir su primera columna.
        Friend Const RELLENO As String = "jet_sin_columnas"

        ' Ruta de "Data Source=", con "\" cambiada por "/" fuera de Windows.
        Friend Shared Function RutaArchivo(cadenaConexion As String) As String
            For Each parte As String In cadenaConexion.Split(";"c)
                Dim clave() As String = parte.Split(New Char() {"="c}, 2)
                If clave.Length = 2 AndAlso clave(0).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Dim ruta As String = clave(1).Trim
                    If IO.Path.DirectorySeparatorChar <> "\"c Then ruta = ruta.Replace("\", "/")
                    Return ruta
                End If
            Next
            Throw New ArgumentException("La cadena de conexión no tiene Data Source")
        End Function

        Friend Shared Function Abierta(conexion As OleDbConnection) As SqliteConnection
            If conexion Is Nothing OrElse conexion.cn Is Nothing Then Throw New InvalidOperationException("La conexión no está abierta")
            Return conexion.cn
        End Function

        ' Literales de fecha de Jet #m/d/aaaa# (modTaberdic) a texto 'aaaa-mm-dd', que se compara bien
        ' con fechas guardadas como texto ISO. True/False y los "?" los entiende SQLite tal cual.
        Friend Shared Function Traducir(sql As String) As String
            Return Regex.Replace(sql, "#(\d{1,2})/(\d{1,2})/(\d{4})#",
                                 Function(f) String.Format("'{0}-{1:00}-{2:00}'", f.Groups(3).Value, CInt(f.Groups(1).Value), CInt(f.Groups(2).Value)))
        End Function

        Friend Shared Function Ejecutar(cn As SqliteConnection, sql As String, Optional valores As List(Of Object) = Nothing) As Integer
            Using cmd As New SqliteCommand(sql, cn)
                If valores IsNot Nothing Then
                    For Each valor As Object In valores
                        ' Sin nombre: SQLite lo enlaza por posición al siguiente "?".
                        cmd.Parameters.Add(New SqliteParameter With {.Value = valor})
                    Next
                End If
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Friend Shared Function AñadirColumna(cn As SqliteConnection, tabla As String, columna As String, tipoJet As String, propiedades As String) As Integer
            Dim tipo As String
            ' Los tipos declarados deciden el tipo .NET con que Mono.Data.Sqlite llena la DataTable.
            Select Case tipoJet.ToLower
                Case "counter"
                    If propiedades.ToUpper.Contains("PRIMARY KEY") Then
                        ' Autonumérico: solo una clave "INTEGER PRIMARY KEY" se numera sola en SQLite.
                        tipo = "INTEGER"
                        propiedades = Regex.Replace(propiedades, "PRIMARY\s+KEY", "PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
                    Else
                        tipo = "INT"
                    End If
                Case "integer"
                    tipo = "INT"      ' Integer (INTEGER daría Long)
                Case "single"
                    tipo = "REAL"     ' Single
                Case "text"
                    tipo = "TEXT"
                Case "date", "time"
                    ' Texto: se devuelve tal cual lo escribió el programa (p. ej. ToShortDateString),
                    ' que Mono.Data.Sqlite no sabría leer como fecha.
                    tipo = "TEXT"
                Case "yesno"
                    ' En Jet un Sí/No nunca es nulo y vale False si no se da otro valor.
                    tipo = "YESNO NOT NULL"  ' Boolean
                    If Not propiedades.ToUpper.Contains("DEFAULT") Then propiedades &= " DEFAULT FALSE"
                Case Else
                    tipo = tipoJet    ' varchar (n): String
            End Select
            Dim definicion As String = columna & " " & tipo & propiedades

            ' SQLite no añade columnas PRIMARY KEY con ALTER TABLE: si la tabla solo tiene la columna
            ' de relleno (está vacía y sin columnas), se rehace con esta como única columna.
            Dim columnas As New List(Of String)
            Using cmd As New SqliteCommand("PRAGMA table_info(" & tabla & ")", cn)
                Using lector As SqliteDataReader = cmd.ExecuteReader()
                    While lector.Read()
                        columnas.Add(lector("name").ToString)
                    End While
                End Using
            End Using
            If columnas.Count = 1 AndAlso columnas(0) = RELLENO Then
                Using tr As SqliteTransaction = cn.BeginTransaction()
                    Ejecutar(cn, "DROP TABLE " & tabla)
                    Ejecutar(cn, "CREATE TABLE " & tabla & " (" & definicion & ")")
                    tr.Commit()
                End Using
                Return 0
            End If
            ' Si la columna ya existe, SQLite falla como Jet y actualizarCampos ignora el error.
            Return Ejecutar(cn, "ALTER TABLE " & tabla & " ADD COLUMN " & definicion)
        End Function
    End Class

End Namespace
