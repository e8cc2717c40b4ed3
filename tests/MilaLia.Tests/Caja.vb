Imports System.Reflection

' Lo que comparten las pruebas de pedidos y de facturas: una empresa nueva no tiene salones, mesas,
' grupos, productos ni personal, así que se insertan los mínimos una vez; las ventas se hacen luego
' desde la pantalla principal como las haría el camarero (mesa, productos, persona, botón).
Public Module Caja
    Public Salon(1), Mesa(2), Producto(1), Personal(1) As Integer
    Public Grupo As Integer

    Public ReadOnly Property Bd As String
        Get
            Return modConexionServer.bdEmpresaServer
        End Get
    End Property

    ''' <summary>Pantalla principal con los datos mínimos de la empresa ya cargados.</summary>
    Public Function Preparar() As frmPrincipal
        Dim f = Principal()
        ' La búsqueda de actualizaciones que arranca con la pantalla puede avisar con un mensaje
        ' que deja la pantalla inactiva mientras está abierto: se le da tiempo a salir y contestarse.
        Esperar(Function() False, 2)
        If Grupo = 0 Then
            For i = 0 To 1
                Salon(i) = Insertar("INSERT INTO lcl_salones (nombre, orden) VALUES (@p0, @p1)", {"Terraza", "Comedor"}(i), i + 1)
                Mesa(i) = Insertar("INSERT INTO lcl_mesas (idsalon, idmesa, nombre) VALUES (@p0, 1, @p1)", Salon(i), "M" & (i + 1))
                Personal(i) = Insertar("INSERT INTO rrhh_personal (nombre, orden) VALUES (@p0, @p1)", {"Luis", "Marta"}(i), i + 1)
            Next
            Mesa(2) = Insertar("INSERT INTO lcl_mesas (idsalon, idmesa, nombre) VALUES (@p0, 1, 'M3')", Salon(1))
            Grupo = Insertar("INSERT INTO alm_grupos (concepto, impresora, visible, orden) VALUES ('Cocina', 'cocina', 1, 1)")
            Producto(0) = Insertar("INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta, tipoiva) VALUES (@p0, 'Caña', 'Caña', 2.50, 'REDUCIDO')", Grupo)
            Producto(1) = Insertar("INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta, tipoiva) VALUES (@p0, 'Bocadillo', 'Bocadillo', 4.00, 'GENERAL')", Grupo)
        End If
        Recargar(f)
        Return f
    End Function

    ''' <summary>
    ''' Lo que hace la pantalla principal al volver de Configuración: relee la base local y la
    ''' empresa y rehace la pantalla.
    ''' </summary>
    Public Sub Recargar(f As frmPrincipal)
        RWCONTROL = modConexionApp.consultar("SELECT * FROM control").Rows(0)
        f.cargarEmpresa()
        Application.DoEvents()
    End Sub

    Public Function Insertar(sql As String, ParamArray valores() As Object) As Integer
        Using conexion As New MySql.Data.MySqlClient.MySqlConnection($"Server=127.0.0.1;Port={PuertoDb};Uid={UsuarioDb};Pwd={UsuarioDb};Database={Bd}")
            conexion.Open()
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql & "; SELECT LAST_INSERT_ID()", conexion)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Return CInt(cmd.ExecuteScalar())
        End Using
    End Function

    Public Function Boton(panel As Control, nombre As String) As Button
        Dim b = panel.Controls.OfType(Of Button).FirstOrDefault(Function(x) x.Name = nombre OrElse x.Text = nombre)
        If b Is Nothing Then Throw New Exception("No hay botón " & nombre & " en " & panel.Name & ": " & String.Join(", ", panel.Controls.OfType(Of Button).Select(Function(x) x.Name & "=" & x.Text)))
        Return b
    End Function

    ''' <summary>
    ''' Pulsa el botón (o hace clic en otro control). Fuera de Application.Run nada lanza Idle, donde el
    ''' programa rehabilita las ventanas que un diálogo cerrado dejó inactivas: antes se lanza como lo
    ''' haría el bucle.
    ''' </summary>
    Public Sub Pulsar(control As Control)
        Application.RaiseIdle(EventArgs.Empty)
        If TypeOf control Is Button Then CType(control, Button).PerformClick() Else Clic(control)
    End Sub

    ''' <summary>
    ''' Abre la mesa (lo que hace frmSalon al tocarla; 0 = venta sin mesa), añade los productos desde
    ''' sus grupos y elige a la persona, que deja a la vista los botones de cobro.
    ''' </summary>
    Public Sub Pedir(f As frmPrincipal, idMesa As Integer, idPersonal As Integer, ParamArray productos() As Integer)
        ' gravarFactura vuelve a encontrar la cuenta nueva por su hora de modificación, al segundo:
        ' como en la barra, no se empiezan dos cuentas en el mismo segundo.
        Dim segundo = Now.ToString("HH:mm:ss")
        Esperar(Function() Now.ToString("HH:mm:ss") <> segundo, 2)
        If idMesa <> 0 Then f.cargarMesaSalon(idMesa)
        For Each p In productos
            Dim atras = f.pnProductos.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Grupos")
            If atras IsNot Nothing Then Pulsar(atras)
            Pulsar(Boton(f.pnProductos, Grupo))
            Pulsar(Boton(f.pnProductos, p))
        Next
        Pulsar(Boton(f.pnPersonal, idPersonal))
    End Sub

    ''' <summary>Pulsa Cobrar y paga en el cobro, con tarjeta o con un billete de 20.</summary>
    Public Sub Cobrar(f As frmPrincipal, Optional tarjeta As Boolean = False)
        Pantalla.AlAbrir(Of frmCobrar)(Sub(c)
                                           If tarjeta Then Pulsar(c.btnTarjeta) Else Pulsar(c.btn20e)
                                           Pulsar(c.btnAceptar)
                                       End Sub)
        Pulsar(Boton(f.pnPersonal, "Cobrar"))
    End Sub

    ''' <summary>Elige en la lista la fila cuyo id es el dado, con un clic o con doble clic.</summary>
    Public Sub Elegir(lista As ListView, id As Integer, Optional doble As Boolean = False)
        lista.Items.Cast(Of ListViewItem).First(Function(i) i.Text = id.ToString).Selected = True
        Clic(lista, doble)
    End Sub

    ''' <summary>Abre Configuración; si alguien del personal tiene clave, entra con la suya.</summary>
    Public Sub AbrirConfiguracion(f As frmPrincipal, accion As Action(Of frmConfiguracion))
        Dim conClave = Consulta("SELECT clave FROM rrhh_personal WHERE clave<>'' AND papelera=False ORDER BY nombre", Bd)
        If conClave.Rows.Count > 0 Then
            Pantalla.AlAbrir(Of frmLogin)(Sub(l)
                                              l.txtClave.Text = conClave.Rows(0)("clave")
                                              Pulsar(l.btnAceptar)
                                          End Sub)
        End If
        Pantalla.AlAbrir(accion)
        Pulsar(f.btnConfiguracion)
    End Sub

    ''' <summary>El usuario hace clic o doble clic en un control que no es un botón.</summary>
    Public Sub Clic(c As Control, Optional doble As Boolean = False)
        GetType(Control).GetMethod(If(doble, "OnDoubleClick", "OnClick"), BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Pulsa un botón que abre el diálogo de guardar y escribe en él la ruta, como el usuario.
    ''' </summary>
    Public Sub GuardarComo(boton As Button, dialogo As SaveFileDialog, ruta As String)
        Dim campo = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialogo)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim ventana As Form = campo("form")
                               If ventana Is Nothing OrElse Not ventana.Visible Then Return
                               t.Stop()
                               CType(campo("fileNameComboBox"), ComboBox).Text = ruta
                               Pulsar(CType(campo("openSaveButton"), Button))
                           End Sub
        t.Start()
        Pulsar(boton)
        t.Stop()
    End Sub
End Module
