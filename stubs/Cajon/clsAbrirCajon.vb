' Sustituto de clsAbrirCajon: en Windows envía bytes en crudo a la impresora, que abre el cajón
' portamonedas. Aquí no hay impresora: deja los bytes como un trabajo en impresoras\<impresora>\
' junto al programa, la misma carpeta que el sustituto de Crystal Reports (sin nombre, la
' predeterminada).
Imports System.IO

Public Class clsAbrirCajon
    Public Shared Function SendStringToPrinter(nombreImpresora As String, texto As String) As Boolean
        Dim carpeta As String = Path.Combine(My.Application.Info.DirectoryPath, "impresoras", If(String.IsNullOrEmpty(nombreImpresora), "predeterminada", nombreImpresora))
        Directory.CreateDirectory(carpeta)
        Dim bytes As Byte() = texto.Select(Function(c) CByte(AscW(c) And &HFF)).ToArray()
        File.WriteAllBytes(Path.Combine(carpeta, Now.ToString("yyyyMMddHHmmssfff") & "_cajon_" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".bin"), bytes)
        Return True
    End Function
End Class
