Imports MilaLia

' Primer arranque desde Sub main sobre una carpeta y un servidor vacíos: base local, conexión,
' bases del servidor con sus datos, primera empresa y pantalla principal.
<TestFixture, Order(1), Apartment(Threading.ApartmentState.STA)>
Public Class Arranque

    <Test>
    Public Sub PrimerArranqueCreaLaBaseLocalLaConexionYLaEmpresa()
        File.Delete(Path.Combine(Carpeta, "base_app"))
        For Each fila As DataRow In Consulta("SHOW DATABASES LIKE 'gtd\_%'").Rows
            Consulta("DROP DATABASE `" & fila(0) & "`")
        Next
        Pantalla.Vaciar()
        Dim conexionVista As Boolean
        Pantalla.AlAbrir(Of frmEditarConexion)(
            Sub(f)
                conexionVista = True
                f.txtServidor.Text = "127.0.0.1"
                f.txtPuerto.Text = PuertoDb
                f.txtUsuario.Text = UsuarioDb
                f.txtContraseña.Text = UsuarioDb
                f.btnAceptar.PerformClick()
            End Sub)
        Pantalla.AlAbrir(Of frmEditarEmpresa)(
            Sub(f)
                f.txtNombreComercial.Text = "Bar La Plaza"
                f.txtNombre.Text = "Ana"
                f.txtApellido1.Text = "Pérez"
                f.txtCif.Text = "12345678Z"
                f.txtMunicipio.Text = "Madrid"
                f.btnAceptar.PerformClick()
            End Sub)
        Dim grupos, salones As Integer
        Pantalla.AlAbrir(Of frmPrincipal)(
            Sub(f)
                grupos = f.pnProductos.Controls.Count
                salones = f.pnSalones.Controls.Count
                Pantalla.Cerrar(f)
            End Sub)

        modEjecuciones.main()

        Assert.IsTrue(conexionVista, "frmEditarConexion")
        Assert.IsTrue(File.Exists(Path.Combine(Carpeta, "base_app")))
        Assert.AreEqual("127.0.0.1", modConexionApp.consultar("SELECT servidor FROM control").Rows(0)(0))
        Assert.AreEqual("2.24", modConexionApp.consultar("SELECT version FROM control").Rows(0)(0))
        Assert.AreEqual("Bar La Plaza", Valor("SELECT nombrecomercial FROM empresas", "gtd_comun"))
        Dim id = Valor("SELECT id FROM empresas", "gtd_comun")
        Assert.Greater(CInt(Valor("SELECT COUNT(*) FROM ivas", "gtd_comun")), 0)
        Assert.Greater(CInt(Valor("SELECT COUNT(*) FROM alm_mesas", "gtd_emp" & id)), 0)
        Assert.AreEqual(0, Pantalla.Pendientes)
    End Sub
End Class
