' Antes de todas las pruebas los ajustes del programa apuntan a los servidores de esta máquina que
' arranca stubs/servicios.sh, igual que hace iniciar.sh con MilaLia.exe.config.
<SetUpFixture>
Public Class Entorno
    ''' <summary>
    ''' As a SetUpFixture, NUnit runs this once before any fixture in its namespace, so every test
    ''' sees these settings.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub ApuntarAEstaMaquina()
        Dim ajustes = Global.MilaLia.My.MySettings.Default
        ajustes("servidorActualizaciones") = "127.0.0.1"
        ' Each port can be overridden by an environment variable and otherwise falls back to the
        ' port servicios.sh uses.
        ajustes("puertoActualizaciones") = CInt(If(Environment.GetEnvironmentVariable("MILALIA_PUERTO_SFTP"), "2222"))
        ajustes("usuarioActualizaciones") = "milalia"
        ajustes("contraseñaActualizaciones") = "milalia"
        ajustes("directorioActualizaciones") = "actualizaciones"
        ' ssh-keygen -lf prints "bits fingerprint comment (type)", so the second space-separated
        ' field is the server's key fingerprint.
        Using claveSftp = Process.Start(New ProcessStartInfo("ssh-keygen", "-lf " & Path.Combine(Datos, "sftp", "clave.pub")) With {.RedirectStandardOutput = True, .UseShellExecute = False})
            ajustes("huellaServidorActualizaciones") = claveSftp.StandardOutput.ReadToEnd().Split(" "c)(1)
        End Using
        ajustes("servidorDespacho") = "127.0.0.1"
        ' The advisory server is the same MariaDB as the tests, with the test user's name used as
        ' its password too.
        ajustes("puertoDespacho") = CInt(PuertoDb)
        ajustes("usuarioDespacho") = UsuarioDb
        ajustes("contraseñaDespacho") = UsuarioDb
        ' Both web services point at local stubs on their own ports.
        ajustes("urlVerifactu") = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("MILALIA_PUERTO_AEAT"), "8081") & "/wlpl/TIKE-CONT/ws/SistemaFacturacion/VerifactuSOAP"
        ajustes("urlHaddock") = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("MILALIA_PUERTO_HADDOCK"), "8082")
    End Sub
End Class
