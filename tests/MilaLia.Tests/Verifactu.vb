Imports System.Xml.Linq

' Verifactu: con la fecha de Verifactu de la empresa alcanzada, la "Cuenta" de la pantalla
' principal imprime el tique con el QR de la factura y envía su registro, encadenado al anterior,
' al sustituto de la AEAT (stubs/Aeat) con el certificado de la empresa que crea servicios.sh.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class Verifactu
    Private f As frmPrincipal
    Private bd As String
    Private idMesa, idProducto, idPersonal As Integer

    <OneTimeSetUp>
    Public Sub Preparar()
        f = Principal()
        bd = bdEmpresaServer
        VaciarCarta(bd)
        Consulta("INSERT INTO lcl_salones (nombre) VALUES ('Terraza')", bd)
        Consulta("INSERT INTO lcl_mesas (idsalon, idmesa, nombre, x, y) SELECT MAX(id), 1, 'T1', 10, 10 FROM lcl_salones", bd)
        idMesa = Valor("SELECT MAX(id) FROM lcl_mesas", bd)
        Consulta("INSERT INTO alm_grupos (concepto, impresora, visible) VALUES ('Bebidas', '', 1)", bd)
        Consulta("INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta) SELECT MAX(id), 'Caña', 'Caña', 2.50 FROM alm_grupos", bd)
        idProducto = Valor("SELECT MAX(id) FROM alm_productos", bd)
        Consulta("INSERT INTO rrhh_personal (nombre, telefono) VALUES ('Luis', '')", bd)
        idPersonal = Valor("SELECT MAX(id) FROM rrhh_personal", bd)
        Consulta("UPDATE empresas SET fechaVerifactu=CURDATE()", "gtd_comun")
        f.cargarEmpresa()
    End Sub

    <OneTimeTearDown>
    Public Sub Terminar()
        Consulta("UPDATE empresas SET fechaVerifactu=NULL", "gtd_comun")
        f.cargarEmpresa()
    End Sub

    ' Una caña en la mesa libre y "Cuenta" del camarero; devuelve la factura como quedó guardada.
    Private Function Cuenta() As DataRow
        Consulta("UPDATE lcl_mesas SET estado='', idFactura=0 WHERE id=" & idMesa, bd)
        Pedir(f, idMesa, idPersonal, idProducto)
        Pulsar(Boton(f.pnPersonal, "Cuenta"))
        Return Consulta("SELECT * FROM ing_facturas ORDER BY id DESC LIMIT 1", bd).Rows(0)
    End Function

    <Test>
    Public Sub DosCuentasSeguidasQuedanRegistradasYEncadenadas()
        ' Sin ningún registro enviado antes, el de la primera empieza la cadena.
        Consulta("UPDATE ing_facturas SET huellaVerifactu=NULL, fechaHoraGenRegistro=DEFAULT", bd)
        Dim primera = Cuenta()
        Dim encadenamiento = XDocument.Load(Path.Combine(Carpeta, "verifactu.xml")).Descendants().First(Function(e) e.Name.LocalName = "Encadenamiento")
        Assert.AreEqual("PrimerRegistro S", String.Join(" | ", encadenamiento.Elements().Select(Function(e) e.Name.LocalName & " " & e.Value)))
        Dim segunda = Cuenta()

        For Each factura In {primera, segunda}
            Assert.AreEqual("Correcto", factura("estadoVerifactu"))
            Assert.AreEqual("", factura("errorVerifactu"))
            StringAssert.IsMatch("^[0-9A-F]{64}$", factura("huellaVerifactu"))
            Assert.AreEqual(Today, CDate(factura("fechaHoraGenRegistro")).Date)
        Next
        Assert.AreNotEqual(primera("huellaVerifactu"), segunda("huellaVerifactu"))
        ' El registro enviado con la segunda nombra a la primera como registro anterior.
        Dim anterior = XDocument.Load(Path.Combine(Carpeta, "verifactu.xml")).Descendants().First(Function(e) e.Name.LocalName = "RegistroAnterior")
        Assert.AreEqual(CStr(primera("numero")), anterior.Elements().First(Function(e) e.Name.LocalName = "NumSerieFactura").Value)
        Assert.AreEqual(primera("huellaVerifactu"), anterior.Elements().First(Function(e) e.Name.LocalName = "Huella").Value)
    End Sub

    <Test>
    Public Sub UnRegistroConLaHuellaAnteriorAlteradaQuedaRechazado()
        Dim primera = Cuenta()
        Assert.AreEqual("Correcto", primera("estadoVerifactu"))
        Consulta("UPDATE ing_facturas SET huellaVerifactu='" & StrReverse(primera("huellaVerifactu")) & "' WHERE id=" & primera("id"), bd)

        Dim segunda = Cuenta()
        Try
            Assert.AreEqual("Incorrecto", segunda("estadoVerifactu"))
            StringAssert.IsMatch("^\(2000\) Huella correcta: [0-9A-F]{64}$", segunda("errorVerifactu"))
            ' Con la huella de la primera como la tiene la AEAT, VERIFACTU en la vista de la factura
            ' (Informes > Facturas) reenvía la segunda encadenada a la primera, no a sí misma.
            Consulta("UPDATE ing_facturas SET huellaVerifactu='" & primera("huellaVerifactu") & "' WHERE id=" & primera("id"), bd)
            Pantalla.AlAbrir(Of frmImformes)(Sub(i)
                                                 Pulsar(i.btnFacturas)
                                                 If Not i.IsDisposed Then Pulsar(i.btnCerrar)
                                             End Sub)
            Pantalla.AlAbrir(Of frmListadoVentas)(Sub(l)
                                                      Elegir(l.lvListado, segunda("id"), doble:=True)
                                                      Pulsar(l.btnCerrar)
                                                  End Sub)
            Pantalla.AlAbrir(Of frmVentaVista)(Sub(v)
                                                   Pulsar(v.btnVerifactu)
                                                   Pulsar(v.btnCerrar)
                                               End Sub)
            Pulsar(f.btnInformes)
            Assert.AreEqual({"Correcto", ""}, Consulta("SELECT estadoVerifactu, errorVerifactu FROM ing_facturas WHERE id=" & segunda("id"), bd).Rows(0).ItemArray)
        Finally
            ' La cadena vuelve a quedar como la tiene la AEAT: la primera con su huella y la segunda, si no se aceptó, sin registrar.
            Consulta("UPDATE ing_facturas SET huellaVerifactu='" & primera("huellaVerifactu") & "' WHERE id=" & primera("id"), bd)
            Consulta("UPDATE ing_facturas SET fechaHoraGenRegistro=DEFAULT WHERE estadoVerifactu<>'Correcto' AND id=" & segunda("id"), bd)
        End Try
    End Sub

    <Test>
    Public Sub ElTiqueDeLaCuentaLlevaElQrConLaDireccionDeLaFactura()
        BorrarImpresos()
        Dim factura = Cuenta()

        Dim tique = Impresos().Single(Function(t) t.StartsWith("Informe: rptFacturaVerifactu"))
        Dim png = tique.Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries).Single(Function(l) l.StartsWith("prmQr = ")).Substring(8)
        Using imagen As New Bitmap(png)
            Assert.AreEqual("https://www1.agenciatributaria.gob.es/wlpl/TIKE-CONT/ValidarQR?nif=12345678Z&numserie=" & factura("numero") &
                            "&fecha=" & CDate(factura("fecha")).ToString("dd-MM-yyyy") & "&importe=2.50", New ZXing.BarcodeReader().Decode(imagen)?.Text)
        End Using
    End Sub
End Class
