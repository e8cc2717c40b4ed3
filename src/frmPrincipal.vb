' Drives the main till screen for table service and counter orders. At startup it updates the
' databases, loads the company and builds touch buttons for rooms, product groups, products and
' staff from database rows. The current bill lives in lvNota, whose columns are fixed by position:
' 0 id, 1 quantity, 2 concept, 3 price, 4 total, 5 printed, 6 charged, 7 comments, 8 course order,
' 9 VAT. Every method that reads, saves or rebuilds lines relies on that order. State is shared
' through rwFactura, the hidden id labels and the colour of lbMesa. Most actions run
' numeroFactura, then gravarFactura, then a table status update or a dialog, then limpiarTodo.
Imports System.ComponentModel
Imports System.Threading
Imports System.Globalization
Imports MilaLia.modConexionServer

Public Class frmPrincipal
    ''' <summary>
    ''' Set once the background comanda task has been started, so later calls to cargarEmpresa (for
    ''' example after configuration) do not start a second one.
    ''' </summary>
    Friend tareaComandas As Boolean = False
    'VARIABLES PARA EL PROGRAMA
    Friend fuente As Font
    ''' <summary>
    ''' Nothing means the current bill has no header row yet, so gravarFactura inserts one; once
    ''' set, it is updated instead. limpiarTodo and cargarMesaSalon reset it.
    ''' </summary>
    Dim rwFactura As DataRow = Nothing  'se utiliza para recordar los datos de la cuenta actual
    ''' <summary>
    ''' Set to 0 by limpiarTodo before each login prompt; the configuration and report buttons go on
    ''' only if it is nonzero after the login dialog closes.
    ''' </summary>
    Friend idUsuario As Integer = 0
    ''' <summary>
    ''' Course table ordered by orden, loaded in cargarEmpresa; colorPlato looks rows up in it by
    ''' orden, so it must be loaded before any line is coloured.
    ''' </summary>
    Dim tbTiemposPlatos As DataTable
    ''' <summary>
    ''' Frees the table and removes the bill. With a bill loaded, every table whose idFactura points
    ''' to it is cleared before the header is deleted. With no bill, only the table in lbIdMesa is
    ''' cleared. Either way the screen is then reset.
    ''' </summary>
    Friend Sub eliminarCuenta()
        If Not IsNothing(rwFactura) Then
            ' Matching on idFactura rather than the table id also clears any other table still
            ' linked to the same bill.
            execSql("UPDATE lcl_mesas  SET lcl_mesas.estado = '', idFactura=0 WHERE idFactura=" & rwFactura("id") & "", bdEmpresaServer)
            execSql("DELETE FROM ing_facturas WHERE id=" & rwFactura("id") & "", bdEmpresaServer)
        Else
            ' No bill row exists yet, so the table can only be found through the id held in
            ' lbIdMesa.
            execSql("UPDATE lcl_mesas SET estado = '', idFactura=0 WHERE id =" & lbIdMesa.Text & "", bdEmpresaServer)
        End If
        limpiarTodo()
    End Sub
    ''' <summary>
    ''' Startup order matters: the local app database and the server databases are upgraded first,
    ''' then keyboard settings are read from the refreshed control row, then cargarEmpresa loads the
    ''' company, and only then does the update check start.
    ''' </summary>
    Private Sub frmPrincipal_Load(sender As Object, e As EventArgs) Handles Me.Load
        pnActualizacion.Visible = False
        'Comprobamos si la base de datos de control y empresas si están actualizadas
        RWCONTROL = modConexionApp.consultar("SELECT * FROM control").Rows(0)
        ' The running version is taken from the label text after "Version:" is removed; for
        ' example "Version: 207" gives 207. Upgrades run only when this is greater than the
        ' version stored in control.
        If CDbl(Trim(lbVersion.Text.Replace("Version:", ""))) > CDbl(RWCONTROL("version")) Then
            actualizaBaseApp("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\base_app;Jet OLEDB:Database Password=<DB_PASSWORD>")
            ' control is re-read so that the version checks below see the values after the app
            ' database upgrade.
            RWCONTROL = modConexionApp.consultar("SELECT * FROM control").Rows(0)
            ' The shared server database is upgraded first, then each company database, whose name
            ' is "gtd_emp" followed by the company id.
            modBaseServerComun.actualizaBaseComunServer()
            Dim tbEmpresas = consultar("SELECT * FROM empresas", bdComunServer)
            For a As Integer = 0 To tbEmpresas.Rows.Count - 1
                modBaseServerEmpresa.actualizaBaseEmpresaServer("gtd_emp" & tbEmpresas.Rows(a)("id"))
            Next
            ' The flag is set only when the version stored before this run was 166 or lower; the
            ' new version is written on the next line, so the flag is applied once per upgrade.
            If CDbl(RWCONTROL("version")) <= 166 Then
                modConexionApp.execSql("UPDATE control SET maestro=True")
            End If
            ' Stores the running version, so the next start skips the upgrade block until the
            ' label version rises again.
            modConexionApp.execSql("UPDATE control SET version='" & Trim(lbVersion.Text.Replace("Version:", "")) & "'")
        End If
        'comprobar  si esa instalado sap crystal Reports runtime engine for .net framework
        Dim instalado As Boolean = modFunciones_comunes.programas("SAP Crystal Reports runtime engine for .NET Framework (32-bit)")
        If instalado Then
            modFunciones_comunes.instalarCrystalReports()
        End If

        ' The keyboard choices are read here from control and read again after configuration,
        ' because the configuration dialog can change them.
        modComunes.TECLADOALFABETICO = RWCONTROL("tecladoAlfanumerico")
        modComunes.TECLADONUMERICO = RWCONTROL("tecladoNumerico")


        ' Must run before the update thread starts, because it loads the company, databases and
        ' screen that the rest of the form needs.
        cargarEmpresa()

        ' The update check runs on its own thread. Cross-thread checks are switched off before it
        ' starts because buscarActualizacion reads a label from that thread; its writes are passed
        ' to the UI thread.
        Dim hilo As New Thread(AddressOf buscarActualizacion)
        CheckForIllegalCrossThreadCalls = False
        ' The argument is the name of the setup file to look for; it reaches buscarActualizacion
        ' as its parameter.
        hilo.Start("Setup_MilaLia")
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. An empty return from BuscarNuevaActualizacion means there is
    ''' nothing newer; otherwise the returned file name is kept in lbFicheroActualizacion, where
    ''' hiloActualizacion later reads it.
    ''' </summary>
    Friend Sub buscarActualizacion(ficheroActualizacion As String)
        'buscar actualizaciones
        Dim ficheroExe = modActualizaciones.BuscarNuevaActualizacion(lbVersion.Text, ficheroActualizacion)
        ' All control changes are passed to the UI thread through Invoke; only the read of
        ' lbVersion happens on the worker thread.
        If ficheroExe <> "" Then
            Me.Invoke(New MethodInvoker(Sub()
                                            lbNotificaActualizacion.Text = "Existen nuevas actualizaciones para su aplicación."
                                            lbFicheroActualizacion.Text = ficheroExe

                                            pnActualizacion.Visible = True
                                        End Sub))
        End If
    End Sub
    ''' <summary>
    ''' Switches the update panel to its progress view and hides the run button until the worker
    ''' thread reports that the download is finished.
    ''' </summary>
    Private Sub btnDescargarActualizacion_Click(sender As Object, e As EventArgs) Handles btnDescargarActualizacion.Click
        pnEjecutaActualizacion.Top = 0
        pnEjecutaActualizacion.Visible = True
        pnDescargaActualizacion.Visible = False
        btnEjecutarActualizacion.Visible = False

        ' The download runs off the UI thread so the till stays usable while the file is fetched.
        Dim hilo As New System.Threading.Thread(AddressOf hiloActualizacion)
        hilo.Start()
    End Sub
    ''' <summary>
    ''' Runs on a worker thread and reads a label directly, which relies on the cross-thread
    ''' setting made in Load; its writes are passed to the UI thread. The run button is only shown
    ''' once descargarActualizacion has returned.
    ''' </summary>
    Public Sub hiloActualizacion()
        modActualizaciones.descargarActualizacion(lbFicheroActualizacion.Text)
        Me.Invoke(New MethodInvoker(Sub()
                                        btnEjecutarActualizacion.Visible = True
                                        lbNotificaDescargaActualizacion.Text = "La descarga ha finalizado, ya puede ejecutar la actualización"
                                    End Sub))
    End Sub
    ''' <summary>
    ''' Only reachable after hiloActualizacion has shown this button, which happens once the
    ''' download call has returned.
    ''' </summary>
    Private Sub btnEjecutarActualizacion_Click(sender As Object, e As EventArgs) Handles btnEjecutarActualizacion.Click
        modActualizaciones.ejecutarActualizacion()
    End Sub
    ''' <summary>
    ''' Loads the first row of empresas as the working company and points bdEmpresaServer at its
    ''' database, then sets the date, course table, layout and buttons. With no company, it opens
    ''' the new company editor and calls itself again, so it keeps prompting until a company exists.
    ''' </summary>
    Public Sub cargarEmpresa()
        Dim tbEmpresa As DataTable = consultar("SELECT * FROM empresas", bdComunServer)
        If tbEmpresa.Rows.Count > 0 Then
            RWEMPRESA = tbEmpresa.Rows(0)
            ' Every later query on company data uses this database name, so it must be set before
            ' any other step here.
            bdEmpresaServer = "gtd_emp" & RWEMPRESA("id")

            fuente = New Font("Times New Roman", RWCONTROL("tamañoLetra"), FontStyle.Bold)
            'para pruebas
            execSql("UPDATE ing_facturaspartidas SET impresion_en_proceso=0", bdEmpresaServer)
            'fin de pruebas

            lbFecha.Text = DateTime.Now.ToShortDateString
            ' Writes today's date, in database format, into the company control table each time a
            ' company is loaded.
            execSql("UPDATE control SET fecha='" & formatoFechaDb(lbFecha.Text) & "'", bdEmpresaServer)
            ' The clock fills lbHora, which gravarFactura and the takeaway dialog read back, so it
            ' has to be running before a bill can be saved.
            tmReloj.Start() 'inicio el reloj

            actualizarDatosEmpresaVersion(tbEmpresa)

            ' Loaded before limpiarTodo and before any bill is shown, because colouring lines
            ' looks up course colours in this table.
            tbTiemposPlatos = consultar("SELECT * FROM alm_tiempos ORDER BY orden", bdEmpresaServer)

            ' Electronic invoicing applies only when the company has a start date that is today or
            ' earlier; a null date leaves it off.
            VERIFACTU = (Not IsDBNull(RWEMPRESA("fechaVerifactu")) AndAlso CDate(RWEMPRESA("fechaVerifactu")) <= Date.Now)

            ' Clears the bill and rebuilds the group and staff buttons using the font set above.
            limpiarTodo()

            ' Counter ordering mode shows the orders button and badge and gives the bill list an
            ' extra visible column 7 for comments; otherwise column 7 is hidden at width 0 and the
            ' concept column is wider.
            If CBool(RWCONTROL("pedidosMostrador")) Then
                btnPedidos.Visible = True
                lbNumPedidos.Visible = True
                separador2.Left = 209
                btnInformes.Left = 218
                btnProductos.Left = 269
                lbPersonal.Width = 150
                lbPersonal.Left = 870
                btnPersonalAtras.Left = lbPersonal.Left + 3
                pnPersonal.Width = lbPersonal.Width
                pnPersonal.Left = lbPersonal.Left

                Panel1.Width = 583
                lbMesa.Width = Panel1.Width
                lvNota.Width = Panel1.Width
                lvNota.Columns(2).Width = 175
                lvNota.Columns(7).Width = 180
                lbTotal.Left = 285
                ' The badge is moved onto the orders button. Its form position is turned into the
                ' button's client coordinates so it stays at the same place on screen, and a
                ' transparent background lets the button show through.
                Dim l As Point = lbNumPedidos.Location
                lbNumPedidos.Parent = btnPedidos
                lbNumPedidos.BackColor = Color.Transparent
                lbNumPedidos.Location = btnPedidos.PointToClient(Me.PointToScreen(l))
            Else
                btnPedidos.Visible = False
                lbNumPedidos.Visible = False
                separador2.Left = btnPedidos.Left
                btnInformes.Left = separador2.Left + 9
                btnProductos.Left = separador2.Left + btnInformes.Width + 13
                lbPersonal.Width = 235
                lbPersonal.Left = 787
                btnPersonalAtras.Left = lbPersonal.Left + 3
                pnPersonal.Width = lbPersonal.Width
                pnPersonal.Left = lbPersonal.Left

                Panel1.Width = 504
                lbMesa.Width = Panel1.Width
                lvNota.Width = Panel1.Width
                lvNota.Columns(2).Width = 275
                lvNota.Columns(7).Width = 0
                lbTotal.Left = 381
            End If
            ' The products button shows or hides according to the accesoProductos control flag.
            btnProductos.Visible = RWCONTROL("accesoProductos")
            cargarGrupos()
            cargarPersonal()
            cargarSalones()
            Dim sincronizaServidor As Boolean = CBool(RWCONTROL("sincronizaDespacho"))

            ' Any failure of the network check counts as no connection, so a failed ping never
            ' stops startup.
            Dim hayInternet As Boolean = False
            Try
                hayInternet = (My.Computer.Network.IsAvailable AndAlso My.Computer.Network.Ping("www.google.com"))
            Catch ex As Exception
                hayInternet = False
            End Try

            ' Unsynced paid bills are pushed only when syncing is enabled, the server is this
            ' machine and a connection is available.
            If (sincronizaServidor AndAlso SERVIDORSERVIDOR = "localhost") AndAlso hayInternet Then
                Dim tbNoSincronizadas = consultar("SELECT ing_facturas . * , ing_clientes.cif
FROM ing_facturas LEFT JOIN ing_clientes ON ing_facturas.idcliente = ing_clientes.id
WHERE ing_facturas.sincronizadoDespacho=False AND ing_facturas.estado='COBRADO'
ORDER BY ing_facturas.fecha, ing_facturas.numero", bdEmpresaServer)
                ' The progress maximum is the number of bills to send; the progress form opens
                ' only when there is at least one.
                frmProgreso.pbProceso.Maximum = tbNoSincronizadas.Rows.Count
                If tbNoSincronizadas.Rows.Count > 0 Then
                    frmProgreso.Show()
                    modDespacho.compartirDatos(tbNoSincronizadas)
                    frmProgreso.Close()
                End If
            End If

            ' Only a machine flagged as maestro runs the comanda listener, and the flag stops it
            ' from being started twice.
            If RWCONTROL("maestro") AndAlso Not tareaComandas Then
                Task.Run(Sub() comandaRecibida())
                tareaComandas = True
            End If
        Else
            ' No company row exists yet: the editor opens with preset country and VAT type, and
            ' the recursive call after it reloads once the dialog closes.
            With frmEditarEmpresa
                .lbTitulo.Text = "Nueva Empresa"
                .txtPais.Text = "ESPAÑA"
                .txtTipoIva.Text = "GENERAL"
                .txtCif.Select()
                .btnImportarDatosTaberdic.Visible = True
                .ShowDialog()
            End With
            cargarEmpresa()
        End If

    End Sub
    ''' <summary>
    ''' Applies a one-time set of invoice date changes for a single fixed cif, and only while the
    ''' stored version is 205 or lower. Each call dates one run of invoice numbers and returns the
    ''' number after its last one, and the date moves on by one day between calls.
    ''' </summary>
    Private Sub actualizarDatosEmpresaVersion(tbEmpresa As DataTable)
        If CDbl(RWCONTROL("version")) <= 205 Then
            Dim empresa As Object = tbEmpresa.Rows(0)("cif")
            If empresa = "B00000000" Then
                'actualizamos las fechas en que se salto el sistema de facturacion
                Dim fecha As Date = CDate("01/10/2025")
                Dim numeroDesde As Integer = 11638
                ' The returned value becomes the first number of the next day's run, so the calls
                ' must stay in this order.
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 11842)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 11752)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 11841)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 11901)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 11993)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12071)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12133)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12189)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12242)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12328)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12395)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12495)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12573)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12631)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12680)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12732)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12847)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12913)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 12973)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13022)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13057)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13128)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13177)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13205)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13240)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13281)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13333)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13369)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13434)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13484)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13536)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13574)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13621)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13707)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13758)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13792)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13827)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13877)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13929)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 13987)
                fecha = fecha.AddDays(1)
                numeroDesde = actualizarFechaFactura(fecha, numeroDesde, 14054)
            Else
                Console.WriteLine("actualizaciones en empresas concretas")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the given date on every invoice whose number is within the inclusive range and returns
    ''' the next number. For example, numbers 100 to 150 get the date and 151 is returned. If the
    ''' first number is greater than the last, BETWEEN matches no rows.
    ''' </summary>
    Private Function actualizarFechaFactura(fecha As Date, numeroPrimero As Integer, numeroUltimo As Integer)
        execSql("UPDATE ing_facturas SET fecha='" & formatoFechaDb(fecha.ToShortDateString) & "' WHERE  numero BETWEEN " & numeroPrimero & " AND " & numeroUltimo & "", bdEmpresaServer)
        Return (numeroUltimo + 1)
    End Function

    ''' <summary>
    ''' The table state is shown as a colour, and other methods later test that colour instead of
    ''' the state: red PENDIENTE, yellow CUENTA, blue OCUPADO, green free. cargarPedidoLlevar uses
    ''' cyan for takeaway orders. Changing a colour here breaks those checks.
    ''' </summary>
    Friend Sub cargarMesaSalon(idMesa As Integer)
        ' Rows(0) requires the table id to exist. The query returns the room name, table name,
        ' status and linked bill for the header label.
        Dim rwMesa As DataRow = consultar("SELECT lcl_mesas.id, lcl_mesas.nombre mesa, lcl_salones.nombre salon, lcl_mesas.estado, lcl_mesas.idFactura FROM lcl_salones JOIN lcl_mesas ON lcl_salones.Id = lcl_mesas.idsalon WHERE lcl_mesas.Id=" & idMesa & "", bdEmpresaServer).Rows(0)
        ' lbIdMesa holds the selected table; gravarFactura and the status updates read it back.
        lbIdMesa.Text = idMesa
        lbMesa.Text = "Salon: " & rwMesa("salon") & " - " & "Mesa: " & rwMesa("mesa")
        Dim tbFactura As DataTable
        ' A bill already on screen is dropped before the new table is shown. When no bill was
        ' loaded, lines typed in before choosing a table stay in the list, and they remain on a
        ' free table whose idFactura is 0.
        If Not IsNothing(rwFactura) Then
            btnEliminar.Visible = False
            btnTraspasoMesa.Visible = False
            lvNota.Items.Clear()
            rwFactura = Nothing
        End If
        Select Case rwMesa("estado")
            Case "PENDIENTE"
                lbMesa.BackColor = Color.Red
                lbMesa.ForeColor = Color.White
                btnEliminar.Visible = True
                btnTraspasoMesa.Visible = True
            Case "CUENTA"
                lbMesa.BackColor = Color.Yellow
                lbMesa.ForeColor = Color.Black
                btnEliminar.Visible = False
                btnTraspasoMesa.Visible = True
            Case "OCUPADO"
                lbMesa.BackColor = Color.Blue
                lbMesa.ForeColor = Color.White
                btnEliminar.Visible = True
                btnTraspasoMesa.Visible = True
            Case Else
                lbMesa.BackColor = Color.Green
                lbMesa.ForeColor = Color.White
        End Select

        ' Zero means no bill is linked. Otherwise the lines are loaded ordered by course, so the
        ' list starts out in course order.
        If rwMesa("idFactura") <> 0 Then
            tbFactura = consultar("SELECT * FROM ing_facturas WHERE id=" & rwMesa("idFactura") & "", bdEmpresaServer)
            If tbFactura.Rows.Count > 0 Then
                rwFactura = tbFactura.Rows(0)
                ' The list is emptied here, so item index i lines up with row i in the loop below.
                lvNota.Items.Clear()

                Dim tbLineasPedido As DataTable = consultar("SELECT alm_productos.id, ing_facturaspartidas.cantidad, alm_productos.concepto, ing_facturaspartidas.precio, ing_facturaspartidas.total, ing_facturaspartidas.iva, ing_facturaspartidas.impresos, ing_facturaspartidas.cobrados, ing_facturaspartidas.comentarios, ing_facturaspartidas.tiempo
FROM ing_facturaspartidas JOIN alm_productos ON ing_facturaspartidas.idProducto=alm_productos.id
WHERE idfactura=" & rwFactura("id") & " ORDER BY tiempo ASC", bdEmpresaServer)
                For i As Integer = 0 To tbLineasPedido.Rows.Count - 1
                    ' A null course is shown as 0, which colorPlato leaves uncoloured.
                    Dim orden As Integer = 0
                    If Not IsDBNull(tbLineasPedido.Rows(i)("tiempo")) Then
                        orden = tbLineasPedido.Rows(i)("tiempo")
                    End If
                    lvNota.Items.Add(tbLineasPedido.Rows(i)("id"))
                    lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("cantidad"))
                    lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("concepto"))
                    Dim precio As Decimal = tbLineasPedido.Rows(i)("precio")
                    lvNota.Items(i).SubItems.Add(precio)
                    lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("total"))
                    lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("impresos"))
                    lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("cobrados"))
                    lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("comentarios"))
                    lvNota.Items(i).SubItems.Add(orden)
                    lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("iva"))
                    ' Zero-price lines are marked red so they stand out; clicBtnCuenta also stops
                    ' on them before printing.
                    If precio = 0 Then
                        lvNota.Items(i).BackColor = Color.Red
                    Else
                        colorPlato(orden, i)
                    End If

                Next
                ' Rebuilds lbTotal from the loaded line totals, because gravarFactura saves that
                ' label as the bill amount.
                calcularTotal()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Lays out one row of room buttons, 80 wide with a 5 pixel gap, so x steps by 85: 5, 90, 175
    ''' and so on. Each button's Name holds the room id, and clicBtnSalon reads it back.
    ''' </summary>
    Private Sub cargarSalones()
        Dim separadorBotonHorizontal As Double = 5
        Dim separadorBotonVertical As Double = 5
        Dim anchoBoton As Double = 80
        Dim altoBoton As Double = 61

        pnSalones.Controls.Clear()
        Dim tbSalones As DataTable = consultar("SELECT * FROM  lcl_salones WHERE papelera=False ORDER BY orden", bdEmpresaServer)
        For i As Integer = 0 To tbSalones.Rows.Count - 1
            Dim Boton As New Button
            With Boton
                .Name = tbSalones.Rows(i)("id")
                .Size = New Size(anchoBoton, altoBoton)
                .Location = New Point(separadorBotonHorizontal, separadorBotonVertical)
                If Not IsDBNull(tbSalones.Rows(i)("color")) Then
                    ' The stored colour is an ARGB integer; a null colour falls back to -1, which
                    ' is opaque white in ARGB.
                    .BackColor = Color.FromArgb(tbSalones.Rows(i)("color"))
                Else
                    .BackColor = Color.FromArgb("-1")
                End If
                .Text = tbSalones.Rows(i)("nombre")
                .Font = fuente
                AddHandler .Click, AddressOf clicBtnSalon
            End With

            pnSalones.Controls.Add(Boton)
            separadorBotonHorizontal += anchoBoton + 5
        Next
    End Sub
    'accion al hacer clic en un boton
    '--------------------------------
    Private Sub clicBtnSalon(sender As Object, e As EventArgs)
        ' Turns the button Name back into the room id; this depends on the Name being set from the
        ' id when the buttons were built.
        Dim idSalon As Integer = CType(sender, Button).Name

        With frmSalon
            .cargarsalon(idSalon)
            .ShowDialog()
        End With

    End Sub

    ''' <summary>
    ''' Counts tables whose status is not empty. Any such table brings up a confirmation first;
    ''' answering no leaves the shutdown dialog closed.
    ''' </summary>
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Dim tbMesas As DataTable = consultar("SELECT * FROM lcl_mesas WHERE estado<>''", bdEmpresaServer)
        If tbMesas.Rows.Count > 0 Then
            If MsgBox("Existen mesas todavida sin cerrar, deveria cerrarlas antes de finalizar el dia ¿Desea continuar?", vbYesNo + vbInformation, "Aviso") = vbYes Then
                With FrmApagar

                    .ShowDialog()
                End With
            End If
        Else
            With FrmApagar

                .ShowDialog()
            End With
        End If


    End Sub

    ''' <summary>
    ''' The screen is reset first, which also sets idUsuario to 0. A login is asked for only when
    ''' some active staff member has a password, and a login that leaves idUsuario at 0 cancels
    ''' configuration.
    ''' </summary>
    Private Sub btnConfiguracion_Click(sender As Object, e As EventArgs) Handles btnConfiguracion.Click
        limpiarTodo()
        'pedimos identificación de usuario
        Dim tbUsuarios As DataTable = consultar("SELECT id, nombre FROM rrhh_personal WHERE clave<>'' AND papelera=False ORDER BY nombre", bdEmpresaServer)
        If tbUsuarios.Rows.Count > 0 Then
            'se ha establecido que los usuarios deben identificarse
            With frmLogin
                .cargarPersonal(tbUsuarios)
                .ShowDialog()
            End With

            If idUsuario = 0 Then
                Exit Sub
            End If

        End If
        With frmConfiguracion
            .lbIdUsuario.Text = idUsuario
            .ShowDialog()
        End With

        ' Configuration may change control settings, the font or the company, so all of them are
        ' reloaded after the dialog closes, and cargarEmpresa rebuilds the screen.
        RWCONTROL = modConexionApp.consultar("SELECT * FROM control").Rows(0)
        'cargar teclados por si se han modificado
        modComunes.TECLADOALFABETICO = RWCONTROL("tecladoAlfanumerico")
        modComunes.TECLADONUMERICO = RWCONTROL("tecladoNumerico")

        'cargamos la fuente
        fuente = New Font("Times New Roman", RWCONTROL("tamañoLetra"), FontStyle.Bold)
        'para comprobar si se ha cambiado de empresa
        Dim tbEmpresa As DataTable = consultar("SELECT * FROM empresas", bdComunServer)
        If tbEmpresa.Rows.Count > 0 Then
            RWEMPRESA = tbEmpresa.Rows(0)
            cargarEmpresa()
        End If
    End Sub
    'creacion de grupos
    '------------------
    Friend Sub cargarGrupos()
        pnProductos.Controls.Clear()
        lbTituloProductos.Text = "Productos"
        Dim tbGrupos As DataTable = consultar("SELECT alm_grupos.* FROM alm_grupos JOIN alm_productos ON alm_grupos.id = alm_productos.idgrupo WHERE alm_grupos.concepto <> '' AND alm_grupos.visible=True AND alm_grupos.papelera=False GROUP BY alm_grupos.id ORDER BY alm_grupos.orden", bdEmpresaServer)

        Dim horizontal As Double = 5
        Dim vertical As Double = 5
        Dim ancho As Double = 80
        Dim alto As Double = 50
        ' Counts down the free slots in the current row. When it reaches 0 the next button starts
        ' a new row 55 lower. With 3 per row the x positions are 5, 90 and 175.
        Dim columna As Integer = 3
        For i As Integer = 0 To tbGrupos.Rows.Count - 1
            columna -= 1
            Dim Boton As New Button
            With Boton
                .Name = tbGrupos.Rows(i)("id")
                .Size = New Size(ancho, alto)
                .Location = New Point(horizontal, vertical)
                .BackColor = Color.FromArgb(tbGrupos.Rows(i)("color"))
                .Text = tbGrupos.Rows(i)("concepto")
                .Font = fuente
                AddHandler .Click, AddressOf clicBtnGrupo
            End With

            pnProductos.Controls.Add(Boton)
            If columna = 0 Then 'Tratamos el final de fila
                vertical = vertical + alto + 5
                horizontal = 5
                columna = 3
            Else
                horizontal = horizontal + ancho + 5
            End If
        Next
    End Sub
    ''' <summary>
    ''' A click on the products title opens the keyboard to search products by name.
    ''' </summary>
    Private Sub lbTituloProductos_Click(sender As Object, e As EventArgs) Handles lbTituloProductos.Click
        With frmTecladoAlfabetico
            .gbDestino.Text = "Buscar Producto"
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' The clicked group's caption becomes the panel title and its Name, which holds the group id,
    ''' picks the products.
    ''' </summary>
    Private Sub clicBtnGrupo(sender As Object, e As EventArgs)
        lbTituloProductos.Text = CType(sender, Button).Text
        cargarProductos(CType(sender, Button).Name)
    End Sub
    ''' <summary>
    ''' Rebuilds the product panel for one group. A Grupos back button goes at the top, so the grid
    ''' starts at y 45 in rows of three. Buttons carry the product id in their Name, and a click
    ''' adds that product to the bill.
    ''' </summary>
    Private Sub cargarProductos(idGrupo As Integer)
        pnProductos.Controls.Clear()
        'primero metemos el boton para volver a seleccionar grupos
        Dim Boton As New Button
        With Boton
            .Size = New Size(249, 35)
            .Location = New Point(5, 5)
            ' The colour is an ARGB value given as a string and converted to an Integer; it is
            ' also used in buscarProductos.
            .BackColor = Color.FromArgb("-2039584")
            .Text = "Grupos"
            .Image = My.Resources.edit_undo_8
            .ImageAlign = ContentAlignment.MiddleLeft
            AddHandler .Click, AddressOf clicBtnGrupos
        End With
        pnProductos.Controls.Add(Boton)

        Dim tbProductos As DataTable = consultar("SELECT * FROM alm_productos WHERE idgrupo=" & idGrupo & " AND papelera=False ORDER BY orden", bdEmpresaServer)

        Dim horizontal As Double = 5
        Dim vertical As Double = 45
        Dim ancho As Double = 80
        Dim alto As Double = 50
        Dim columna As Integer = 3
        For i As Integer = 0 To tbProductos.Rows.Count - 1
            columna -= 1
            Dim Boton2 As New Button
            With Boton2
                .Name = tbProductos.Rows(i)("id")
                .Size = New Size(ancho, alto)
                .Location = New Point(horizontal, vertical)
                .BackColor = Color.FromArgb(tbProductos.Rows(i)("color"))
                .Text = tbProductos.Rows(i)("concepto")
                .Font = fuente
                AddHandler .Click, AddressOf clicBtnProducto
            End With

            pnProductos.Controls.Add(Boton2)
            If columna = 0 Then 'Tratamos el final de fila
                vertical = vertical + alto + 5
                horizontal = 5
                columna = 3
            Else
                horizontal = horizontal + ancho + 5
            End If
        Next
    End Sub
    ''' <summary>
    ''' Friend so other forms can send product clicks here; the button Name must be the product id.
    ''' </summary>
    Friend Sub clicBtnProducto(sender As Object, e As EventArgs)
        Dim idProducto As Integer = CType(sender, Button).Name
        agregarProducto(idProducto)
    End Sub
    'creacion de personas
    '--------------------
    Private Sub cargarPersonal()
        Dim separadorBotonHorizontal As Double = 5
        Dim separadorBotonVertical As Double = 5
        Dim anchoBoton As Double = 70
        Dim altoBoton As Double = 50
        pnPersonal.Controls.Clear()
        lbPersonal.Text = "Cobrar"
        btnPersonalAtras.Visible = False
        Dim tbPersonal As DataTable = consultar("SELECT * FROM  rrhh_personal WHERE papelera=False ORDER BY orden", bdEmpresaServer)
        Dim columnas As Integer = 3
        If CBool(RWCONTROL("pedidosMostrador")) Then
            columnas = 2
        End If
        pnPersonal.BackColor = pnControles.BackColor
        For i As Integer = 0 To tbPersonal.Rows.Count - 1
            ' Counts down the free slots in the row, as in cargarGrupos, and resets at the end of
            ' each row.
            columnas -= 1
            Dim Boton2 As New Button
            With Boton2
                .Name = tbPersonal.Rows(i)("id")
                .Size = New Size(anchoBoton, altoBoton)
                .Location = New Point(separadorBotonHorizontal, separadorBotonVertical)
                .BackColor = Color.FromArgb(tbPersonal.Rows(i)("color"))
                .Text = tbPersonal.Rows(i)("nombre")
                .Font = fuente
                AddHandler .Click, AddressOf clicBtnPersona
            End With

            pnPersonal.Controls.Add(Boton2)
            If columnas = 0 Then
                separadorBotonVertical += altoBoton + 5
                separadorBotonHorizontal = 5
                If CBool(RWCONTROL("pedidosMostrador")) Then
                    columnas = 2
                Else
                    columnas = 3
                End If
            Else
                ' The step also adds the slots left in the row. With three per row, x goes 5, then
                ' 5+5+70+2=82, then 82+5+70+1=158.
                separadorBotonHorizontal += 5 + anchoBoton + columnas
            End If

        Next
    End Sub
    ''' <summary>
    ''' Does nothing on an empty bill. Otherwise it stores the chosen waiter in lbIdPersonal, which
    ''' gravarFactura saves, and replaces the staff grid with the actions for that waiter.
    ''' </summary>
    Private Sub clicBtnPersona(sender As Object, e As EventArgs)
        If lvNota.Items.Count = 0 Then
            Exit Sub
        End If
        ' Resets the product panel to groups in case a product list or search result was showing.
        cargarGrupos()
        Dim idPersona As Integer = CType(sender, Button).Name
        lbIdPersonal.Text = idPersona
        btnPersonalAtras.Visible = True
        'cargamos los botones
        pnPersonal.Controls.Clear()
        Dim rwPersonal As DataRow = consultar("SELECT * FROM rrhh_personal WHERE id=" & idPersona & "", bdEmpresaServer).Rows(0)
        lbPersonal.Text = rwPersonal("nombre")

        Dim alto As Integer = 50
        Dim ancho As Integer = 228
        Dim anchoDoble As Integer = 167
        ' In counter mode the panel is narrower, so the full-width and paired button widths are
        ' taken from the label width.
        If CBool(RWCONTROL("pedidosMostrador")) Then
            ancho = lbPersonal.Width - 5
            anchoDoble = 85

        End If
        'creación del botón situado más atrás
        '------------------------------------
        Dim separadorInicioHorizontal As Integer = 5
        Dim separadorVertical As Integer = 5

        ' A nonzero table id means table actions are shown; otherwise the bill is a counter or
        ' takeaway sale and only ordering and charging are offered.
        If CDbl(lbIdMesa.Text) <> 0 Then
            'si se esta editando la mesa se muestran opciones distintas
            If lbMesa.BackColor = Color.Red OrElse lbMesa.BackColor = Color.Green Then
                Dim btnPendiente As New Button
                With btnPendiente
                    .Size = New Size(ancho, alto)
                    .Location = New Point(separadorInicioHorizontal, separadorVertical)
                    If RWCONTROL("pedidosMostrador") = False Then
                        .Text = "Dejar Pendiente"
                        .BackColor = Color.Orange
                    Else
                        .Text = "Hacer pedido"
                        .BackColor = Color.DeepSkyBlue
                    End If


                    .Font = New Font("Times New Roman", 14, FontStyle.Bold)
                    AddHandler .Click, AddressOf clicBtnPendiente
                End With
                pnPersonal.Controls.Add(btnPendiente)

                separadorVertical += alto + 5

                Dim pnSeparador2 As New Panel
                With pnSeparador2
                    .BackColor = Color.Blue
                    .BorderStyle = BorderStyle.Fixed3D
                    .Location = New Point(separadorInicioHorizontal, separadorVertical)
                    .Size = New Size(ancho, 2)
                End With
                pnPersonal.Controls.Add(pnSeparador2)

                separadorVertical += 7
            End If
            'boton cuenta
            Dim btnCuenta As New Button
            With btnCuenta
                .Size = New Size(anchoDoble, alto)
                .Location = New Point(separadorInicioHorizontal, separadorVertical)
                .Text = "Cuenta"
                .Font = New Font("Times New Roman", 14, FontStyle.Bold)
                .BackColor = Color.Yellow
                AddHandler .Click, AddressOf clicBtnCuenta
            End With
            pnPersonal.Controls.Add(btnCuenta)
            'boton facturar
            Dim btnFacturar As New Button
            With btnFacturar
                .Size = New Size(61, alto)
                ' The invoice button sits right after the Cuenta button on the same row.
                .Location = New Point(btnCuenta.Width + separadorInicioHorizontal, separadorVertical)
                .BackColor = Color.Yellow
                .Image = My.Resources.factura_24
                AddHandler .Click, AddressOf clicBtnFacturar
            End With
            pnPersonal.Controls.Add(btnFacturar)
            separadorVertical += alto + 5
            'boton cobrar
            Dim btnCobrar As New Button
            With btnCobrar
                .Size = New Size(anchoDoble, alto)
                .Location = New Point(separadorInicioHorizontal, separadorVertical)
                .Text = "Cobrar"
                .Font = New Font("Times New Roman", 14, FontStyle.Bold)
                .BackColor = Color.GreenYellow
                AddHandler .Click, AddressOf clicBtnCobrar
            End With
            pnPersonal.Controls.Add(btnCobrar)

            Dim btnCobrarFracionado As New Button
            With btnCobrarFracionado
                .Size = New Size(61, alto)
                .Location = New Point(btnCobrar.Width + separadorInicioHorizontal, separadorVertical)
                .BackColor = Color.GreenYellow
                .Image = My.Resources.cakes
                AddHandler .Click, AddressOf clicBtnCobrarFracionado
            End With
            pnPersonal.Controls.Add(btnCobrarFracionado)

        Else
            ' Takeaway orders are offered only when the company enables them; the caption depends
            ' on whether an order is already loaded in lbIdPedido.
            If RWEMPRESA("pedidos_llevar") Then
                Dim btnPedidosLlevar As New Button
                With btnPedidosLlevar

                    .Size = New Size(ancho, alto)
                    .Location = New Point(separadorInicioHorizontal, separadorVertical)
                    If CDbl(lbIdPedido.Text) = 0 Then
                        .Text = "Pedido para llevar"
                    Else
                        .Text = "Actualizar pedido"
                    End If

                    .Font = New Font("Times New Roman", 14, FontStyle.Bold)
                    .BackColor = Color.Cyan
                    AddHandler .Click, AddressOf clicBtnPedidosLlevar
                End With
                pnPersonal.Controls.Add(btnPedidosLlevar)

                separadorVertical += alto + 5
            End If
            'boton cobrar
            Dim btnCobrar As New Button
            With btnCobrar
                .Size = New Size(ancho, alto)
                .Location = New Point(separadorInicioHorizontal, separadorVertical)
                .Text = "Cobrar"
                .Font = New Font("Times New Roman", 14, FontStyle.Bold)
                .BackColor = Color.GreenYellow
                AddHandler .Click, AddressOf clicBtnCobrar
            End With
            pnPersonal.Controls.Add(btnCobrar)
        End If
    End Sub

    ''' <summary>
    ''' With an order already loaded, it saves the bill without a number and clears the screen.
    ''' Otherwise it opens the new order dialog with the current date and time, and saves only if
    ''' lbIdPedido is nonzero afterwards.
    ''' </summary>
    Private Sub clicBtnPedidosLlevar(sender As Object, e As EventArgs)
        If CDbl(lbIdPedido.Text) <> 0 Then
            gravarFactura(0)
            limpiarTodo()
        Else
            With frmPedidosLlevar
                .txtFecha.Text = lbFecha.Text
                ' lbHora holds HH:mm:ss text from the clock; the dialog gets it as a short time.
                .txtHora.Text = CDate(lbHora.Text).ToShortTimeString
                .ShowDialog()
            End With
            'si se ha creado el pedido y hay comanda se debe guardar la factura
            If CDbl(lbIdPedido.Text) <> 0 Then
                gravarFactura(0)
                limpiarTodo()
            End If
            actualizarNumPedidos()
        End If

    End Sub

    ''' <summary>
    ''' Gives the bill its final number and saves it first, because the split payment dialog works
    ''' from the stored bill id.
    ''' </summary>
    Private Sub clicBtnCobrarFracionado(sender As Object, e As EventArgs)
        Dim numero = numeroFactura()
        gravarFactura(numero)
        With frmFraccionarCobro
            .lbIdFactura.Text = rwFactura("id")
            .cargarDatos()
            .ShowDialog()
        End With

        limpiarTodo()
    End Sub
    ''' <summary>
    ''' Assigns the number, saves the bill and re-reads the header so it has the stored number and
    ''' time. Then it may print a ticket and opens the payment dialog, and finally clears the
    ''' screen.
    ''' </summary>
    Private Sub clicBtnCobrar(sender As Object, e As EventArgs)
        'creamos los datos que no existen y los que han sido modificados
        Dim numero = numeroFactura()
        gravarFactura(numero)
        'releemos la factura con el numero y la hora que acaba de tomar
        rwFactura = consultar("SELECT * FROM ing_facturas WHERE id=@p0", bdEmpresaServer, rwFactura("id")).Rows(0)
        'comprobamos si se imprime el tiket de venta
        If RWCONTROL("imprimirMostrador") Then
            'imprimir la cuenta
            If (lbMesa.BackColor = Color.Red OrElse lbMesa.BackColor = Color.Green) OrElse lbMesa.BackColor = Color.Cyan Then
                imprimirTiketVenta(rwFactura, 1)
                sincroniHaddock()
            End If
        End If

        With frmCobrar
            .lbDestino.Text = "principal"
            .lbIdFactura.Text = rwFactura("id")
            .lbIdPedido.Text = lbIdPedido.Text
            .cargarTotalPendiente()
            .carcularDevolucion()
            .ShowDialog()
        End With
        limpiarTodo()

    End Sub
    ''' <summary>
    ''' Numbers and saves the bill, links the table to it with status CUENTA, then shows the invoice
    ''' view. The view's return button is hidden.
    ''' </summary>
    Private Sub clicBtnFacturar(sender As Object, e As EventArgs)
        'almacenamos el encabezado de la factura
        Dim numero = numeroFactura()
        gravarFactura(numero)
        'pasamos la mesa a cuenta con el id de la factura

        execSql("UPDATE lcl_mesas SET estado='CUENTA', idFactura=" & rwFactura("id") & " WHERE id=" & lbIdMesa.Text & "", bdEmpresaServer)

        With frmVentaVista
            .lbId.Text = rwFactura("id")
            .btnDevolucion.Visible = False
            .cargarDatos()
            .ShowDialog()
        End With

        limpiarTodo()
    End Sub
    ''' <summary>
    ''' Checks prices by their formatted text, so it only matches when the current culture shows
    ''' zero as "0,00". The first zero-price line opens a yes/no message and leaves this method
    ''' without printing.
    ''' </summary>
    Private Sub clicBtnCuenta(sender As Object, e As EventArgs)
        'antes de imprimir la cuent comprobamos que todos lo platos tengn precio
        For i As Integer = 0 To lvNota.Items.Count - 1
            If lvNota.Items(i).SubItems(3).Text = "0,00" Then
                Dim concepto As String = lvNota.Items(i).SubItems(2).Text
                With frmMensaje
                    .lbMensaje.Text = concepto & " no tiene precio, ¿Desea continuar?"
                    .pnSiNo.Visible = True
                    .btnAceptar.Visible = False
                    .lbDestino.Text = "principal_quitarCuenta"
                    .ShowDialog()
                End With
                Exit Sub
            End If
        Next

        imprimirLaCuenta()
    End Sub

    ''' <summary>
    ''' Numbers and saves the bill, marks the table CUENTA and re-reads the header joined to its
    ''' payment rows so the ticket can show the payment method. It then prints, sends the electronic
    ''' invoice when that applies and clears the screen.
    ''' </summary>
    Friend Sub imprimirLaCuenta()
        Dim numero = numeroFactura()
        gravarFactura(numero)

        'pasamos la mesa a cuenta con el id de la factura
        execSql("UPDATE lcl_mesas SET estado='CUENTA', idFactura=" & rwFactura("id") & " WHERE id=" & lbIdMesa.Text & "", bdEmpresaServer)
        rwFactura = consultar("SELECT ing_facturas.*, ing_facturascobros.formaCobro FROM ing_facturas LEFT JOIN ing_facturascobros ON ing_facturas.id=ing_facturascobros.idfactura WHERE ing_facturas.id=" & rwFactura("id") & "", bdEmpresaServer).Rows(0)
        'imprimir tiquet de venta cuenta
        imprimirTiketVenta(rwFactura, 1)
        'emitir la factura electronica

        If Not IsDBNull(RWEMPRESA("fechaVerifactu")) AndAlso CDate(RWEMPRESA("fechaVerifactu")) <= Date.Now Then
            ' The start date is checked again here with the current time rather than read from the
            ' VERIFACTU flag set at load.
            emitirFacturas(rwFactura("id"))
        End If
        sincroniHaddock()
        limpiarTodo()
    End Sub
    ''' <summary>
    ''' Collects the bill lines and a VAT summary for the current bill and sends them through
    ''' sincronizarVentas, only for one fixed cif. rwFactura must be set before this is called.
    ''' </summary>
    Private Sub sincroniHaddock()
        Dim tbLineas As DataTable = consultar("SELECT ing_facturaspartidas.idProducto,
                    ing_facturaspartidas.cantidad,
                    alm_productos.concepto,
                    ing_facturaspartidas.precio,
                    (ing_facturaspartidas.cantidad * ing_facturaspartidas.precio) AS total
             FROM ing_facturaspartidas
             JOIN alm_productos ON ing_facturaspartidas.idProducto = alm_productos.id
             WHERE ing_facturaspartidas.idfactura = " & rwFactura("id"), bdEmpresaServer)
        ' Groups lines by VAT rate and takes the base out of each gross total. For example, a
        ' 12.10 total at 21 gives a base of 12.10/1.21 = 10.00 and a VAT amount of 2.10.
        Dim tbIvas As DataTable = consultar("SELECT (SUM(total)/(iva/100+1)) base, iva, ((SUM(total)/(iva/100+1))*iva/100) cuotaIva, SUM(total) total
        FROM ing_facturaspartidas WHERE idfactura=" & rwFactura("id") & " 
        GROUP BY iva ORDER BY ing_facturaspartidas.iva ASC", bdEmpresaServer)

        If RWEMPRESA("cif") = "B00000000" Then
            modHaddock.sincronizarVentas("<HADDOCK_CLIENT_ID>", "<HADDOCK_CLIENT_SECRET>", "<HADDOCK_BASIC_AUTH>", rwFactura, tbLineas, tbIvas)
        End If
    End Sub
    ''' <summary>
    ''' An unsaved bill, or one stored with number 0, gets the highest number of the same calendar
    ''' year in the empty series plus one, or 1 if that year has none. A bill that already has a
    ''' number keeps it.
    ''' </summary>
    Private Function numeroFactura() As Integer
        Dim numero As Integer = 0
        If IsNothing(rwFactura) Then

            Dim fechaFactura As Date = CDate(lbFecha.Text)
            ' The year comes from lbFecha. For example, if the current year's highest number is
            ' 57, the result is 58.
            Dim rwNumero As DataRow = consultar("SELECT MAX(numero) FROM ing_facturas WHERE fecha BETWEEN '" & fechaFactura.Year & "-01-01' AND '" & fechaFactura.Year & "-12-31' AND serie=''", bdEmpresaServer).Rows(0)
            If Not IsDBNull(rwNumero(0)) Then
                numero = rwNumero(0) + 1
            Else
                numero = 1
            End If
        Else
            numero = rwFactura("numero")
            If numero = 0 Then
                Dim fechaFactura As Date = CDate(lbFecha.Text)
                Dim rwNumero As DataRow = consultar("SELECT MAX(numero) FROM ing_facturas WHERE fecha BETWEEN '" & fechaFactura.Year & "-01-01' AND '" & fechaFactura.Year & "-12-31' AND serie=''", bdEmpresaServer).Rows(0)
                If Not IsDBNull(rwNumero(0)) Then
                    numero = rwNumero(0) + 1
                Else
                    numero = 1
                End If
            End If
        End If
        Return numero
    End Function
    ''' <summary>
    ''' Saves the bill without a number, so it stays unnumbered, then links the table with status
    ''' PENDIENTE.
    ''' </summary>
    Private Sub clicBtnPendiente(sender As Object, e As EventArgs)
        'creamos los datos que no existen y los que han sido modificados
        gravarFactura(0)
        'marcamos la mesa como pendiente y la asociamos a la factura
        execSql("UPDATE lcl_mesas SET estado='PENDIENTE', idFactura=" & rwFactura("id") & " WHERE id=" & lbIdMesa.Text & "", bdEmpresaServer)
        limpiarTodo()
    End Sub
    ''' <summary>
    ''' Writes the bill header, inserting it when rwFactura is Nothing and updating it otherwise,
    ''' then replaces all its lines with the current list contents. The hidden id labels must hold
    ''' integer text and lbHora must be HH:mm:ss, or the conversions fail.
    ''' </summary>
    Private Sub gravarFactura(numero As Integer)
        Dim idPersonal As Integer = CInt(lbIdPersonal.Text)
        Dim idMesa As Integer = CInt(lbIdMesa.Text)
        Dim idPedido As Integer = CInt(lbIdPedido.Text)
        Dim fechaFactura As Date = CDate(lbFecha.Text)
        Dim ejercFactura As Integer = fechaFactura.Year
        ' Keeps hours and minutes only; for example "14:05:33" is stored as "14:05".
        Dim horaFactura As String = DateTime.ParseExact(lbHora.Text, "HH:mm:ss", Nothing).ToString("HH:mm")
        Dim totalCuenta As String = formatoDecimalDb(lbTotal.Text)
        Dim modificacion As String = formatoFechaHoraDb(Date.Now)
        'cuando se crea la factura aun no tiene numero, lote, trabajadodir idfoma cobro
        'Hay partidos que puedrn no estar impresos y otros si
        If IsNothing(rwFactura) Then
            execSql("INSERT INTO ing_facturas (idpersonal, idmesa, idpedido, fecha, hora, numero,  importe, modificacion) VALUES (" & idPersonal & ", " & idMesa & ", " & idPedido & ", '" & formatoFechaDb(fechaFactura) & "', '" & horaFactura & "', " & numero & ", '" & totalCuenta & "', '" & modificacion & "')", bdEmpresaServer)
            ' A new header is found again by its modificacion timestamp, table and waiter. Of the
            ' bills saved with all three, the newest row (highest id) is the one just inserted.
            rwFactura = consultar("SELECT * FROM ing_facturas WHERE modificacion='" & modificacion & "' AND idmesa=@p0 AND idpersonal=@p1", bdEmpresaServer, idMesa, idPersonal).Select("", "id DESC")(0)
        Else
            Dim complemento As String = ""
            ' The time and number are written only while the stored number is 0, so a number given
            ' once is never changed. Saving with 0 (pending or takeaway) keeps it unnumbered.
            If rwFactura("numero") = 0 Then
                complemento = "hora= '" & horaFactura & "', numero=" & numero & ","
            End If
            execSql("UPDATE ing_facturas SET idpersonal=" & idPersonal & ", idmesa=" & idMesa & ", idpedido=" & idPedido & ", " & complemento & " importe='" & totalCuenta & "', modificacion='" & modificacion & "' WHERE id=" & rwFactura("id") & "", bdEmpresaServer)
        End If
        'creando partidas
        execSql("DELETE FROM ing_facturaspartidas WHERE idfactura=" & rwFactura("id") & "", bdEmpresaServer)
        Dim idProducto As Integer
        Dim cantidad, precio, total, impresos, cobrados, iva As Double, Comentarios As String
        Dim tiempo As Integer
        For i As Integer = 0 To lvNota.Items.Count - 1
            ' Text cells are converted by Visual Basic's implicit conversion, which uses the
            ' current culture, and then written in database format through formatoDecimalDb.
            idProducto = lvNota.Items(i).Text
            cantidad = lvNota.Items(i).SubItems(1).Text
            precio = lvNota.Items(i).SubItems(3).Text
            total = lvNota.Items(i).SubItems(4).Text
            impresos = lvNota.Items(i).SubItems(5).Text
            cobrados = lvNota.Items(i).SubItems(6).Text
            Comentarios = lvNota.Items(i).SubItems(7).Text
            tiempo = lvNota.Items(i).SubItems(8).Text
            iva = lvNota.Items(i).SubItems(9).Text
            ' Backslashes are doubled and single quotes are doubled in the comment before it is
            ' placed inside the quoted SQL string.
            execSql("INSERT INTO ing_facturaspartidas (idfactura, idProducto, cantidad, impresos, cobrados, precio, total, comentarios, iva, tiempo) VALUES (" & rwFactura("id") & ", " & idProducto & ", '" & formatoDecimalDb(cantidad) & "', '" & formatoDecimalDb(impresos) & "', '" & formatoDecimalDb(cobrados) & "', '" & formatoDecimalDb(precio) & "', '" & formatoDecimalDb(total) & "', '" & Replace(Replace(Comentarios, "\", "\\"), "'", "''") & "', '" & formatoDecimalDb(iva) & "', " & tiempo & ")", bdEmpresaServer)
        Next
    End Sub
    Friend Sub clicBtnGrupos(sender As Object, e As EventArgs)
        cargarGrupos()
    End Sub
    'funciones para añadir linea a producto
    '--------------------------------------
    Friend Sub agregarProducto(idProducto As Integer)
        'para saber si un producto ya esta aladido primero hay que comprobar el comentario 
        Dim rwProducto As DataRow = consultar("SELECT alm_productos.*, alm_grupos_combinaciones.idCombinacion, alm_tiempos.orden tiempo
FROM alm_productos 
JOIN alm_grupos ON alm_productos.idgrupo=alm_grupos.id
LEFT JOIN alm_tiempos ON alm_grupos.idTiempo=alm_tiempos.id
LEFT JOIN alm_grupos_combinaciones ON alm_grupos.id=alm_grupos_combinaciones.idGrupo
WHERE alm_productos.id=" & idProducto & " LIMIT 1", bdEmpresaServer).Rows(0)
        ' tiempo is the course's orden value, not its id, because colorPlato and ReordenarTiempo
        ' both work with orden.
        Dim tiempo As Integer = 0
        If Not IsDBNull(rwProducto("tiempo")) Then
            tiempo = rwProducto("tiempo")
        End If

        Dim comentarios As String = ""
        If RWCONTROL("pedidosMostrador") AndAlso Not IsDBNull(rwProducto("idCombinacion")) AndAlso (lbIdMesa.Text OrElse RWEMPRESA("pedidos_llevar")) <> 0 Then

            With frmCombinacionesProductos
                .lbIdProducto.Text = idProducto
                .cargarCombinaciones(rwProducto)
                .lbProducto.Text = rwProducto("concepto")
                .lbPrecioOriginal.Text = rwProducto("precio_venta")
                .lbPrecio.Text = rwProducto("precio_venta")
                .lbOrdenTiempo.Text = tiempo
                .lbIva.Text = ivaValor(rwProducto("tipoiva"), formatoFechaDb(lbFecha.Text))
                .ShowDialog()
            End With

            calcularTotal()
        Else
            'si el producto ya esta en la nota con el mismo comentario se suma una unidad
            For i As Integer = 0 To lvNota.Items.Count - 1
                If lvNota.Items(i).Text = idProducto AndAlso lvNota.Items(i).SubItems(7).Text = comentarios Then
                    With lvNota
                        Dim unidades As Double = lvNota.Items(i).SubItems(1).Text
                        unidades += 1
                        Dim precio As Double = lvNota.Items(i).SubItems(3).Text
                        Dim total As Double = unidades * precio
                        lvNota.Items(i).SubItems(1).Text = FormatNumber(unidades)
                        lvNota.Items(i).SubItems(4).Text = FormatNumber(total)
                        ' Outside counter mode, the printed count (column 5) follows the quantity;
                        ' in counter mode new lines start with 0 printed.
                        If RWCONTROL("pedidosMostrador") = False Then
                            lvNota.Items(i).SubItems(5).Text = FormatNumber(unidades)
                        End If

                    End With
                    calcularTotal()
                    Exit Sub
                End If
            Next
            With lvNota
                Dim uds As Double = 1
                Dim precio As Double = rwProducto("precio_venta")
                Dim total As Double = uds * precio
                .Items.Add(idProducto)
                Dim fila As Integer = .Items.Count - 1
                .Items(fila).SubItems.Add(FormatNumber(uds))
                .Items(fila).SubItems.Add(rwProducto("concepto"))
                .Items(fila).SubItems.Add(FormatNumber(precio))
                .Items(fila).SubItems.Add(FormatNumber(total))
                If RWCONTROL("pedidosMostrador") = False Then
                    .Items(fila).SubItems.Add(FormatNumber(uds))
                Else
                    .Items(fila).SubItems.Add(FormatNumber(0))
                End If
                .Items(fila).SubItems.Add(FormatNumber(0))
                ' Items are added in the fixed column order 0 to 9, which gravarFactura and
                ' ReordenarTiempo read back by index.
                .Items(fila).SubItems.Add(comentarios)
                .Items(fila).SubItems.Add(tiempo)
                .Items(fila).SubItems.Add(ivaValor(rwProducto("tipoiva"), formatoFechaDb(lbFecha.Text)))

                If precio = 0 Then
                    lvNota.Items(fila).BackColor = Color.Red
                Else
                    colorPlato(tiempo, fila)
                End If

                ' Moves the new line into its course position, so its row index can change after
                ' this call.
                ReordenarTiempo()
            End With
            calcularTotal()
        End If

    End Sub

    ''' <summary>
    ''' Reads the course order from column 8. A number stored in the cell's Tag is used first;
    ''' otherwise the text is parsed with the current culture, then with the invariant culture. A
    ''' row without column 8, or text that cannot be parsed, gives 0.
    ''' </summary>
    Private Function LeerValor(it As ListViewItem) As Integer
        If it.SubItems.Count <= 8 Then Return 0

        Dim sub8 = it.SubItems(8)
        'Si ya guardaste tiempo como Double en la Tag del subitem:
        If TypeOf sub8.Tag Is Double Then Return CInt(CDbl(sub8.Tag))

        'Si ya guardaste tiempo como Integer:
        If TypeOf sub8.Tag Is Integer Then Return CInt(sub8.Tag)

        'Si Tag está vacío, parsea el texto visible (tolerando decimales con coma o punto):
        Dim dTemp As Double
        '1) Intenta CurrentCulture (coma si tu windows está en es-ES)
        If Double.TryParse(sub8.Text, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, dTemp) Then
            ' Text that parses in the current culture is taken here, so the invariant attempt
            ' below is only reached when the current culture fails.
            Return CInt(dTemp)
        End If
        '2) Intenta InvariantCulture (punto)
        If Double.TryParse(sub8.Text, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, dTemp) Then
            Return CInt(dTemp)
        End If

        Return 0
    End Function
    ''' <summary>
    ''' Course 0 keeps the default background. Otherwise the colour comes from the first course row
    ''' with that orden, so that orden must exist in tbTiemposPlatos.
    ''' </summary>
    Friend Sub colorPlato(tiempo As Integer, linea As Integer)
        If tiempo = 0 Then
            Exit Sub
        End If
        Dim rwTiempo As DataRow() = tbTiemposPlatos.Select("orden=" & tiempo & "")
        lvNota.Items(linea).BackColor = Color.FromArgb(rwTiempo(0)("color"))
    End Sub
    'boton de +uds
    '-------------
    Private Sub btnUdsMas_Click(sender As Object, e As EventArgs)
        If Me.lvNota.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        With lvNota
            Dim uds As Double = .SelectedItems(0).SubItems(1).Text
            Dim precio As Double = .SelectedItems(0).SubItems(4).Text
            uds += 1
            .Items(Me.lvNota.SelectedIndices(0)).SubItems(1).Text = uds
            .Items(Me.lvNota.SelectedIndices(0)).SubItems(5).Text = FormatNumber(uds * precio)
            calcularTotal()
        End With
    End Sub

    'boton de -uds
    '-------------
    Private Sub btnUdMenos_Click(sender As Object, e As EventArgs)
        If Me.lvNota.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        With lvNota
            Dim uds As Double = .SelectedItems(0).SubItems(1).Text
            Dim precio As Double = .SelectedItems(0).SubItems(4).Text
            uds -= 1
            .Items(Me.lvNota.SelectedIndices(0)).SubItems(1).Text = uds
            .Items(Me.lvNota.SelectedIndices(0)).SubItems(5).Text = FormatNumber(uds * precio)
            calcularTotal()
        End With
    End Sub
    'calculo del total del tiket
    '-------------------------------
    Friend Sub calcularTotal()
        'calculamos el importe
        Dim total As Double = 0
        For i As Integer = 0 To lvNota.Items.Count - 1
            total += lvNota.Items(i).SubItems(4).Text
        Next
        lbTotal.Text = FormatNumber(total)
    End Sub
    'eliminar una fila del tiket
    '-------------------------------
    Private Sub btnBorrarLinea_Click(sender As Object, e As EventArgs)
        If lvNota.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        'antes de borrar pedimos consentimiento
        With frmMensaje
            .lbMensaje.Text = "¿Esta seguro que quiere borrar la linea seleccionada?"
            .pnSiNo.Visible = True
            .btnAceptar.Visible = False
            .lbDestino.Text = "principal_eliminarLinea"
            .ShowDialog()
        End With

    End Sub
    ''' <summary>
    ''' Uses the first selected line, so a line must be selected. Outside counter mode the line is
    ''' removed; in counter mode it is kept with quantity and total 0 and shown in grey, so the next
    ''' save still writes it.
    ''' </summary>
    Friend Sub borrarLinea()
        Dim fila As Integer = lvNota.SelectedItems(0).Index
        If RWCONTROL("pedidosMostrador") = False Then
            lvNota.Items.RemoveAt(fila)
            lvNota.Refresh()
        Else
            lvNota.Items(fila).SubItems(1).Text = FormatNumber(0)
            lvNota.Items(fila).SubItems(4).Text = FormatNumber(0)
            lvNota.Items(fila).BackColor = Color.Gray
        End If

        calcularTotal()

    End Sub

    ''' <summary>
    ''' Only opens a yes/no message tagged with the destination "principal_eliminarCuenta"; nothing
    ''' is removed here.
    ''' </summary>
    Private Sub btnEliminarTiket_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click

        With frmMensaje
            .lbMensaje.Text = "¿Esta seguro que quiere eliminar la cuenta seleccionada?"
            .pnSiNo.Visible = True
            .btnAceptar.Visible = False
            .lbDestino.Text = "principal_eliminarCuenta"
            .ShowDialog()
        End With

    End Sub
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        limpiarTodo()
    End Sub
    ''' <summary>
    ''' Returns the screen to a new, unsaved bill: all id labels go to 0, the header turns green
    ''' (the colour read as a free table), rwFactura is cleared, and the group, staff and order
    ''' count displays are rebuilt.
    ''' </summary>
    Public Sub limpiarTodo()
        idUsuario = 0
        lbIdMesa.Text = 0
        lbIdPedido.Text = 0
        lbMesa.Text = "Cuenta"
        lbMesa.BackColor = Color.Green
        lbMesa.ForeColor = Color.White
        lbIdPersonal.Text = 0
        cargarGrupos()
        cargarPersonal()
        lbTotal.Text = ""
        lvNota.Items.Clear()
        rwFactura = Nothing
        btnEliminar.Visible = False
        btnTraspasoMesa.Visible = False
        btnPersonalAtras.Visible = False
        'actualizar boton pedidos
        actualizarNumPedidos()
    End Sub


    ''' <summary>
    ''' lbHora always holds HH:mm:ss, the exact format gravarFactura parses.
    ''' </summary>
    Private Sub tmReloj_Tick(sender As Object, e As EventArgs) Handles tmReloj.Tick
        lbHora.Text = Now.ToString("HH:mm:ss")

    End Sub

    Private Sub cbRecargo_CheckedChanged(sender As Object, e As EventArgs)
        'para que se recalcule solo si se pulsa en el boton de recargo, habria que modificarla  si se incluyen toras promociones 
        recalcular()
    End Sub
    'recargo
    '--------------------
    Private Sub recalcular()
        'datos de la linea
        For i As Integer = 0 To lvNota.Items.Count - 1
            Dim cantidad As Double = lvNota.Items(i).SubItems(1).Text
            Dim precio As Double = lvNota.Items(i).SubItems(3).Text
            Dim tipoIva As Double = lvNota.Items(i).SubItems(6).Text
            Dim ivaImporte As Double = precio * tipoIva / 100
            Dim tipoRecargo As Double = 0
            Dim importeRecargo As Double = precio * tipoRecargo / 100
            Dim pvp As Double = precio + ivaImporte + importeRecargo
            lvNota.Items(i).SubItems(4).Text = FormatNumber(pvp)
            lvNota.Items(i).SubItems(5).Text = FormatNumber(cantidad * pvp)
        Next

        calcularTotal()
    End Sub
    ''' <summary>
    ''' An empty portamonedas setting means no cash drawer is set up, so nothing is opened.
    ''' </summary>
    Private Sub btnCajon_Click(sender As Object, e As EventArgs) Handles btnCajon.Click
        If RWCONTROL("portamonedas") = "" Then
            Exit Sub
        End If
        abrirPortamonedas(RWCONTROL("portamonedas"))
    End Sub

    ''' <summary>
    ''' The row index is passed to the edit form. After the form closes, ReordenarTiempo rebuilds
    ''' the list, so that index is valid only while the dialog is open.
    ''' </summary>
    Private Sub lvNota_Click(sender As Object, e As EventArgs) Handles lvNota.Click
        'en caso de combinaciones de productos se muestra la informacion correspondiente

        If Me.lvNota.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' The first selected row index is used; its values fill the edit form, together with the
        ' course list and VAT.
        Dim fila As Integer = Me.lvNota.SelectedIndices(0)

        Dim cantidad As Double = lvNota.Items(fila).SubItems(1).Text
        Dim concepto As String = lvNota.Items(fila).SubItems(2).Text
        Dim precio As Double = lvNota.Items(fila).SubItems(3).Text
        Dim Comentarios As String = lvNota.Items(fila).SubItems(7).Text
        Dim tiempo As Integer = lvNota.Items(fila).SubItems(8).Text
        Dim iva As String = lvNota.Items(fila).SubItems(9).Text
        With frmCantidadProducto
            .lbFila.Text = fila
            .txtCantidad.Text = FormatNumber(cantidad)
            .txtConcepto.Text = concepto
            .txtPrecio.Text = FormatNumber(precio)
            .txtComentarios.Text = Comentarios
            .cargarTiempos()
            .txtiempoPlato.SelectedValue = tiempo
            .lbIva.Text = iva

            .calcularTotal()
            .ShowDialog()
        End With

        ReordenarTiempo()
        calcularTotal()
    End Sub

    ''' <summary>
    ''' Copies every line into a typed table, sorts it by course order and refills the list, so
    ''' lines with course 0 come first. Text cells are converted to the typed columns when copied,
    ''' and line colours are applied again.
    ''' </summary>
    Friend Sub ReordenarTiempo()
        ' Crear tabla temporal y añadir filas de forma estándar
        Dim dt As New DataTable("nota")
        dt.Columns.Add("id", GetType(Integer))
        dt.Columns.Add("cantidad", GetType(Double))
        dt.Columns.Add("concepto", GetType(String))
        dt.Columns.Add("precio", GetType(Double))
        dt.Columns.Add("total", GetType(Double))
        dt.Columns.Add("impresos", GetType(Double))
        dt.Columns.Add("cobrados", GetType(Double))
        dt.Columns.Add("comentarios", GetType(String))
        dt.Columns.Add("tiempo", GetType(Integer))
        dt.Columns.Add("iva", GetType(Double))
        Dim dr As DataRow = dt.NewRow()

        For i As Integer = 0 To Me.lvNota.Items.Count - 1
            dr = dt.NewRow()
            dr("id") = Me.lvNota.Items(i).Text
            dr("cantidad") = Me.lvNota.Items(i).SubItems(1).Text
            dr("concepto") = Me.lvNota.Items(i).SubItems(2).Text
            dr("precio") = Me.lvNota.Items(i).SubItems(3).Text
            dr("total") = Me.lvNota.Items(i).SubItems(4).Text
            dr("impresos") = Me.lvNota.Items(i).SubItems(5).Text
            dr("cobrados") = Me.lvNota.Items(i).SubItems(6).Text
            dr("comentarios") = Me.lvNota.Items(i).SubItems(7).Text
            dr("tiempo") = Me.lvNota.Items(i).SubItems(8).Text
            dr("iva") = Me.lvNota.Items(i).SubItems(9).Text
            dt.Rows.Add(dr)
        Next

        ' Sorting through DefaultView and ToTable gives a new table in course order, which
        ' replaces dt.
        dt.DefaultView.Sort = "tiempo"
        dt = dt.DefaultView.ToTable()

        'Rellenar el listview
        Me.lvNota.Items.Clear()
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim orden As Integer = 0
            If Not IsDBNull(dt.Rows(i)("tiempo")) Then
                orden = dt.Rows(i)("tiempo")
            End If
            Me.lvNota.Items.Add(dt.Rows(i)("id"))
            Me.lvNota.Items(i).SubItems.Add(FormatNumber(dt.Rows(i)("cantidad")))
            Me.lvNota.Items(i).SubItems.Add(dt.Rows(i)("concepto"))
            Dim precio As Decimal = dt.Rows(i)("precio")
            Me.lvNota.Items(i).SubItems.Add(FormatNumber(precio))
            Me.lvNota.Items(i).SubItems.Add(FormatNumber(dt.Rows(i)("total")))
            Me.lvNota.Items(i).SubItems.Add(dt.Rows(i)("impresos"))
            Me.lvNota.Items(i).SubItems.Add(dt.Rows(i)("cobrados"))
            Me.lvNota.Items(i).SubItems.Add(dt.Rows(i)("comentarios"))
            Me.lvNota.Items(i).SubItems.Add(orden)
            Me.lvNota.Items(i).SubItems.Add(dt.Rows(i)("iva"))

            If precio = 0 Then
                lvNota.Items(i).BackColor = Color.Red
            Else
                colorPlato(orden, i)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same grid as cargarProductos, but the products are matched by a name substring, titled by
    ''' their short name, and placed lower from y 40 with 45 pixel high buttons.
    ''' </summary>
    Friend Sub buscarProductos(concepto As String)
        pnProductos.Controls.Clear()
        'primero metemos el boton para volver a seleccionar grupos
        Dim Boton As New Button
        With Boton
            .Size = New Size(249, 30)
            .Location = New Point(5, 5)
            .BackColor = Color.FromArgb("-2039584")
            .Text = "Grupos"
            .Image = My.Resources.edit_undo_8
            .ImageAlign = ContentAlignment.MiddleLeft
            AddHandler .Click, AddressOf clicBtnGrupos
        End With
        pnProductos.Controls.Add(Boton)

        ' Backslashes and quotes in the search text are doubled before it goes inside the LIKE
        ' pattern.
        Dim tbProductos As DataTable = consultar("SELECT * FROM alm_productos WHERE concepto Like '%" & Replace(Replace(concepto, "\", "\\"), "'", "''") & "%' AND papelera=False ORDER BY concepto", bdEmpresaServer)

        Dim horizontal As Double = 5
        Dim vertical As Double = 40
        Dim ancho As Double = 80
        Dim alto As Double = 45
        Dim columna As Integer = 3
        For i As Integer = 0 To tbProductos.Rows.Count - 1
            columna -= 1
            Dim Boton2 As New Button
            With Boton2
                .Name = tbProductos.Rows(i)("id")
                .Size = New Size(ancho, alto)
                .Location = New Point(horizontal, vertical)
                .BackColor = Color.FromArgb(tbProductos.Rows(i)("color"))
                .Text = tbProductos.Rows(i)("abreviado")
                .Font = fuente
                AddHandler .Click, AddressOf clicBtnProducto
            End With

            pnProductos.Controls.Add(Boton2)
            If columna = 0 Then 'Tratamos el final de fila
                vertical = vertical + alto + 5
                horizontal = 5
                columna = 3
            Else
                horizontal = horizontal + ancho + 5
            End If
        Next
    End Sub

    ''' <summary>
    ''' A login is required only when the company flag is set and some active staff member has a
    ''' password. limpiarTodo has reset idUsuario, so a login that leaves it at 0 cancels the
    ''' reports.
    ''' </summary>
    Private Sub btnInformes_Click(sender As Object, e As EventArgs) Handles btnInformes.Click
        limpiarTodo()
        If RWEMPRESA("idenficicacionInformes") Then

            Dim tbUsuarios As DataTable = consultar("SELECT id, nombre FROM rrhh_personal WHERE clave<>'' AND papelera=False ORDER BY nombre", bdEmpresaServer)
            If tbUsuarios.Rows.Count > 0 Then
                With frmLogin
                    .cargarPersonal(tbUsuarios)
                    .ShowDialog()
                End With
                If idUsuario = 0 Then
                    Exit Sub
                End If
            End If
        End If


        With frmImformes
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Groups are rebuilt after the product list closes, so changes made there appear at once.
    ''' </summary>
    Private Sub btnProductos_Click(sender As Object, e As EventArgs) Handles btnProductos.Click
        With frmListaProductos
            .ShowDialog()
        End With
        cargarGrupos()
    End Sub

    Private Sub bgwSincronizarDespacho_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgwSincronizarDespacho.DoWork
        Dim tbNoSincronizadas As DataTable = e.Argument
    End Sub

    ''' <summary>
    ''' Passes the background worker's percentage on to the progress form.
    ''' </summary>
    Private Sub bgwSincronizarDespacho_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bgwSincronizarDespacho.ProgressChanged
        frmProgreso.progreso(e.ProgressPercentage)
    End Sub

    Private Sub bgwSincronizarDespacho_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgwSincronizarDespacho.RunWorkerCompleted
        frmProgreso.Close()
    End Sub

    ''' <summary>
    ''' The transfer dialog gets the current table id and header colour. The screen is cleared
    ''' afterwards, since the table may have changed.
    ''' </summary>
    Private Sub btnTraspasoMesa_Click(sender As Object, e As EventArgs) Handles btnTraspasoMesa.Click
        With frmTraspasoMesa
            .lbTitulo.Text = "Traspasar: " & lbMesa.Text
            .pnTitulo.BackColor = lbMesa.BackColor
            .lbIdMesa.Text = lbIdMesa.Text
            .cargarSalones()
            .ShowDialog()
        End With

        limpiarTodo()

    End Sub

    Private Sub btnPersonalAtras_Click(sender As Object, e As EventArgs) Handles btnPersonalAtras.Click
        cargarPersonal()
    End Sub

    ''' <summary>
    ''' Also handles clicks on the badge, which sits on top of the button after the reparenting in
    ''' cargarEmpresa. The screen is cleared before the list opens and the count is refreshed after
    ''' it closes.
    ''' </summary>
    Private Sub btnPedidos_Click(sender As Object, e As EventArgs) Handles btnPedidos.Click, lbNumPedidos.Click
        limpiarTodo()
        With frmListadoPedidosLlevar
            .cargarDatos()
            .ShowDialog()
        End With
        'actualizar boton pedidos
        actualizarNumPedidos()

    End Sub
    ''' <summary>
    ''' Only runs when takeaway orders are enabled. The badge shows how many rows ing_pedidos holds
    ''' and hides when there are none.
    ''' </summary>
    Private Sub actualizarNumPedidos()
        If RWEMPRESA("pedidos_llevar") = False Then
            Exit Sub
        End If
        Dim tbPedidos As DataTable = consultar("SELECT * FROM ing_pedidos", bdEmpresaServer)
        If tbPedidos.Rows.Count > 0 Then
            lbNumPedidos.Text = tbPedidos.Rows.Count
            lbNumPedidos.Visible = True
        Else
            lbNumPedidos.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Loads a takeaway order into the header in cyan, the colour clicBtnCobrar treats as a
    ''' takeaway bill. The order's bill lines are loaded the same way cargarMesaSalon loads them,
    ''' with lbIdPedido set so a later save links the bill to the order.
    ''' </summary>
    Friend Sub cargarPedidoLlevar(id As Integer)
        'cargar el titulo y la facctura
        Dim rwPedido As DataRow = consultar("SELECT * FROM ing_pedidos WHERE id=" & id & "", bdEmpresaServer).Rows(0)
        lbIdPedido.Text = id
        lbMesa.Text = "Pedido: " & rwPedido("Nombre")
        lbMesa.BackColor = Color.Cyan
        lbMesa.ForeColor = Color.Black

        Dim tbFactura As DataTable
        tbFactura = consultar("SELECT * FROM ing_facturas WHERE idpedido=" & id & "", bdEmpresaServer)
        ' Without a linked bill, the list and rwFactura are left as they were; the first save then
        ' inserts a new header carrying this order id.
        If tbFactura.Rows.Count > 0 Then
            rwFactura = tbFactura.Rows(0)
            lvNota.Items.Clear()
            Dim tbLineasPedido As DataTable = consultar("SELECT alm_productos.id, ing_facturaspartidas.cantidad, alm_productos.concepto, ing_facturaspartidas.precio, ing_facturaspartidas.total, ing_facturaspartidas.impresos, ing_facturaspartidas.cobrados, ing_facturaspartidas.comentarios, ing_facturaspartidas.tiempo, ing_facturaspartidas.iva
FROM ing_facturaspartidas JOIN alm_productos ON ing_facturaspartidas.idProducto = alm_productos.id
WHERE idfactura =" & rwFactura("id") & " ORDER BY tiempo ASC", bdEmpresaServer)
            For i As Integer = 0 To tbLineasPedido.Rows.Count - 1
                Dim orden As Integer = 0
                If Not IsDBNull(tbLineasPedido.Rows(i)("tiempo")) Then
                    orden = tbLineasPedido.Rows(i)("tiempo")
                End If
                lvNota.Items.Add(tbLineasPedido.Rows(i)("id"))
                lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("cantidad"))
                lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("concepto"))
                Dim precio As Decimal = tbLineasPedido.Rows(i)("precio")
                lvNota.Items(i).SubItems.Add(precio)
                lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("total"))
                lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("impresos"))
                lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("cobrados"))
                lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("comentarios"))
                lvNota.Items(i).SubItems.Add(orden)
                lvNota.Items(i).SubItems.Add(tbLineasPedido.Rows(i)("iva"))
                If precio = 0 Then
                    lvNota.Items(i).BackColor = Color.Red
                Else
                    colorPlato(orden, i)
                End If

            Next
            calcularTotal()
        End If
    End Sub

    Private Sub lvNota_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvNota.SelectedIndexChanged

    End Sub

    Private Sub pnPersonal_Paint(sender As Object, e As PaintEventArgs) Handles pnPersonal.Paint

    End Sub
End Class
