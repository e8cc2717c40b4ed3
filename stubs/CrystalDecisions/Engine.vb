' Sustituto del motor de Crystal Reports (CrystalDecisions.CrystalReports.Engine). No hay paquete
' que lo sirva y es un motor de impresión, así que no dibuja el informe: lo escribe en texto plano.
' PrintToPrinter deja una copia por ejemplar en impresoras\<impresora>\ junto al programa (sin
' nombre de impresora, la predeterminada) y Export la deja en DiskFileName. El texto lleva la clase
' del informe, cada parámetro con su valor y las filas del origen de datos y de cada subinforme.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class Section
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class DataDefinition
        ''' <summary>
        ''' Stays empty in this stub, whereas Crystal Reports fills it with the report's parameter
        ''' fields.
        ''' </summary>
        Public ReadOnly Property ParameterFields As New List(Of IParameterField)
    End Class

    Public Class PrintOptions
        Public Property PrinterName As String = ""
    End Class

    Public Class ReportDocument
        Inherits Component

        Private ReadOnly parametros As New List(Of KeyValuePair(Of String, Object))
        Private ReadOnly subinformes As New Dictionary(Of String, ReportDocument)
        Private datos As Object

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property PrintOptions As New PrintOptions
        Public ReadOnly Property ExportOptions As New ExportOptions

        Public ReadOnly Property Subreports(nombre As String) As ReportDocument
            Get
                If Not subinformes.ContainsKey(nombre) Then subinformes(nombre) = New ReportDocument
                Return subinformes(nombre)
            End Get
        End Property

        Public Sub SetDataSource(origen As Object)
            datos = origen
        End Sub

        Public Sub SetParameterValue(nombre As String, valor As Object)
            parametros.RemoveAll(Function(p) p.Key = nombre)
            parametros.Add(New KeyValuePair(Of String, Object)(nombre, valor))
        End Sub

        Public Sub SetParameterValue(nombre As String, valor As Object, subinforme As String)
            Subreports(subinforme).SetParameterValue(nombre, valor)
        End Sub

        ''' <summary>
        ''' Collation and the page range are ignored here, unlike Crystal Reports, which prints only
        ''' the pages from paginaInicio to paginaFin; a copias of zero or less still writes one
        ''' file.
        ''' </summary>
        Public Sub PrintToPrinter(copias As Integer, intercaladas As Boolean, paginaInicio As Integer, paginaFin As Integer)
            Dim impresora As String = If(String.IsNullOrEmpty(PrintOptions.PrinterName), "predeterminada", PrintOptions.PrinterName)
            Dim carpeta As String = Path.Combine(Path.GetDirectoryName(GetType(ReportDocument).Assembly.Location), "impresoras", impresora)
            Directory.CreateDirectory(carpeta)
            For i As Integer = 1 To Math.Max(copias, 1)
                Dim nombre As String = Now.ToString("yyyyMMddHHmmssfff") & "_" & Me.GetType().Name & "_" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".txt"
                File.WriteAllText(Path.Combine(carpeta, nombre), Texto(), Encoding.UTF8)
            Next
        End Sub

        ''' <summary>
        ''' ExportFormatType is ignored, so plain text goes to DiskFileName even when
        ''' PortableDocFormat is chosen, where Crystal Reports would write a PDF.
        ''' </summary>
        Public Sub Export()
            Dim destino As DiskFileDestinationOptions = ExportOptions.DestinationOptions
            File.WriteAllText(destino.DiskFileName, Texto(), Encoding.UTF8)
        End Sub

        Public Sub Close()
        End Sub

        ' Texto del informe: clase, parámetros, filas y subinformes.
        Private Function Texto() As String
            Dim sb As New StringBuilder
            sb.AppendLine("Informe: " & Me.GetType().Name)
            Escribir(sb)
            For Each s In subinformes
                sb.AppendLine("Subinforme: " & s.Key)
                s.Value.Escribir(sb)
            Next
            Return sb.ToString()
        End Function

        Private Sub Escribir(sb As StringBuilder)
            For Each p In parametros
                sb.AppendLine(p.Key & " = " & If(IsDBNull(p.Value) OrElse p.Value Is Nothing, "", p.Value.ToString()))
            Next
            Dim tabla As DataTable = If(TypeOf datos Is DataSet, CType(datos, DataSet).Tables(0), TryCast(datos, DataTable))
            If tabla Is Nothing Then Return
            sb.AppendLine(String.Join(" | ", tabla.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
            For Each fila As DataRow In tabla.Rows
                sb.AppendLine(String.Join(" | ", fila.ItemArray.Select(Function(v) If(IsDBNull(v), "", v.ToString()))))
            Next
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class

End Namespace
