' Sustituto de MessagingToolkit.QRCode (no lo sirve NuGet): QRCodeEncoder pasa el trabajo al
' paquete QRCoder y devuelve el código como Bitmap, QRCodeScale píxeles por módulo.
Imports QRCoder

Namespace Global.MessagingToolkit.QRCode.Codec

    Public Class QRCodeEncoder
        Public Property QRCodeScale As Integer = 4

        Public Function Encode(texto As String) As Bitmap
            Using generador As New QRCodeGenerator()
                Dim datos = generador.CreateQrCode(texto, QRCodeGenerator.ECCLevel.M)
                Dim png As Byte() = New PngByteQRCode(datos).GetGraphic(QRCodeScale)
                Using ms As New IO.MemoryStream(png)
                    Return New Bitmap(New Bitmap(ms))
                End Using
            End Using
        End Function
    End Class

End Namespace
