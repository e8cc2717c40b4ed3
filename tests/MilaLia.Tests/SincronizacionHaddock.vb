' Envío de ventas y productos a Haddock para la empresa con el CIF B12345678: al cobrar
' una cuenta (frmCobrar) y al cerrar la lista de productos (frmListaProductos). El sustituto de
' stubs/Haddock que arranca servicios.sh deja cada envío aceptado como una línea JSON en
' $DATOS/haddock/recibido.jsonl.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class SincronizacionHaddock
    Private ReadOnly fichero As String = Path.Combine(Datos, "haddock", "recibido.jsonl")
    Private f As frmPrincipal
    Private antes As Integer

    <SetUp>
    Public Sub EmpresaDeHaddock()
        f = Principal()
        Consulta("UPDATE empresas SET cif='B12345678'", "gtd_comun")
        f.cargarEmpresa()
        antes = Recibido().Count
        Pantalla.Vaciar()
    End Sub

    <TearDown>
    Public Sub EmpresaDeLasDemasPruebas()
        Consulta("UPDATE empresas SET cif='12345678Z'", "gtd_comun")
        f.cargarEmpresa()
    End Sub

    <Test>
    Public Sub LaCuentaCobradaLlegaUnaVezConSusCifras()
        ' Con el tique de mostrador, que se imprime al pulsar Cobrar, la venta solo la envía el cobro.
        modConexionApp.execSql("UPDATE control SET imprimirMostrador=True")
        RWCONTROL = modConexionApp.consultar("SELECT * FROM control").Rows(0)
        Dim factura = CobrarCañas(f, 2)
        modConexionApp.execSql("UPDATE control SET imprimirMostrador=False")
        RWCONTROL = modConexionApp.consultar("SELECT * FROM control").Rows(0)

        Dim envios = Recibido().Skip(antes).ToList()
        Assert.AreEqual(1, envios.Count)
        Assert.AreEqual("/ventas", envios(0).Element("ruta").Value)
        Dim venta = envios(0).Element("datos")
        Assert.AreEqual(CStr(factura("numero")), venta.Element("numero").Value)
        Assert.AreEqual(5D, Numero(venta.Element("total")))
        Assert.AreEqual("EFECTIVO", venta.Element("formaCobro").Value)
        Dim linea = venta.Element("lineas").Elements().Single()
        Assert.AreEqual("Caña", linea.Element("concepto").Value)
        Assert.AreEqual({2D, 2.5D, 5D}, {Numero(linea.Element("cantidad")), Numero(linea.Element("precio")), Numero(linea.Element("total"))})
        Dim iva = venta.Element("ivas").Elements().Single()
        Assert.AreEqual({4.13D, 21D, 0.87D, 5D}, {Math.Round(Numero(iva.Element("base")), 2), Numero(iva.Element("iva")), Math.Round(Numero(iva.Element("cuotaIva")), 2), Numero(iva.Element("total"))})
    End Sub

    <Test>
    Public Sub AlCerrarLaListaLleganElProductoNuevoYElModificadoYQuedanMarcados()
        ' Configuración > Productos: accion trabaja en la lista, que luego se cierra.
        Dim enLaLista = Sub(accion As Action(Of frmListaProductos))
                            AlAbrir(Of frmListaProductos)(Sub(l)
                                                              accion(l)
                                                              Pulsar(l.btnCerrar)
                                                          End Sub)
                            AbrirConfiguracion(Function(c) c.btnProductos)
                        End Sub
        AlAbrir(Of frmEditarProducto)(Sub(p)
                                          p.txtNombre.Text = "Tinto de verano"
                                          p.txtPrecio.Text = "3,20"
                                          p.btnAceptar.PerformClick()
                                      End Sub)
        enLaLista(Sub(l) Pulsar(l.btnAñadirProducto))

        Dim envios = Recibido().Skip(antes).ToList()
        Assert.AreEqual(1, envios.Count)
        Assert.AreEqual("/productos", envios(0).Element("ruta").Value)
        Dim producto = envios(0).Element("datos").Element("productos").Elements().Single(Function(p) p.Element("concepto").Value = "Tinto de verano")
        Assert.AreEqual(3.2D, Numero(producto.Element("precio")))
        Assert.AreEqual(0, CInt(Valor("SELECT COUNT(*) FROM alm_productos WHERE sincronizadoHaddock=False", Bd)))

        ' Cambiado su precio, vuelve a llegar al cerrar la lista.
        AlAbrir(Of frmEditarProducto)(Sub(p)
                                          p.txtPrecio.Text = "3,50"
                                          p.btnAceptar.PerformClick()
                                      End Sub)
        enLaLista(Sub(l)
                      Elegir(l.lvProductos, "Tinto de verano", 1)
                      Pulsar(l.btnModificarProducto)
                  End Sub)
        producto = Recibido().Last().Element("datos").Element("productos").Elements().Single(Function(p) p.Element("concepto").Value = "Tinto de verano")
        Assert.AreEqual(3.5D, Numero(producto.Element("precio")))
    End Sub

    ' El valor Basic lo fija el programa: el de otra cuenta solo puede llegar llamando al módulo.
    <Test>
    Public Sub UnValorBasicAjenoSeRechazaSeAvisaYNoMarcaNada()
        Consulta("INSERT INTO alm_productos (concepto, abreviado, precio_venta) VALUES ('Agua', 'Agua', 1.50)", Bd)

        modHaddock.sincronizarProductos("YOUR_API_KEY", "YOUR_API_SECRET", "OTRA_CUENTA")

        Assert.AreEqual(antes, Recibido().Count)
        Assert.IsTrue(Pantalla.Mensajes.Any(Function(m) m.StartsWith("Error al sincronizar con Haddock") AndAlso m.Contains("401")))
        Assert.AreEqual(1, CInt(Valor("SELECT COUNT(*) FROM alm_productos WHERE concepto='Agua' AND sincronizadoHaddock=False", Bd)))
    End Sub

    ' Cada línea del fichero, leída como XML (JsonReaderWriterFactory): un elemento por campo.
    Private Function Recibido() As List(Of XElement)
        If Not File.Exists(fichero) Then Return New List(Of XElement)
        Return File.ReadAllLines(fichero).Select(
            Function(l) XElement.Load(Runtime.Serialization.Json.JsonReaderWriterFactory.CreateJsonReader(Text.Encoding.UTF8.GetBytes(l), Xml.XmlDictionaryReaderQuotas.Max))).ToList()
    End Function

    Private Function Numero(e As XElement) As Decimal
        Return Decimal.Parse(e.Value, Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
