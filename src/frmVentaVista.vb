' Shows a saved simplified invoice (ticket) on screen. cargarDatos reads the invoice, its optional
' client, its line items and its table from the company database, and reads the issuer's details
' from modComunes.RWEMPRESA. It then fills the labels and the list. The buttons act on the invoice
' whose id is in lbId: they print it, start a return, attach a client, email it, or send it to
' emitirFacturas. Each of these needs cargarDatos to have run first, because they read rwFactura
' and rwCliente.
Imports MySql.Data.MySqlClient

Public Class frmVentaVista

    ''' <summary>
    ''' Holds the invoice header row joined with the staff member's name as "usuario". cargarDatos
    ''' loads it and the button handlers read it afterwards.
    ''' </summary>
    Private rwFactura As DataRow

    ''' <summary>
    ''' Set only when the invoice has a client. cargarDatos never sets it back to Nothing, so a row
    ''' from an earlier load stays here.
    ''' </summary>
    Private rwCliente As DataRow = Nothing

    ''' <summary>
    ''' The caller must put an existing invoice id in lbId first. CInt fails on text that isn't
    ''' numeric, and Rows(0) throws when no row matches.
    ''' </summary>
    Friend Sub cargarDatos()

        rwFactura = modConexionServer.consultar("SELECT ing_facturas.*, (rrhh_personal.nombre) usuario " &
                                                "FROM ing_facturas " &
                                                "JOIN rrhh_personal ON ing_facturas.idpersonal=rrhh_personal.id WHERE ing_facturas.id=" & CInt(lbId.Text) & _
                                                "", modConexionServer.bdEmpresaServer).Rows(0)

        ' An idcliente of 0 means an anonymous ticket, so no client row is read.
        If rwFactura("idcliente") <> 0 Then
            rwCliente = modConexionServer.consultar("SELECT * " &
                                                     "FROM ing_clientes " &
                                                     "WHERE id=" & rwFactura("idcliente") & _
                                                     "", modConexionServer.bdEmpresaServer).Rows(0)
        End If

        Dim dt As DataTable = modConexionServer.consultar("SELECT ing_facturaspartidas.cantidad, alm_productos.concepto, ing_facturaspartidas.precio, ing_facturaspartidas.total " &
                                                         "FROM ing_facturaspartidas " &
                                                         "JOIN alm_productos ON ing_facturaspartidas.idProducto=alm_productos.id " &
                                                          "WHERE ing_facturaspartidas.idfactura=" & CInt(lbId.Text) & _
                                                          "", modConexionServer.bdEmpresaServer)


        ' The query can return no rows, for example when idmesa matches no table. That case is
        ' handled further down and leaves the table label empty.
        Dim rwMesa As DataTable = modConexionServer.consultar("SELECT lcl_mesas.id, lcl_salones.nombre salon, lcl_mesas.nombre mesa " &
                                                               "FROM lcl_mesas " &
                                                               "JOIN lcl_salones ON lcl_mesas.idsalon=lcl_salones.id " &
                                                               "WHERE lcl_mesas.id=" & rwFactura("idmesa") & _
                                                               "", modConexionServer.bdEmpresaServer)
        ' These are the list's position and size when no client block is shown. With a client, the
        ' code below moves it down by 62 (275 to 337) and shortens it by 62 (349 to 287). Its
        ' bottom edge stays at 624 either way.
        lvListado.Height = 349
        lvListado.Top = 275


        Dim nombreEmpresa As String = modComunes.RWEMPRESA("nombrecomercial")
        Dim nombre As String = (modComunes.RWEMPRESA("nombre") & " " & modComunes.RWEMPRESA("apellido1") & " " & modComunes.RWEMPRESA("apellido2")).ToString.Trim
        Dim direccion As String = ""
        ' Each non-empty part is added with a trailing space, so a filled address ends in a space.
        ' These fields are compared with "" without a DBNull check, unlike the client fields
        ' below.
        If modComunes.RWEMPRESA("via") <> "" Then direccion = direccion & modComunes.RWEMPRESA("via") & " "
        If modComunes.RWEMPRESA("direccion") <> "" Then direccion = direccion & modComunes.RWEMPRESA("direccion") & " "
        If modComunes.RWEMPRESA("numero") <> "" Then direccion = direccion & modComunes.RWEMPRESA("numero") & " "
        If modComunes.RWEMPRESA("escalera") <> "" Then direccion = direccion & modComunes.RWEMPRESA("escalera") & " "
        If modComunes.RWEMPRESA("piso") <> "" Then direccion = direccion & modComunes.RWEMPRESA("piso") & " "
        If modComunes.RWEMPRESA("puerta") <> "" Then direccion = direccion & modComunes.RWEMPRESA("puerta") & " "
        Dim poblacion As String = ""
        If modComunes.RWEMPRESA("codigopostal") <> "" Then poblacion = poblacion & modComunes.RWEMPRESA("codigopostal") & " "
        If modComunes.RWEMPRESA("poblacion") <> "" Then poblacion = poblacion & modComunes.RWEMPRESA("poblacion") & " "
        If modComunes.RWEMPRESA("provincia") <> "" Then poblacion = poblacion & "(" & modComunes.RWEMPRESA("provincia") & ") "
        Dim datoContacto As String = ""
        If modComunes.RWEMPRESA("telefono") <> "" Then datoContacto = datoContacto & "Tlf.: " & modComunes.RWEMPRESA("telefono") & " "
        If modComunes.RWEMPRESA("email") <> "" Then datoContacto = datoContacto & "Email: " & modComunes.RWEMPRESA("email") & " "
        Dim cif As String = modComunes.RWEMPRESA("cif")
        Dim numeroFactura As String = "Factura simplificada " & rwFactura("numero")
        Dim fecha As String = rwFactura("fecha")
        Dim hora As String = rwFactura("hora")

        Dim salon_mesa As String = ""
        ' With no matching table row, salon_mesa stays empty and the label shows nothing.
        If rwMesa.Rows.Count > 0 Then
            salon_mesa = "Salon: " & rwMesa.Rows(0)("salon") & "  Mesa: " & rwMesa.Rows(0)("mesa")
        End If

        If IsNothing(rwCliente) = False Then
            lbNombreCliente.Text = (rwCliente("nombre") & " " & rwCliente("apellido1") & " " & rwCliente("apellido2")).ToString.Trim

            Dim direccionCliente As String = ""
            ' Each client field is checked for DBNull before the "" comparison, and each part uses
            ' its own separator. For example, via "C/", direccion "Mayor", numero "5", piso "2"
            ' and puerta "A" give "C/ Mayor, 5 - 2A".
            If IsDBNull(rwCliente("via")) = False Then
                If rwCliente("via") <> "" Then direccionCliente = rwCliente("via")
            End If
            If IsDBNull(rwCliente("direccion")) = False Then
                If rwCliente("direccion") <> "" Then direccionCliente = direccionCliente & " " & rwCliente("direccion")
            End If
            If IsDBNull(rwCliente("numero")) = False Then
                If rwCliente("numero") <> "" Then direccionCliente = direccionCliente & ", " & rwCliente("numero")
            End If
            If IsDBNull(rwCliente("escalera")) = False Then
                If rwCliente("escalera") <> "" Then direccionCliente = direccionCliente & " Esc:" & rwCliente("escalera")
            End If
            If IsDBNull(rwCliente("piso")) = False Then
                If rwCliente("piso") <> "" Then direccionCliente = direccionCliente & " - " & rwCliente("piso")
            End If
            If IsDBNull(rwCliente("puerta")) = False Then
                If rwCliente("puerta") <> "" Then direccionCliente = direccionCliente & rwCliente("puerta")
            End If
            lbDireccionCliente.Text = direccionCliente

            Dim poblacionCliente As String = ""
            If IsDBNull(rwCliente("codigopostal")) = False Then
                If rwCliente("codigopostal") <> "" Then poblacionCliente = rwCliente("codigopostal")
            End If
            If IsDBNull(rwCliente("poblacion")) = False Then
                If rwCliente("poblacion") <> "" Then poblacionCliente = poblacionCliente & " " & rwCliente("poblacion")
            End If
            If IsDBNull(rwCliente("provincia")) = False Then
                If rwCliente("provincia") <> "" Then poblacionCliente = poblacionCliente & " (" & rwCliente("provincia") & ")"
            End If
            lbPoblacionCliente.Text = poblacionCliente
            ' Here cif is joined without a DBNull check.
            lbCifCliente.Text = "CIF: " & rwCliente("cif")
            ' This moves the list below the client labels while keeping its bottom edge at 624.
            lvListado.Height = 287
            lvListado.Top = 337
        End If
        lvListado.Items.Clear()
        ' Each row's first column holds its zero-based index. The subitems hold quantity, product
        ' name, and the unit price and line total formatted with FormatNumber.
        For f As Integer = 0 To dt.Rows.Count - 1
            lvListado.Items.Add(f)
            lvListado.Items(f).SubItems.Add(dt.Rows(f)("cantidad"))
            lvListado.Items(f).SubItems.Add(dt.Rows(f)("concepto"))
            lvListado.Items(f).SubItems.Add(FormatNumber(dt.Rows(f)("precio")))
            lvListado.Items(f).SubItems.Add(FormatNumber(dt.Rows(f)("total")))
        Next

        Dim importe As Double = rwFactura("importe")
        ' The stored importe is treated as including tax. The base is importe divided by 1.1, and
        ' the tax amount is what remains. For example, 11.00 gives a base of 10.00 and a tax
        ' amount of 1.00.
        Dim baseImp As Double = importe / 1.1
        Dim cuotaIva As Double = importe - baseImp

        lbNombreComercial.Text = nombreEmpresa
        lbNombreEmpresa.Text = nombre
        lbDireccionEmpresa.Text = direccion
        lbPoblacionEmpresa.Text = poblacion
        lbConceptoEmpresa.Text = datoContacto
        lbCifEmpresa.Text = cif
        lbNumeroFactura.Text = numeroFactura
        lbFechaHora.Text = hora & "  " & fecha
        lbMesa.Text = salon_mesa
        lbBaseImponible.Text = FormatNumber(baseImp)
        lbCuotaIva.Text = FormatNumber(cuotaIva)
        lbTotal.Text = FormatNumber(importe)

    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' Dispose closes the form and releases it. Callers must load the data again before showing
        ' it next time.
        Me.Dispose()
    End Sub

    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        ' Without an id, rwFactura was never loaded, so printing is skipped.
        If lbId.Text = "" Then Exit Sub
        Dim numEnvio As Integer = 1
        ' A second value is passed when the invoice has a client. Either way, the form closes
        ' after printing.
        If rwFactura("idcliente") <> 0 Then
            numEnvio = 2
        End If
        imprimirTiketVenta(rwFactura, numEnvio)
        Me.Dispose()
    End Sub

    Private Sub btnRecuperar_Click(sender As Object, e As EventArgs) Handles btnRecuperar.Click

    End Sub

    Private Sub btnTicketRegalo_Click(sender As Object, e As EventArgs) Handles btnTicketRegalo.Click

    End Sub

    Private Sub btnDevolucion_Click(sender As Object, e As EventArgs) Handles btnDevolucion.Click
        ' The return form receives this invoice's id before it loads. This form is disposed once
        ' that modal dialog closes.
        With frmDevolucion
            .lbIdFactura.Text = lbId.Text
            .cargarDatos()
            .ShowDialog()
        End With
        Me.Dispose()
    End Sub

    Private Sub btnFactura_Click(sender As Object, e As EventArgs) Handles btnFactura.Click
        ' lbDestino tells the client list that this form is the caller. After that modal dialog
        ' closes, the invoice is read again from the database, so the labels show whatever was
        ' stored for it meanwhile.
        With frmListadoClientes
            .lbDestino.Text = "ventaVista"
            .ShowDialog()
        End With
        cargarDatos()
    End Sub

    Private Sub btnEmail_Click(sender As Object, e As EventArgs) Handles btnEmail.Click
        With frmEnviarEmail
            ' The address is prefilled only when the invoice has a client with an email. AndAlso
            ' keeps the "" comparison from running on a DBNull value.
            If rwFactura("idcliente") <> 0 Then
                If IsDBNull(rwCliente("email")) = False AndAlso rwCliente("email") <> "" Then
                    .txtEmail.Text = rwCliente("email")
                End If
            End If
            .lbOrigen.Text = "facturaSimplificada"
            .lbId.Text = lbId.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnVerifactu_Click(sender As Object, e As EventArgs) Handles btnVerifactu.Click
        ' Only the id text from lbId is passed on. This handler doesn't use rwFactura.
        emitirFacturas(lbId.Text)
    End Sub
End Class
