Imports MySql.Data.MySqlClient

' Los ayudantes de todas las pruebas: el entorno en que corre el programa (su carpeta, la del ejecutor
' copiado junto a MilaLia.exe; la carpeta de datos y el MariaDB de las pruebas que arranca
' stubs/servicios.sh), el primer arranque, la pantalla principal lista para usarse y lo que hace en
' ella el usuario: pulsar, elegir en listas, pedir, cobrar, abrir Configuración y Herramientas.
Public Module Programa
    Public ReadOnly Carpeta As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly Datos As String = If(Environment.GetEnvironmentVariable("MILALIA_DATOS"), "/tmp/milalia-pruebas")
    Public ReadOnly PuertoDb As String = If(Environment.GetEnvironmentVariable("MILALIA_PUERTO_DB"), "3306")
    Public Const UsuarioDb As String = "milalia"

    Public ReadOnly Property Bd As String
        Get
            Return modConexionServer.bdEmpresaServer
        End Get
    End Property

    Public Function Cadena(Optional baseDatos As String = "") As String
        Return $"Server=127.0.0.1;Port={PuertoDb};Uid={UsuarioDb};Pwd={UsuarioDb};Database={baseDatos};OldGuids=true"
    End Function

    Friend ReadOnly Property Formularios As Global.MilaLia.My.MyProject.MyForms
        Get
            Return Global.MilaLia.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Lo que encuentra el primer arranque, como un proceso nuevo: sin base local, sin bases en el
    ''' servidor, sin empresa cargada ni pantalla principal abierta. En la conexión el usuario deja el
    ''' servidor que ofrece la ventana ("localhost", la caja) y pone el MariaDB de las pruebas.
    ''' </summary>
    Public Sub EmpezarDeCero()
        File.Delete(Path.Combine(Carpeta, "base_app"))
        For Each fila As DataRow In Consulta("SHOW DATABASES LIKE 'gtd\_%'").Rows
            Consulta("DROP DATABASE `" & fila(0) & "`")
        Next
        modComunes.RWEMPRESA = Nothing
        For Each f In Application.OpenForms.OfType(Of frmPrincipal)().ToList()
            f.Close()
        Next
        Application.DoEvents()
        BorrarImpresos()
        Pantalla.Vaciar()
        Pantalla.AlAbrir(Of frmEditarConexion)(
            Sub(f)
                f.txtPuerto.Text = PuertoDb
                f.txtUsuario.Text = UsuarioDb
                f.txtContraseña.Text = UsuarioDb
                f.btnAceptar.PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Primer arranque desde Sub main sobre una carpeta y un servidor vacíos, contestando como el
    ''' usuario: la conexión y una primera empresa. Cierra la pantalla principal al mostrarse; devuelve
    ''' cuántos salones y grupos mostraba.
    ''' </summary>
    Public Function PrimerArranque() As Integer()
        EmpezarDeCero()
        Pantalla.AlAbrir(Of frmEditarEmpresa)(
            Sub(f)
                f.txtNombreComercial.Text = "Bar La Plaza"
                f.txtNombre.Text = "Ana"
                f.txtApellido1.Text = "Pérez"
                f.txtCif.Text = "12345678Z"
                f.txtMunicipio.Text = "Madrid"
                f.btnAceptar.PerformClick()
            End Sub)
        Dim vistos(1) As Integer
        Pantalla.AlAbrir(Of frmPrincipal)(
            Sub(f)
                vistos(0) = f.pnSalones.Controls.Count
                vistos(1) = f.pnProductos.Controls.Count
                Pantalla.Cerrar(f)
            End Sub)
        modEjecuciones.main()
        Return vistos
    End Function

    ''' <summary>
    ''' La pantalla principal del programa ya arrancado (con el primer arranque hecho si hace falta),
    ''' cuando ya se puede usar. Una pantalla nueva no arranca otra escucha de comandas: la del primer
    ''' arranque sigue viva. Su búsqueda de actualizaciones puede avisar poco después con un MsgBox
    ''' desde su hilo (o no avisar, si encuentra el servidor), que la deshabilita mientras dura; y un
    ''' diálogo cerrado con Dispose la deja deshabilitada hasta que la interfaz queda ociosa
    ''' (rehabilitarVentanas). Se espera también al reloj, cuya hora lleva gravarFactura a la factura.
    ''' </summary>
    Public Function Principal() As frmPrincipal
        Dim antes = Pantalla.Mensajes.Count
        Dim nueva = modComunes.RWEMPRESA Is Nothing OrElse Not Formularios.frmPrincipal.Visible
        If modComunes.RWEMPRESA Is Nothing Then PrimerArranque()
        Dim f = Formularios.frmPrincipal
        If Not f.Visible Then
            f.tareaComandas = True
            f.Show()
            Esperar(Function() f.Visible)
        End If
        If nueva Then Esperar(Function() Pantalla.Mensajes.Count > antes, 3)
        Esperar(Function()
                    Application.RaiseIdle(EventArgs.Empty)
                    Return f.Enabled AndAlso f.lbHora.Text.Length = 8 AndAlso Not Application.OpenForms.Cast(Of Form).Any(Function(x) x.Modal)
                End Function)
        Return f
    End Function

    ''' <summary>Cierra la pantalla principal y la vuelve a abrir, como en el siguiente arranque.</summary>
    Public Function Rearrancar() As frmPrincipal
        Principal().Close()
        Application.DoEvents()
        Return Principal()
    End Function

    ''' <summary>
    ''' Deja la carta, la sala y el personal de la empresa vacíos, para que una prueba que busca
    ''' botones por su texto no encuentre los de otra.
    ''' </summary>
    Public Sub VaciarCarta(baseDatos As String)
        Consulta("DELETE FROM lcl_mesas; DELETE FROM lcl_salones; DELETE FROM alm_grupos_combinaciones;
DELETE FROM alm_productos; DELETE FROM alm_grupos; DELETE FROM rrhh_personal", baseDatos)
    End Sub

    ''' <summary>Consulta directa al servidor, para comprobar lo que el programa dejó escrito.</summary>
    Public Function Consulta(sql As String, Optional baseDatos As String = "") As DataTable
        Dim tabla As New DataTable
        Using conexion As New MySqlConnection(Cadena(baseDatos))
            conexion.Open()
            Using adaptador As New MySqlDataAdapter(sql, conexion)
                adaptador.Fill(tabla)
            End Using
        End Using
        Return tabla
    End Function

    Public Function Valor(sql As String, Optional baseDatos As String = "") As Object
        Dim tabla = Consulta(sql, baseDatos)
        Return If(tabla.Rows.Count = 0, Nothing, tabla.Rows(0)(0))
    End Function

    ''' <summary>Inserta en la base de la empresa con los valores como @p0, @p1...; da el id nuevo.</summary>
    Public Function Insertar(sql As String, ParamArray valores() As Object) As Integer
        Using conexion As New MySqlConnection(Cadena(Bd))
            conexion.Open()
            Dim cmd As New MySqlCommand(sql & "; SELECT LAST_INSERT_ID()", conexion)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Return CInt(cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>Trabajos que el sustituto de Crystal Reports dejó en la impresora predeterminada.</summary>
    Public Function Impresos(Optional impresora As String = "predeterminada") As List(Of String)
        Dim dir = Path.Combine(Carpeta, "impresoras", impresora)
        If Not Directory.Exists(dir) Then Return New List(Of String)
        Return Directory.GetFiles(dir).OrderBy(Function(f) f).Select(Function(f) File.ReadAllText(f)).ToList()
    End Function

    Public Sub BorrarImpresos()
        If Directory.Exists(Path.Combine(Carpeta, "impresoras")) Then Directory.Delete(Path.Combine(Carpeta, "impresoras"), True)
    End Sub

    Public Function Boton(panel As Control, nombre As String) As Button
        Dim b = panel.Controls.OfType(Of Button).FirstOrDefault(Function(x) x.Name = nombre OrElse x.Text = nombre)
        If b Is Nothing Then Throw New Exception("No hay botón " & nombre & " en " & panel.Name & ": " & String.Join(", ", panel.Controls.OfType(Of Button).Select(Function(x) x.Name & "=" & x.Text)))
        Return b
    End Function

    ''' <summary>
    ''' Pulsa el botón (o hace clic en otro control). Fuera de Application.Run nada lanza Idle, donde el
    ''' programa rehabilita las ventanas que un diálogo cerrado dejó inactivas: antes se lanza como lo
    ''' haría el bucle, hasta que el botón se puede pulsar; y después, si su ventana sigue abierta (un
    ''' diálogo que abrió y se cerró la deja inactiva). Si la acción de ese diálogo falló, el fallo
    ''' sale aquí.
    ''' </summary>
    Public Sub Pulsar(control As Control)
        Esperar(Function()
                    Application.RaiseIdle(EventArgs.Empty)
                    Return Not TypeOf control Is Button OrElse control.CanSelect
                End Function, 10)
        Dim ventana = control.FindForm()
        If TypeOf control Is Button Then CType(control, Button).PerformClick() Else Raton(control, "Click")
        If ventana IsNot Nothing AndAlso Not ventana.IsDisposed Then Application.RaiseIdle(EventArgs.Empty)
        Pantalla.RelanzarFallo()
    End Sub

    ''' <summary>
    ''' En la ventana de un local (de la empresa o de un cliente): Vía y País son listas y un clic no
    ''' abre teclado; el email se escribe en el alfabético y no abre el numérico, que es del teléfono.
    ''' </summary>
    Public Sub PulsarDireccion(via As Control, pais As Control, email As TextBox, telefono As TextBox, textoEmail As String)
        Pulsar(via)
        Pulsar(pais)
        Pantalla.AlAbrir(Of frmTecladoAlfabetico)(Sub(t)
                                                      t.txtTexto.Text = textoEmail
                                                      t.btnEnter.PerformClick()
                                                  End Sub)
        Pantalla.AlAbrir(Of frmTecladoNumerico)(Sub(t)
                                                    Assert.AreSame(telefono, t.txt, "el email abrió el teclado numérico")
                                                    t.btnEnter.PerformClick()
                                                End Sub)
        Pulsar(email)
        Pulsar(telefono)
    End Sub

    ''' <summary>Lo que hace el usuario con el ratón donde no hay PerformClick (filas, imágenes, etiquetas).</summary>
    Public Sub Raton(control As Control, evento As String, Optional e As EventArgs = Nothing)
        GetType(Control).GetMethod("On" & evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Elige en la lista la fila con el texto dado en la columna (0, el id), con un clic o con doble clic.</summary>
    Public Sub Elegir(lista As ListView, texto As String, Optional columna As Integer = 0, Optional doble As Boolean = False)
        lista.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(columna).Text.Trim() = texto).Selected = True
        Raton(lista, "Click")
        If doble Then Raton(lista, "DoubleClick")
    End Sub

    ''' <summary>
    ''' Abre la mesa (lo que hace frmSalon al tocarla; 0 = la ya abierta o venta sin mesa), añade los
    ''' productos desde sus grupos y elige a la persona (si se da), que deja a la vista los botones de
    ''' cobro.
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
            Pulsar(Boton(f.pnProductos, CStr(Valor("SELECT idgrupo FROM alm_productos WHERE id=" & p, Bd))))
            Pulsar(Boton(f.pnProductos, p))
        Next
        If idPersonal <> 0 Then Pulsar(Boton(f.pnPersonal, idPersonal))
    End Sub

    ''' <summary>Pulsa Cobrar y paga en el cobro, con tarjeta o con un billete de 20.</summary>
    Public Sub Cobrar(f As frmPrincipal, Optional tarjeta As Boolean = False)
        Pantalla.AlAbrir(Of frmCobrar)(Sub(c)
                                           If tarjeta Then Pulsar(c.btnTarjeta) Else Pulsar(c.btn20e)
                                           Pulsar(c.btnAceptar)
                                       End Sub)
        Pulsar(Boton(f.pnPersonal, "Cobrar"))
    End Sub

    ''' <summary>
    ''' Una venta de mostrador de tantas cañas como unidades (grupo Bebidas, Caña a 2,50 con IVA
    ''' general y el camarero Luis, que se dan de alta si faltan), cobrada con 20 €. Da la factura.
    ''' </summary>
    Public Function CobrarCañas(f As frmPrincipal, unidades As Integer) As DataRow
        Consulta("INSERT INTO alm_grupos (concepto, impresora, visible) SELECT 'Bebidas', '', True FROM DUAL WHERE NOT EXISTS (SELECT id FROM alm_grupos WHERE concepto='Bebidas')", Bd)
        Dim grupo = "(SELECT MIN(id) FROM alm_grupos WHERE concepto='Bebidas')"
        Consulta("INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta, tipoiva) SELECT " & grupo & ", 'Caña', 'Caña', 2.50, 'GENERAL' FROM DUAL WHERE NOT EXISTS (SELECT id FROM alm_productos WHERE concepto='Caña' AND idgrupo=" & grupo & ")", Bd)
        Consulta("INSERT INTO rrhh_personal (nombre) SELECT 'Luis' FROM DUAL WHERE NOT EXISTS (SELECT id FROM rrhh_personal WHERE nombre='Luis')", Bd)
        f.limpiarTodo()
        Dim caña = CInt(Valor("SELECT MIN(id) FROM alm_productos WHERE concepto='Caña' AND idgrupo=" & grupo, Bd))
        Pedir(f, 0, Valor("SELECT MIN(id) FROM rrhh_personal WHERE nombre='Luis'", Bd), Enumerable.Repeat(caña, unidades).ToArray())
        Cobrar(f)
        Return Consulta("SELECT * FROM ing_facturas ORDER BY id DESC LIMIT 1", Bd).Rows(0)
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

    ''' <summary>
    ''' Pulsa Configuración en la pantalla principal (si alguien del personal tiene clave, entra con la
    ''' de quien sale elegido), en ella el botón elegido (lo que haga la prueba en la pantalla que abre
    ''' va ya en la cola) y la cierra, con lo que la pantalla principal se recarga; al volver, cada
    ''' pantalla puesta en cola se ha abierto.
    ''' </summary>
    Public Sub AbrirConfiguracion(boton As Func(Of frmConfiguracion, Button))
        Dim f = Principal()
        If CInt(Valor("SELECT COUNT(*) FROM rrhh_personal WHERE clave<>'' AND papelera=False", Bd)) > 0 Then
            Pantalla.AlAbrir(Of frmLogin)(Sub(l)
                                              l.txtClave.Text = Valor("SELECT clave FROM rrhh_personal WHERE id=" & CInt(l.txtPersonal.SelectedValue), Bd)
                                              Pulsar(l.btnAceptar)
                                          End Sub)
        End If
        Pantalla.AlAbrir(Of frmConfiguracion)(Sub(c)
                                                  Pulsar(boton(c))
                                                  Pulsar(c.btnCerrar)
                                              End Sub)
        Pulsar(f.btnConfiguracion)
        Assert.AreEqual(0, Pantalla.Pendientes, "quedaron pantallas sin abrir")
    End Sub

    ''' <summary>
    ''' Configuración > Herramientas: aplica accion a Herramientas y la cierra (si la acción no lo
    ''' hizo), y luego Configuración.
    ''' </summary>
    Public Sub EnHerramientas(accion As Action(Of frmHerramientas))
        Pantalla.AlAbrir(Of frmHerramientas)(Sub(h)
                                                 Try
                                                     accion(h)
                                                 Finally
                                                     If Not h.IsDisposed AndAlso h.Visible Then Pulsar(h.btnCerrar)
                                                 End Try
                                             End Sub)
        AbrirConfiguracion(Function(c) c.btnConfiguracion)
    End Sub

    ''' <summary>
    ''' Pulsa un botón que abre el diálogo de guardar y escribe en él la ruta, como el usuario.
    ''' </summary>
    Public Sub GuardarComo(boton As Button, dialogo As SaveFileDialog, ruta As String)
        Dim campo = Function(n As String) GetType(FileDialog).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialogo)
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
