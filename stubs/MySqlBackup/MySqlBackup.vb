' Sustituto de MySqlBackup.NET para MySql.Data (NuGet solo sirve la versión para MySqlConnector,
' cuyo MySqlBackup recibe otro MySqlCommand). Vuelca cada tabla de la base de datos activa de la
' conexión del comando con su CREATE TABLE y sus INSERT, y vuelve a ejecutar ese volcado.
Imports System.IO
Imports System.Text
Imports MySql.Data.MySqlClient

Namespace Global.MySql.Data.MySqlClient

    Public Class MySqlBackup
        Private ReadOnly cmd As MySqlCommand

        Public Sub New(cmd As MySqlCommand)
            Me.cmd = cmd
        End Sub

        Public Sub ExportToFile(ruta As String)
            Dim sb As New StringBuilder
            sb.AppendLine("SET FOREIGN_KEY_CHECKS=0;")
            For Each tabla As String In Consultar("SHOW FULL TABLES WHERE Table_type='BASE TABLE'").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList()
                sb.AppendLine("DROP TABLE IF EXISTS `" & tabla & "`;")
                sb.AppendLine(CStr(Consultar("SHOW CREATE TABLE `" & tabla & "`").Rows(0)(1)) & ";")
                For Each fila As DataRow In Consultar("SELECT * FROM `" & tabla & "`").Rows
                    sb.AppendLine("INSERT INTO `" & tabla & "` VALUES (" & String.Join(",", fila.ItemArray.Select(AddressOf Literal)) & ");")
                Next
            Next
            sb.AppendLine("SET FOREIGN_KEY_CHECKS=1;")
            File.WriteAllText(ruta, sb.ToString(), New UTF8Encoding(False))
        End Sub

        ' Cada sentencia del volcado ocupa una línea que termina en ";" (los saltos de línea de los
        ' valores van escapados), salvo el CREATE TABLE, que se junta hasta su ";" final.
        Public Sub ImportFromFile(ruta As String)
            Dim sentencia As New StringBuilder
            For Each linea In File.ReadAllLines(ruta, Encoding.UTF8)
                sentencia.AppendLine(linea)
                If linea.EndsWith(";") Then
                    cmd.CommandText = sentencia.ToString()
                    cmd.ExecuteNonQuery()
                    sentencia.Clear()
                End If
            Next
        End Sub

        Private Function Consultar(sql As String) As DataTable
            Dim tabla As New DataTable
            cmd.CommandText = sql
            Using lector = cmd.ExecuteReader()
                tabla.Load(lector)
            End Using
            Return tabla
        End Function

        Private Shared Function Literal(valor As Object) As String
            If valor Is Nothing OrElse IsDBNull(valor) Then Return "NULL"
            Select Case True
                Case TypeOf valor Is Boolean
                    Return If(CBool(valor), "1", "0")
                Case TypeOf valor Is DateTime
                    Return "'" & CDate(valor).ToString("yyyy-MM-dd HH:mm:ss") & "'"
                Case TypeOf valor Is TimeSpan
                    Return "'" & CType(valor, TimeSpan).ToString() & "'"
                Case TypeOf valor Is Byte()
                    Return "0x" & If(CType(valor, Byte()).Length = 0, "00", BitConverter.ToString(CType(valor, Byte())).Replace("-", ""))
                Case IsNumeric(valor) AndAlso Not TypeOf valor Is String
                    Return Convert.ToString(valor, Globalization.CultureInfo.InvariantCulture)
            End Select
            Return "'" & MySqlHelper.EscapeString(valor.ToString()).Replace(vbCr, "\r").Replace(vbLf, "\n") & "'"
        End Function
    End Class

End Namespace
