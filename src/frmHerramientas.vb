' A settings form that loads terminal options from the app database's control table and company
' options from the shared server database's empresas table, then writes both back when accepted.
' cargarDatos is not called from Load, so the caller fills the controls with it before showing the
' form. Accepting saves both tables, updates the Windows Run registry entry that launches the
' program at login, and disposes the form. An optional link to the despacho database, found by the
' company's cif, fills the activity and user combos. The form also runs backup and restore to a
' chosen folder and shows the machine's IPv4 address.
Imports System.Net
Imports System.Net.Sockets
Imports Microsoft.Win32
Imports MySql.Data.MySqlClient


Public Class frmHerramientas

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click


        ' These checkbox values are read once because they feed both the control update and the
        ' despacho branch below.
        Dim sincronizaDespacho As Boolean = chSincronizarDespacho.Checked

        Dim pedidosMostrador As Boolean = chPedidosMostrador.Checked

        ' This value goes to empresas, not control. The control update that follows has no WHERE
        ' clause, so it writes every row, while cargarDatos reads back only the first. Booleans
        ' concatenate as True/False, which MySQL accepts as boolean literals.
        Dim identificacionInformes As Boolean = chIdentificacionInformes.Checked

        'guardar datos de esta  base de datos
        modConexionApp.execSql("UPDATE control SET portamonedas='" &
                         MySqlHelper.EscapeString(txtSecuenciaCajon.Text) &
                         "', tiempocobro=" & udTiempoCobro.Value &
                         ", tamañoLetra=" & udTamañoLetra.Value &
                         ", numeroDecimales=" & udNumeroDecimales.Value &
                         ", tecladoAlfanumerico=" & chTecladoAlfanumerico.Checked &
                         ", tecladoNumerico=" & chTecladoNumerico.Checked &
                         ", pedidosMostrador=" & pedidosMostrador &
                         ", sincronizaDespacho=" & sincronizaDespacho &
                         ", imprimirMostrador=" & chImprimirMostardor.Checked &
                         ", maestro=" & chMaestro.Checked &
                         ", accesoProductos=" & chAccesoProductos.Checked)

        'guardar datos de despacho
        Dim iddespacho As Integer = 0
        ' When sync is off, these ids stay 0, and 0 in iddespacho means the company is not linked.
        Dim idActividad As Integer = 0

        Dim idUsuario As Integer = 0

        If sincronizaDespacho Then
            Dim cif As String = RWEMPRESA("cif")
            Dim dtDespacho As DataTable =
                 despachoConsultar("SELECT * FROM empresas WHERE " &
                                   "cif='" & MySqlHelper.EscapeString(cif) & "'",
                                   "asesoria_god_comun")

            ' Rows(0) expects the cif to exist in despacho. sincronizarDespacho unchecks the sync
            ' box when the lookup finds nothing, so a checked box implies a row.
            iddespacho = dtDespacho.Rows(0).Item("id")
            ' SelectedValue is the id column, because the cargar...Despacho methods set it as
            ' ValueMember.
            idActividad = txtActividades.SelectedValue
            idUsuario = txtUsuarios.SelectedValue
        End If

        ' Like the control update, this has no WHERE clause and writes every empresas row in the
        ' common database.
        modConexionServer.execSql("UPDATE empresas SET " &
                     "iddespacho=" & iddespacho &
                     ",idActividadDespacho=" & idActividad &
                     ", idUsuarioDespacho=" & idUsuario &
                     ", idenficicacionInformes=" & identificacionInformes &
                     ", pedidos_llevar=" & chPedidosLlevar.Checked &
                     ", reciboEnFraccionado=" & chImprimirPagoFraccionado.Checked,
                     bdComunServer)

        ' The registry change runs only after both updates succeed; Dispose then closes the form.
        iniciarWindows()

        Dispose()

    End Sub

    ''' <summary>
    ''' Adds or removes the MilaLia value under the current user's Run key, so Windows starts the
    ''' program at login. The path is quoted so spaces in it survive. DeleteValue with False does
    ''' not throw when the value is already absent.
    ''' </summary>
    Private Sub iniciarWindows()

        Dim appKey = "MilaLia"
        Dim appPath = Application.ExecutablePath

        Dim registyKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)

        If cbIniciarWindows.Checked Then
            registyKey.SetValue(appKey, """" & appPath & """")
        Else
            registyKey.DeleteValue(appKey, False)
        End If

        registyKey.Close()

    End Sub

    ''' <summary>
    ''' Fills every control from the first control row and the first empresas row.
    ''' </summary>
    Friend Sub cargarDatos()
        RWCONTROL = modConexionApp.consultar("SELECT * FROM control").Rows(0)
        ' portamonedas is the only column checked for DBNull; the other columns must hold values
        ' or the conversions fail.
        If Not IsDBNull(RWCONTROL("portamonedas")) Then txtSecuenciaCajon.Text = RWCONTROL("portamonedas")
        udTiempoCobro.Value = RWCONTROL("tiempocobro")
        udTamañoLetra.Value = RWCONTROL("tamañoLetra")
        udNumeroDecimales.Value = RWCONTROL("numeroDecimales")
        chTecladoAlfanumerico.Checked = RWCONTROL("tecladoAlfanumerico")
        chTecladoNumerico.Checked = RWCONTROL("tecladoNumerico")
        chSincronizarDespacho.Checked = RWCONTROL.Item("sincronizaDespacho")
        chPedidosMostrador.Checked = RWCONTROL.Item("pedidosMostrador")

        chImprimirMostardor.Checked = RWCONTROL.Item("imprimirMostrador")
        chMaestro.Checked = RWCONTROL.Item("maestro")
        chAccesoProductos.Checked = RWCONTROL.Item("accesoProductos")


        'datos de la otra base
        Dim rwEmpresa As DataRow = modConexionServer.consultar("SELECT * FROM empresas", bdComunServer).Rows(0)

        chIdentificacionInformes.Checked = rwEmpresa.Item("idenficicacionInformes")
        ' This call must come before the SelectedValue assignments, because it binds the combos'
        ' data sources; otherwise there are no items to select.
        sincronizarDespacho(rwEmpresa.Item("cif"))
        txtActividades.SelectedValue = rwEmpresa.Item("idActividadDespacho")
        txtUsuarios.SelectedValue = rwEmpresa.Item("idUsuarioDespacho")

        chPedidosLlevar.Checked = rwEmpresa.Item("pedidos_llevar")
        chImprimirPagoFraccionado.Checked = rwEmpresa.Item("reciboEnFraccionado")

    End Sub

    Private Sub btnProbarPortamonedas_Click(sender As Object, e As EventArgs) Handles btnProbarPortamonedas.Click
        ' Sends the stored cash-drawer sequence so it can be tested before saving.
        If txtSecuenciaCajon.Text <> "" Then abrirPortamonedas(txtSecuenciaCajon.Text)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Dispose()
    End Sub

    Private Sub txtSecuenciaCajon_Click(sender As Object, e As EventArgs) Handles txtSecuenciaCajon.Click

        With frmListaImpresoras
            .cargarDatos()

            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Binds the users of the given despacho license to txtUsuarios, storing id and showing nombre.
    ''' </summary>
    Private Sub cargarUsuariosDespacho(idLicenciaDespacho As Integer)
        Dim dtUsuarios As DataTable
        dtUsuarios = despachoConsultar("SELECT * FROM usuarios WHERE idlicencia=" & idLicenciaDespacho & "",
                     "asesoria_god_comun")

        txtUsuarios.DataSource = dtUsuarios
        txtUsuarios.ValueMember = "id"
        txtUsuarios.DisplayMember = "nombre"

    End Sub

    Private Sub cargarActividadesDespacho(idEmpresaDespacho As Integer)
        Dim dt As DataTable
        ' CONCAT builds display text such as "(epigrafe) descripcion", and the list is sorted by
        ' descripcion.
        dt = despachoConsultar("SELECT id, CONCAT('(',epigrafe,') ',descripcion) actividad, seriefactura, principal, alta, baja " &
                               "FROM empresa_actividades WHERE idempresa=" & idEmpresaDespacho & " ORDER BY descripcion",
                               "asesoria_god_comun")

        txtActividades.DataSource = dt
        txtActividades.ValueMember = "id"
        txtActividades.DisplayMember = "actividad"
    End Sub


    Private Sub chSincronizarDespacho_CheckedChanged(sender As Object, e As EventArgs) Handles chSincronizarDespacho.CheckedChanged

        ' The Focused check limits this handler to user clicks, so it does not react when
        ' cargarDatos sets Checked.
        If chSincronizarDespacho.Focused Then

            Dim rwEmpresa As DataRow = modConexionServer.consultar("SELECT * FROM empresas", bdComunServer).Rows(0)

            sincronizarDespacho(rwEmpresa.Item("cif"))

        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the despacho combos and labels to match the checkbox. When it is checked,
    ''' this looks up the company by cif and loads the combos.
    ''' </summary>
    Private Sub sincronizarDespacho(cifEmpresa As String)


        If chSincronizarDespacho.Checked Then

            txtActividades.Visible = True
            Label7.Visible = True

            txtUsuarios.Visible = True
            Label8.Visible = True

            Dim dtDespacho As DataTable
            dtDespacho = despachoConsultar("SELECT * FROM empresas WHERE cif='" & MySqlHelper.EscapeString(cifEmpresa) & "'", "asesoria_god_comun")

            If dtDespacho.Rows.Count > 0 Then

                'si no tiene datos cargados mostrarlos
                If txtActividades.Items.Count = 0 Then cargarActividadesDespacho(dtDespacho.Rows(0).Item("id"))
                ' The combos load only while empty, so toggling the box again neither re-queries
                ' nor loses the current selection.
                If txtUsuarios.Items.Count = 0 Then cargarUsuariosDespacho(dtDespacho.Rows(0).Item("idlicencia"))


            Else
                MsgBox("La empresa no se encuentra registrada en depacho", vbInformation, "Aviso")

                ' If the company is not in despacho, the server link is cleared at once and the
                ' box is unchecked, so a save cannot store a link.
                modConexionServer.execSql("UPDATE empresas SET iddespacho=0", bdComunServer)

                chSincronizarDespacho.Checked = False
            End If

        Else

            txtActividades.Visible = False
            Label7.Visible = False
            txtUsuarios.Visible = False
            Label8.Visible = False
        End If

    End Sub

    Private Sub btnCopiaSeguridad_Click(sender As Object, e As EventArgs) Handles btnCopiaSeguridad.Click

        Dim fbDialog As FolderBrowserDialog
        fbDialog = New FolderBrowserDialog

        fbDialog.SelectedPath = Application.StartupPath

        If fbDialog.ShowDialog() = DialogResult.OK Then

            ' One timestamp is shared so both database backups carry the same name suffix. H gives
            ' the hour without a leading zero.
            Dim fecha As String = Format(Date.Now, "dd-MM-yyyy Hmmss")

            copiaSeguridad(bdComunServer, fbDialog.SelectedPath, fecha)
            copiaSeguridad(bdEmpresaServer, fbDialog.SelectedPath, fecha)

        End If

    End Sub

    Private Sub btnRestauraCopia_Click(sender As Object, e As EventArgs) Handles btnRestauraCopia.Click

        Dim fbDialog As FolderBrowserDialog
        fbDialog = New FolderBrowserDialog

        fbDialog.SelectedPath = Application.StartupPath


        If fbDialog.ShowDialog() = DialogResult.OK Then

            ' The whole restore is delegated with only the chosen folder path.
            RestaurarCopiaSeguridad(fbDialog.SelectedPath)

        End If

    End Sub


    ''' <summary>
    ''' Returns the last IPv4 address among the host's addresses, or an empty string if it has none.
    ''' </summary>
    Private Function GetIPv4Address() As String
        Dim result As String = String.Empty

        Dim hostName As String = Dns.GetHostName()
        Dim ipEntry As IPHostEntry = System.Net.Dns.GetHostEntry(hostName)
        Dim arrIpAddress() As IPAddress = ipEntry.AddressList

        For Each address As IPAddress In arrIpAddress
            If address.AddressFamily = AddressFamily.InterNetwork Then
                result = address.ToString
            End If
        Next

        Return result
    End Function

    Private Sub frmHerramientas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' IPv4 address shown in the form's lbIp label.
        lbIp.Text = GetIPv4Address()

        comprobarIniciarWindows()

    End Sub


    ''' <summary>
    ''' Opens the Run key read-only and ticks the checkbox if the MilaLia value exists, so the box
    ''' mirrors the real startup state.
    ''' </summary>
    Private Sub comprobarIniciarWindows()

        Dim appKey = "MilaLia"

        Dim registyKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", False)

        cbIniciarWindows.Checked = (registyKey.GetValue(appKey) IsNot Nothing)

        ' Cerramos el registro y liberamos los recursos
        registyKey.Close()

    End Sub

    Private Sub frmHerramientas_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dispose()
    End Sub

    ''' <summary>
    ''' Enabling take-away orders also enables counter orders.
    ''' </summary>
    Private Sub chPedidosLlevar_Click(sender As Object, e As EventArgs) Handles chPedidosLlevar.Click
        If chPedidosLlevar.Checked Then chPedidosMostrador.Checked = True

    End Sub

    Private Sub chPedidosMostrador_CheckedChanged(sender As Object, e As EventArgs) Handles chPedidosMostrador.CheckedChanged


        ' Turning off counter orders also turns off take-away orders. Together with
        ' chPedidosLlevar_Click, this keeps take-away from being on without counter orders.
        If chPedidosMostrador.Checked = False Then chPedidosLlevar.Checked = False

    End Sub
End Class
