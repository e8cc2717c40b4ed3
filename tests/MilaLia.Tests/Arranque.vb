' Primer arranque desde Sub main sobre una carpeta y un servidor vacíos: base local, conexión,
' bases del servidor con sus datos, primera empresa y pantalla principal.
<TestFixture, Order(1), Apartment(Threading.ApartmentState.STA)>
Public Class Arranque

    <Test>
    Public Sub PrimerArranqueCreaLaBaseLocalLaConexionYLaEmpresa()
        ' La caja copia la carpeta api en la del servidor web (C:\wamp64\www, la de servicios.sh).
        Dim api = Path.Combine(Carpeta, "C:/wamp64/www/MilaLia/api/LEEME.txt")
        File.Delete(api)
        PrimerArranque()

        Assert.IsTrue(File.Exists(Path.Combine(Carpeta, "base_app")))
        Dim control = modConexionApp.consultar("SELECT * FROM control").Rows(0)
        Assert.AreEqual("localhost", control("servidor"))
        Assert.AreEqual(CInt(PuertoDb), CInt(control("puertoservidor")))
        Assert.AreEqual("2.24", control("version"))
        Assert.AreEqual("Bar La Plaza", Valor("SELECT nombrecomercial FROM empresas", "gtd_comun"))
        Dim id = Valor("SELECT id FROM empresas", "gtd_comun")
        Assert.Greater(CInt(Valor("SELECT COUNT(*) FROM ivas", "gtd_comun")), 0)
        Assert.Greater(CInt(Valor("SELECT COUNT(*) FROM alm_mesas", "gtd_emp" & id)), 0)
        Assert.AreEqual(File.ReadAllText(Path.Combine(Carpeta, "api", "LEEME.txt")), File.ReadAllText(api))
        Assert.AreEqual(0, Pantalla.Pendientes)
    End Sub

    ' Con una contraseña equivocada guardada, el programa (en un proceso aparte, porque termina con
    ' End) muestra otra vez la conexión, guarda la que se teclea con xdotool y termina; el siguiente
    ' arranque conecta con ella.
    <Test>
    Public Sub ContraseñaEquivocadaGuardaLaConexionYTermina()
        If modComunes.RWEMPRESA Is Nothing Then PrimerArranque()
        modConexionApp.execSql("UPDATE control SET contrasenaservidor=?", "equivocada")
        Dim guardada As String = ""
        Dim programa = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("mono", "MilaLia.exe") With {.WorkingDirectory = Carpeta, .UseShellExecute = False})
        Try
            Dim teclado = Diagnostics.Process.Start("xdotool", "search --sync --name ^Usuario:$ mousemove --window %1 120 35 click 1 sleep 0.3 key End key --repeat 20 BackSpace type milalia")
            Assert.IsTrue(teclado.WaitForExit(60000), "no se mostró la conexión")
            Diagnostics.Process.Start("xdotool", "key Tab sleep 0.2 key Tab sleep 0.2 key Return").WaitForExit(10000)
            Assert.IsTrue(programa.WaitForExit(30000), "el programa no terminó")
        Finally
            If Not programa.HasExited Then programa.Kill()
            guardada = modConexionApp.consultar("SELECT contrasenaservidor FROM control").Rows(0)(0)
            modConexionApp.execSql("UPDATE control SET contrasenaservidor=?", UsuarioDb)
        End Try

        Assert.AreEqual(UsuarioDb, guardada)
        modConexionServer.conectar()
        Assert.AreEqual(ConnectionState.Open, modConexionServer.conexionServidor.State)
    End Sub
End Class
