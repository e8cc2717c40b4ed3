Imports Microsoft.Win32

' Puesta en marcha sobre el programa ya arrancado: la empresa con su cuenta, local y logo,
' el teclado numérico, la identificación del personal, el cierre del día y las opciones del terminal.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class PuestaEnMarcha

    <SetUp>
    Public Sub Empezar()
        ' Each test starts from a cleared Pantalla, so Mensajes and Pendientes reflect only what
        ' that test did.
        Pantalla.Vaciar()
    End Sub

    ' Configuración > Empresa desde la pantalla principal; accion trabaja en la ficha de la empresa.
    Private Shared Sub EditarEmpresa(accion As Action(Of frmEditarEmpresa))
        ' The company handler is queued before AbrirConfiguracion, whose Configuración handler
        ' presses Empresa and so opens the company form.
        AlAbrir(Of frmEditarEmpresa)(accion)
        AbrirConfiguracion(Function(c) c.btnEmpresa)
    End Sub

    <Test>
    Public Sub EmpresaConCuentaLocalYLogoSeGuardaYSeVuelveAEditar()
        ' There is only one company, so its id also names the emp_ folder for the logo.
        Dim id = CInt(Valor("SELECT id FROM empresas", "gtd_comun"))
        Dim logo = Path.Combine(Path.GetTempPath(), "logo_milalia.png")
        ' A blank 16×16 PNG is written to the temp folder to serve as the logo to pick.
        Using imagen As New Bitmap(16, 16)
            imagen.Save(logo, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' Finally clears the shared gtd_comun rows and the logo files even when an assertion
        ' fails, because the company outlives this test.
        Try
            EditarEmpresa(
                Sub(f)
                    ' Cuenta: los veinte dígitos en el teclado numérico; el IBAN y el banco salen solos.
                    Pulsar(f.btnAñadirCuenta)
                    ' The digits are queued for the keypad that opens when txtCcc2 is clicked.
                    AlAbrir(Of frmTecladoNumerico)(Sub(t)
                        t.txtTexto.Text = "21000418450200051332"
                        t.btnEnter.PerformClick()
                    End Sub)
                    Pulsar(f.txtCcc2)
                    ' The form fills in the IBAN prefix and the bank name itself once the digits
                    ' are entered.
                    Assert.AreEqual("ES91", f.txtCcc1.Text)
                    Assert.AreEqual("CaixaBank, S.A.", f.txtNombreBanco.Text)
                    Pulsar(f.btnAceptarCuenta)
                    ' Local
                    f.tcEmpresa.SelectedTab = f.tpLocales
                    ' This handler is for the local form that btnAñadirReparto opens below.
                    AlAbrir(Of frmEditarLocalEmpresa)(Sub(l)
                        l.txtNombreComercial.Text = "La Plaza Centro"
                        l.txtDireccion.Text = "Mayor"
                        l.txtNumero.Text = "3"
                        ' The email text is empty, but PulsarDireccion still checks that the email
                        ' field opens the alphabetic keyboard and only the phone field opens the
                        ' numeric one.
                        PulsarDireccion(l.txtVia, l.txtpais, l.txtEmail, l.txtTelefono, "")
                        l.btnAceptar.PerformClick()
                    End Sub)
                    Pulsar(f.btnAñadirReparto)
                    ' Logo, elegido en el diálogo de abrir fichero.
                    f.tcEmpresa.SelectedTab = f.tpIdentificacion
                    ' AlAbrir(Of Form) catches the open-file dialog. The ComboBox with TabIndex 1
                    ' is taken as its file-name box, and AcceptButton confirms the choice.
                    AlAbrir(Of Form)(Sub(d)
                        d.Controls.OfType(Of ComboBox)().First(Function(c) c.TabIndex = 1).Text = logo
                        CType(d.AcceptButton, Button).PerformClick()
                    End Sub)
                    Pulsar(f.btnBuscarLogo)
                    f.txtTelefono.Text = "911111111"
                    ' Accepting saves the company. The queued Configuración handler then closes
                    ' Configuración, which reloads the main screen.
                    f.btnAceptar.PerformClick()
                End Sub)

            Dim cuenta = Consulta("SELECT * FROM cuentasbancarias", "gtd_comun")
            Assert.AreEqual(1, cuenta.Rows.Count)
            Assert.AreEqual(id, CInt(cuenta.Rows(0)("idempresa")))
            ' The account is stored as one string, with the IBAN prefix followed by the twenty
            ' digits.
            Assert.AreEqual("ES9121000418450200051332", cuenta.Rows(0)("cuentabanco"))
            Dim local = Consulta("SELECT * FROM empresa_locales", "gtd_comun")
            Assert.AreEqual(1, local.Rows.Count)
            Assert.AreEqual("La Plaza Centro", local.Rows(0)("nombrecomercial"))
            ' The logo is stored as logo.jpg in the company folder, even though the chosen file
            ' was a PNG.
            Assert.IsTrue(File.Exists(Path.Combine(Carpeta, "emp_" & id, "logo.jpg")))
            ' The phone is checked through the datos table, found by the company's CIF.
            Assert.AreEqual("911111111", Valor("SELECT telefono FROM datos WHERE cif='12345678Z'", "gtd_comun"))

            ' Al volver a editarla se cargan las mismas filas y se actualizan, sin añadir otras.
            EditarEmpresa(
                Sub(f)
                    ' Reopening the form must load what the first pass saved.
                    Assert.AreEqual("Bar La Plaza", f.txtNombreComercial.Text)
                    Assert.AreEqual("911111111", f.txtTelefono.Text)
                    Assert.IsNotNull(f.pbLogo.Image)
                    ' Salir del CIF no la toma por otra empresa con el mismo; cancelar el logo no lo cambia.
                    f.txtCif.Focus()
                    f.txtTelefono.Focus()
                    Assert.AreEqual("12345678Z", f.txtCif.Text)
                    ' Closing the file dialog without choosing a file must leave the loaded logo
                    ' untouched.
                    AlAbrir(Of Form)(Sub(d) d.Close())
                    Pulsar(f.btnBuscarLogo)
                    Assert.AreEqual(1, f.lvCuentas.Items.Count)
                    f.lvCuentas.Items(0).Selected = True
                    Pulsar(f.btnModificarCuenta)
                    ' Only the suffix changes, so the update must hit the same bank-account row.
                    f.txtSufijo.Text = "002"
                    Pulsar(f.btnAceptarCuenta)
                    f.tcEmpresa.SelectedTab = f.tpLocales
                    Assert.AreEqual(1, f.lvLocal.Items.Count)
                    f.lvLocal.Items(0).Selected = True
                    AlAbrir(Of frmEditarLocalEmpresa)(Sub(l)
                        Assert.AreEqual("Mayor", l.txtDireccion.Text)
                        l.txtNombreComercial.Text = "La Plaza Norte"
                        l.btnAceptar.PerformClick()
                    End Sub)
                    ' btnModificarReparto edits the selected local rather than adding a new one.
                    Pulsar(f.btnModificarReparto)
                    f.txtTelefono.Text = "922222222"
                    f.btnAceptar.PerformClick()
                End Sub)

            ' Keeping the same id proves the row was updated in place, and a count of 1 proves
            ' nothing was inserted.
            Assert.AreEqual(cuenta.Rows(0)("id"), Valor("SELECT id FROM cuentasbancarias WHERE sufijo='002'", "gtd_comun"))
            Assert.AreEqual(1, CInt(Valor("SELECT COUNT(*) FROM cuentasbancarias", "gtd_comun")))
            Assert.AreEqual(local.Rows(0)("id"), Valor("SELECT id FROM empresa_locales WHERE nombrecomercial='La Plaza Norte'", "gtd_comun"))
            Assert.AreEqual(1, CInt(Valor("SELECT COUNT(*) FROM empresa_locales", "gtd_comun")))
            Assert.AreEqual("922222222", Valor("SELECT telefono FROM empresas", "gtd_comun"))
            Assert.AreEqual(1, CInt(Valor("SELECT COUNT(*) FROM empresas", "gtd_comun")))
        Finally
            Consulta("DELETE FROM cuentasbancarias", "gtd_comun")
            Consulta("DELETE FROM empresa_locales", "gtd_comun")
            ' The phone is cleared to empty rather than restored to an earlier value.
            Consulta("UPDATE empresas SET telefono=''", "gtd_comun")
            If Directory.Exists(Path.Combine(Carpeta, "emp_" & id)) Then Directory.Delete(Path.Combine(Carpeta, "emp_" & id), True)
            File.Delete(logo)
        End Try
    End Sub

    <Test>
    Public Sub TecladoNumericoEscribeEnElCampoQueLoAbreYCancelarLoDejaComoEstaba()
        ' The numeric keypad is forced on for the process so that clicking the phone opens it.
        modComunes.TECLADONUMERICO = True
        EditarEmpresa(
            Sub(f)
                f.txtTelefono.Text = "91"
                AlAbrir(Of frmTecladoNumerico)(Sub(t)
                    ' The keypad shows which field it writes to.
                    Assert.AreEqual("Telefono 1", t.gbDestino.Text)
                    ' Starting from "91", the keys 5 and 7 give "9157", backspace gives "915", and
                    ' 3 gives "9153".
                    t.btn5.PerformClick()
                    t.btn7.PerformClick()
                    t.btnRetroceso.PerformClick()
                    t.btn3.PerformClick()
                    t.btnEnter.PerformClick()
                End Sub)
                Pulsar(f.txtTelefono)
                Assert.AreEqual("9153", f.txtTelefono.Text)
                AlAbrir(Of frmTecladoNumerico)(Sub(t)
                    ' Eliminar empties the field, then 2, the decimal key and 5 give "2,5". The
                    ' field is updated as each key is pressed.
                    t.btnEliminar.PerformClick()
                    t.btn2.PerformClick()
                    t.btnDecimal.PerformClick()
                    t.btn5.PerformClick()
                    Assert.AreEqual("2,5", f.txtTelefono.Text)
                    ' Cancel puts back the value the field had when the keypad opened, which is
                    ' "9153".
                    t.btnCancelar.PerformClick()
                End Sub)
                Pulsar(f.txtTelefono)
                Assert.AreEqual("9153", f.txtTelefono.Text)
                ' The form closes without saving, so the company row is unchanged.
                f.btnCerrar.PerformClick()
            End Sub)
    End Sub

    <Test>
    Public Sub LaClaveBuenaAbreConfiguracionYLaMalaNo()
        ' Removing every staff member with a password leaves the inserted one as the only one.
        Consulta("DELETE FROM rrhh_personal WHERE clave<>''", "gtd_emp" & RWEMPRESA("id"))
        Consulta("INSERT INTO rrhh_personal (nombre, clave) VALUES ('Luis', '1234'), ('Marta', '')", "gtd_emp" & RWEMPRESA("id"))
        Try
            Dim ventana = Principal()
            Dim idLuis = CInt(Valor("SELECT id FROM rrhh_personal WHERE nombre='Luis' AND clave='1234'", "gtd_emp" & RWEMPRESA("id")))

            ' Clave mala: lo dice, sigue pidiéndola; al cerrar no se abre Configuración.
            AlAbrir(Of frmLogin)(Sub(l)
                ' Only staff with a password are listed, so the staff member without one is left
                ' out.
                Assert.AreEqual(1, l.txtPersonal.Items.Count)
                l.txtClave.Text = "9999"
                Pulsar(l.btnAceptar)
                ' A wrong password clears the field and keeps the login open.
                Assert.AreEqual("", l.txtClave.Text)
                l.btnCerrar.PerformClick()
            End Sub)
            ' This handler must never run. It stays queued, which the Pendientes check proves.
            AlAbrir(Of frmConfiguracion)(Sub(c) c.btnCerrar.PerformClick())
            Pulsar(ventana.btnConfiguracion)
            CollectionAssert.Contains(Pantalla.Mensajes, "La clave no es correcta")
            ' The user id stays 0 when nobody has logged in.
            Assert.AreEqual(0, ventana.idUsuario)
            Assert.AreEqual(1, Pantalla.Pendientes, "se abrió Configuración sin identificarse")
            ' Drops the unused Configuración handler before the second attempt.
            Pantalla.Vaciar()

            ' Clave buena: Configuración se abre con ese usuario.
            Dim usuario As String = ""
            AlAbrir(Of frmLogin)(Sub(l)
                l.txtPersonal.SelectedValue = idLuis
                l.txtClave.Text = "1234"
                l.btnAceptar.PerformClick()
            End Sub)
            AlAbrir(Of frmConfiguracion)(Sub(c)
                usuario = c.lbIdUsuario.Text
                c.btnCerrar.PerformClick()
            End Sub)
            Pulsar(ventana.btnConfiguracion)
            ' Configuración shows the id of the staff member who logged in.
            Assert.AreEqual(CStr(idLuis), usuario)
            Assert.AreEqual(0, Pantalla.Mensajes.Count)
        Finally
            Consulta("DELETE FROM rrhh_personal WHERE nombre IN ('Luis', 'Marta')", "gtd_emp" & RWEMPRESA("id"))
        End Try
    End Sub

    <Test>
    Public Sub CancelarElCierreDelDiaVuelveALaPantallaPrincipal()
        Dim ventana = Principal()
        ' Cerrar opens the day-close form. Cancelling it must leave the main screen visible with
        ' nothing left queued.
        AlAbrir(Of FrmApagar)(Sub(a) a.btnCancelar.PerformClick())
        Pulsar(ventana.btnCerrar)
        Assert.AreEqual(0, Pantalla.Pendientes)
        Assert.IsTrue(ventana.Visible)

        ' Con una mesa abierta avisa antes; si el usuario no sigue, no se llega a cerrar el día.
        Dim bd = "gtd_emp" & RWEMPRESA("id")
        Consulta("INSERT INTO lcl_salones (nombre) VALUES ('Prueba cierre')", bd)
        ' MAX(id) ties the open table to the salon just inserted.
        Consulta("INSERT INTO lcl_mesas (idsalon, idmesa, nombre, estado) SELECT MAX(id), 1, 'Prueba cierre', 'ABIERTA' FROM lcl_salones", bd)
        Try
            Pantalla.Vaciar()
            ' This answers No to the warning about open tables.
            Pantalla.RespuestaMensaje = DialogResult.No
            AlAbrir(Of FrmApagar)(Sub(a) a.btnCancelar.PerformClick())
            Pulsar(ventana.btnCerrar)
            ' There must be exactly one warning, and the day-close handler must still be waiting.
            Assert.AreEqual(1, Pantalla.Mensajes.Count)
            Assert.AreEqual(1, Pantalla.Pendientes, "se abrió el cierre del día tras decir que no")
        Finally
            Consulta("DELETE FROM lcl_salones WHERE nombre='Prueba cierre'", bd)
            Pantalla.Vaciar()
        End Try
    End Sub

    <Test>
    Public Sub OpcionesDelTerminalSeGuardanYSeLeenAlArrancar()
        ' This is the per-user Run key, where the start-with-Windows entry is written.
        Dim run = "Software\Microsoft\Windows\CurrentVersion\Run"
        ' A snapshot of the terminal options, used by the second pass to put them back.
        Dim antes = modConexionApp.consultar("SELECT * FROM control").Rows(0)
        Try
            EnHerramientas(Sub(h)
                         h.udTamañoLetra.Value = 14
                         h.chTecladoAlfanumerico.Checked = False
                         h.chTecladoNumerico.Checked = False
                         h.chPedidosMostrador.Checked = True
                         h.chAccesoProductos.Checked = True
                         h.chPedidosLlevar.Checked = True
                         h.chIdentificacionInformes.Checked = True
                         h.cbIniciarWindows.Checked = True
                         h.btnAceptar.PerformClick()
                     End Sub)
            ' Terminal options are stored in the local control row. The takeaway and
            ' report-identification flags are stored in the shared company row.
            Dim control = modConexionApp.consultar("SELECT * FROM control").Rows(0)
            Assert.AreEqual(14, CInt(control("tamañoLetra")))
            Assert.IsFalse(CBool(control("tecladoNumerico")))
            Assert.IsTrue(CBool(control("pedidosMostrador")))
            Dim empresa = Consulta("SELECT * FROM empresas", "gtd_comun").Rows(0)
            Assert.IsTrue(CBool(empresa("pedidos_llevar")))
            Assert.IsTrue(CBool(empresa("idenficicacionInformes")))
            Using clave = Registry.CurrentUser.OpenSubKey(run)
                ' The entry holds the executable path in quotes.
                Assert.AreEqual("""" & Application.ExecutablePath & """", clave.GetValue("MilaLia"))
            End Using

            ' The options are read at start-up, so the screen is closed and reopened before they
            ' are checked.
            Dim ventana = Rearrancar()
            Assert.AreEqual(14, CInt(ventana.fuente.Size))
            Assert.IsFalse(modComunes.TECLADONUMERICO)
            Assert.IsFalse(modComunes.TECLADOALFABETICO)
            ' Both buttons are shown once their flags are on.
            Assert.IsTrue(ventana.btnPedidos.Visible)
            Assert.IsTrue(ventana.btnProductos.Visible)
            Assert.IsTrue(CBool(modComunes.RWEMPRESA("pedidos_llevar")))

            ' La pantalla muestra lo guardado; al quitar "Iniciar con Windows" se borra del registro.
            EnHerramientas(Sub(h)
                         Assert.AreEqual(14, h.udTamañoLetra.Value)
                         Assert.IsTrue(h.chPedidosMostrador.Checked)
                         Assert.IsTrue(h.chIdentificacionInformes.Checked)
                         Assert.IsTrue(h.cbIniciarWindows.Checked)
                         ' Most options come back from the snapshot. The takeaway flag, the
                         ' identification flag and start-with-Windows are switched off instead.
                         h.udTamañoLetra.Value = CInt(antes("tamañoLetra"))
                         h.chTecladoAlfanumerico.Checked = CBool(antes("tecladoAlfanumerico"))
                         h.chTecladoNumerico.Checked = CBool(antes("tecladoNumerico"))
                         h.chPedidosMostrador.Checked = CBool(antes("pedidosMostrador"))
                         h.chAccesoProductos.Checked = CBool(antes("accesoProductos"))
                         h.chPedidosLlevar.Checked = False
                         h.chIdentificacionInformes.Checked = False
                         h.cbIniciarWindows.Checked = False
                         h.btnAceptar.PerformClick()
                     End Sub)
            Using clave = Registry.CurrentUser.OpenSubKey(run)
                Assert.IsNull(clave.GetValue("MilaLia"))
            End Using
            Assert.IsFalse(CBool(Valor("SELECT pedidos_llevar FROM empresas", "gtd_comun")))
        Finally
            ' Reopening again leaves later tests with a main screen built from the restored
            ' options, even after a failure.
            Rearrancar()
        End Try
    End Sub
End Class
