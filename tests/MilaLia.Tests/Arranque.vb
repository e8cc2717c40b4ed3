' Primer arranque desde Sub main sobre una carpeta y un servidor vacíos: base local, conexión,
' bases del servidor con sus datos, primera empresa y pantalla principal.
<TestFixture, Order(1), Apartment(Threading.ApartmentState.STA)>
Public Class Arranque

    <Test>
    Public Sub PrimerArranqueCreaLaBaseLocalLaConexionYLaEmpresa()
        PrimerArranque()

        Assert.IsTrue(File.Exists(Path.Combine(Carpeta, "base_app")))
        Dim control = modConexionApp.consultar("SELECT * FROM control").Rows(0)
        Assert.AreEqual("127.0.0.1", control("servidor"))
        Assert.AreEqual(CInt(PuertoDb), CInt(control("puertoservidor")))
        Assert.AreEqual("2.24", control("version"))
        Assert.AreEqual("Bar La Plaza", Valor("SELECT nombrecomercial FROM empresas", "gtd_comun"))
        Dim id = Valor("SELECT id FROM empresas", "gtd_comun")
        Assert.Greater(CInt(Valor("SELECT COUNT(*) FROM ivas", "gtd_comun")), 0)
        Assert.Greater(CInt(Valor("SELECT COUNT(*) FROM alm_mesas", "gtd_emp" & id)), 0)
        Assert.AreEqual(0, Pantalla.Pendientes)
    End Sub
End Class
