' Actualizaciones: al arrancar, el programa busca en el servidor SFTP de servicios.sh un
' Setup_MilaLia_<versión> más nuevo que el suyo (Version: 2.24), lo anuncia en la pantalla principal y
' lo descarga a la carpeta temporal. Ejecutar lo entrega al sistema y termina el programa (End), así
' que no se pulsa aquí.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class Actualizaciones

    <Test>
    Public Sub AlArrancarAnunciaLaVersionNuevaYLaDescargaEntera()
        Dim servidor = Path.Combine(Datos, "sftp", "actualizaciones", "Setup_MilaLia_2.25")
        Dim descargado = Path.Combine(Path.GetTempPath(), "actualizacion_MilaLia.msi")
        File.Delete(descargado)
        Pantalla.Vaciar()
        ' Un arranque nuevo de la pantalla principal: su Load lanza la búsqueda en otro hilo.
        Dim anterior = Programa.Principal()
        Dim principal = Rearrancar()
        Assert.AreNotSame(anterior, principal)

        Assert.IsTrue(Esperar(Function() principal.pnActualizacion.Visible, 30), String.Join(" | ", Pantalla.Mensajes))
        Assert.AreEqual("Setup_MilaLia_2.25", principal.lbFicheroActualizacion.Text)

        principal.btnDescargarActualizacion.PerformClick()
        Assert.IsTrue(Esperar(Function() principal.btnEjecutarActualizacion.Visible, 30), String.Join(" | ", Pantalla.Mensajes))
        CollectionAssert.AreEqual(File.ReadAllBytes(servidor), File.ReadAllBytes(descargado))
    End Sub
End Class
