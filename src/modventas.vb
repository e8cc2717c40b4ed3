' Builds Crystal Reports documents for sales tickets, payment receipts, a sales history listing, Z
' sales summaries (by product, salon, staff and invoice) and an invoice listing, then either
' prints them or exports them to PDF. Most kinds have a private documentoX builder that creates
' the report, binds a DataTable as its data source and sets header parameters from RWEMPRESA. A
' pdfX and an imprimirX wrapper share each builder. The PDF wrapper points the export at a disk
' path and the print wrapper sends the report to impresorapredeterminada; both call Close once
' they are done. The receipt and the invoice listing build their report inline instead of through
' a builder.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Module modventas
    ''' <summary>
    ''' Shared by every print method in the module: its PrinterName is copied onto each report
    ''' before PrintToPrinter. A PrinterSettings built with no arguments names the system default
    ''' printer, so all printing goes there unless this object is changed.
    ''' </summary>
    Dim impresorapredeterminada As New Printing.PrinterSettings
    Friend Sub imprimirTiketRegalo(idFactura As Integer, tbPartidas As DataTable)

    End Sub

#Region "listados"

    'HISTORIAL
    Friend Sub pdfListadoHistorial(tbHistorico As DataTable, fechaDesde As String, fechaHasta As String, tarjeta As String, efectivo As String, total As String, ruta As String)
        ' Exports the history listing to a PDF file at ruta. The report comes from
        ' documentoListadoHistorial, so the PDF and the printed version always carry the same data
        ' and header parameters.
        Dim myDiskFileDestinationOptions As New DiskFileDestinationOptions
        Dim myExportOptions As ExportOptions
        Dim myPdfRtfWordFormatOptions As New PdfRtfWordFormatOptions
        Dim Rpt = documentoListadoHistorial(tbHistorico, fechaDesde, fechaHasta, tarjeta, efectivo, total)

        ' The export target is a file on disk; ruta must be a full file path, including its name,
        ' where the process can write.
        myDiskFileDestinationOptions.DiskFileName = ruta
        With Rpt.ExportOptions
            .DestinationOptions = myDiskFileDestinationOptions
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .ExportDestinationType = ExportDestinationType.DiskFile
        End With
        ' Export runs only after all three ExportOptions values are set, because it reads the
        ' destination, format and destination type at this point.
        Rpt.Export()
        ' Close releases the report's resources once the file has been written; the report object
        ' is not reused afterwards.
        Rpt.Close()
    End Sub

    ''' <summary>
    ''' Prints one copy of the history listing on the module's printer, using the same builder as
    ''' the PDF export.
    ''' </summary>
    Friend Sub imprimirListadoHistorial(tbHistorico As DataTable, fechaDesde As String, fechaHasta As String, tarjeta As String, efectivo As String, total As String)
        Dim Rpt = documentoListadoHistorial(tbHistorico, fechaDesde, fechaHasta, tarjeta, efectivo, total)

        Rpt.PrintOptions.PrinterName = impresorapredeterminada.PrinterName
        ' Crystal's PrintToPrinter arguments: 1 copy, not collated, and start and end page 0,
        ' which prints every page.
        Rpt.PrintToPrinter(1, False, 0, 0)
        Rpt.Close()
    End Sub

    ''' <summary>
    ''' Has no declared return type, so it returns Object, and the callers reach ExportOptions,
    ''' PrintOptions and Close through late binding. The totals arrive as strings and are formatted
    ''' here, not by the callers.
    ''' </summary>
    Private Function documentoListadoHistorial(tbHistorico As DataTable, fechaDesde As String, fechaHasta As String, tarjeta As String, efectivo As String, total As String)
        Dim Rpt As rptListadoHistorico

        ' The company header fields are read from RWEMPRESA, which must already be loaded. The
        ' same block is repeated in every builder so that each report header shows identical
        ' company data.
        Dim nombreComercial As String = RWEMPRESA("nombrecomercial")
        ' Joins first name and both surnames and then trims, so a missing second surname leaves no
        ' trailing space, e.g. "Ana", "Ruiz", "" gives "Ana Ruiz".
        Dim nombre As String = (RWEMPRESA("nombre") & " " & RWEMPRESA("apellido1") & " " & RWEMPRESA("apellido2")).ToString.Trim
        Dim Direccion As String = ""
        ' Each non-empty address part is added with a trailing space and empty parts are skipped.
        ' For example, via "C/", direccion "Mayor", numero "5" and the rest empty give "C/ Mayor 5
        ' ", trailing space included.
        If RWEMPRESA("via") <> "" Then Direccion = Direccion & RWEMPRESA("via") & " "
        If RWEMPRESA("direccion") <> "" Then Direccion = Direccion & RWEMPRESA("direccion") & " "
        If RWEMPRESA("numero") <> "" Then Direccion = Direccion & RWEMPRESA("numero") & " "
        If RWEMPRESA("escalera") <> "" Then Direccion = Direccion & RWEMPRESA("escalera") & " "
        If RWEMPRESA("piso") <> "" Then Direccion = Direccion & RWEMPRESA("piso") & " "
        If RWEMPRESA("puerta") <> "" Then Direccion = Direccion & RWEMPRESA("puerta") & " "

        Dim Poblacion As String = ""
        ' Postcode, town and bracketed province are built the same way: "28001", "Madrid",
        ' "Madrid" gives "28001 Madrid (Madrid) ".
        If RWEMPRESA("codigopostal") <> "" Then Poblacion = Poblacion & RWEMPRESA("codigopostal") & " "
        If RWEMPRESA("poblacion") <> "" Then Poblacion = Poblacion & RWEMPRESA("poblacion") & " "
        If RWEMPRESA("provincia") <> "" Then Poblacion = Poblacion & "(" & RWEMPRESA("provincia") & ") "

        Dim contacto As String = ""
        If RWEMPRESA("telefono") <> "" Then contacto = contacto & "Tlf.: " & RWEMPRESA("telefono") & " "
        If RWEMPRESA("email") <> "" Then contacto = contacto & "Email: " & RWEMPRESA("email") & " "

        Dim cif As String = RWEMPRESA("cif")

        Rpt = New rptListadoHistorico
        ' The data source is bound before the parameters are set; the history rows come from the
        ' caller's table as they stand.
        Rpt.SetDataSource(tbHistorico)

        Rpt.SetParameterValue("prmNombreComercial", nombreComercial)
        Rpt.SetParameterValue("prmNombre", nombre)
        Rpt.SetParameterValue("prmDireccion", Direccion)
        Rpt.SetParameterValue("prmPoblacion", Poblacion)
        Rpt.SetParameterValue("prmContacto", contacto)
        Rpt.SetParameterValue("prmCif", cif)
        ' The two dates are placed into one sentence exactly as the caller passed them, without
        ' parsing or reformatting.
        Rpt.SetParameterValue("prmDesdeHasta", "Desde el " & fechaDesde & " hasta el " & fechaHasta)
        ' FormatNumber converts the string to a number and formats it with two decimals and
        ' grouping from the current culture. For example, "1234.5" becomes "1.234,50" under
        ' Spanish settings. A non-numeric string throws here.
        Rpt.SetParameterValue("prmTotal", FormatNumber(total))
        Rpt.SetParameterValue("prmEfectivo", FormatNumber(efectivo))
        Rpt.SetParameterValue("prmTarjeta", FormatNumber(tarjeta))

        Return Rpt
    End Function

    'Imprimir Tiket de venta
    Friend Sub pdfTiketVenta(rwFactura As DataRow, ruta As String)
        ' Exports a sale ticket or invoice for the invoice row to a PDF at ruta. The report kind
        ' is chosen inside documentoVenta.
        Dim myDiskFileDestinationOptions As New DiskFileDestinationOptions
        Dim myExportOptions As ExportOptions
        Dim Rpt = documentoVenta(rwFactura)

        myDiskFileDestinationOptions.DiskFileName = ruta
        With Rpt.ExportOptions
            .DestinationOptions = myDiskFileDestinationOptions
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .ExportDestinationType = ExportDestinationType.DiskFile
        End With
        Rpt.Export()
        Rpt.Close()
    End Sub

    ''' <summary>
    ''' Prints the sale document copias times, building it and running its queries only once. With
    ''' copias at 0 or below the loop does not run, so nothing is printed, but the report is still
    ''' built and closed.
    ''' </summary>
    Friend Sub imprimirTiketVenta(rwFactura As DataRow, copias As Integer)
        Dim Rpt = documentoVenta(rwFactura)

        Rpt.PrintOptions.PrinterName = impresorapredeterminada.PrinterName
        ' Each pass is a separate one-copy print job, so three copies means three jobs rather than
        ' one job with three copies.
        For n = 1 To copias
            Rpt.PrintToPrinter(1, False, 0, 0)
        Next
        Rpt.Close()
    End Sub

    ''' <summary>
    ''' Builds the sale document for one invoice row. It reads the invoice lines, the table and
    ''' salon, the per-VAT totals and, if there is one, the customer. It then picks one of four
    ''' report classes: with or without customer, crossed with the VERIFACTU flag. It sets the
    ''' customer, company, invoice and table parameters and returns the report as Object.
    ''' </summary>
    Private Function documentoVenta(rwFactura As DataRow)
        ' Typed as Object because it may hold any of four different report classes. All later
        ' calls on it are late-bound, so a parameter name the chosen report lacks only fails at
        ' run time.
        Dim Rpt As Object

        ' Invoice lines with their product concept. Each line's total is computed as
        ' cantidad*precio, e.g. 3 at 2.50 gives 7.50. rwFactura("id") is put straight into the SQL
        ' text.
        Dim tbPartidas As DataTable = consultar("SELECT ing_facturaspartidas.id, ing_facturaspartidas.cantidad, alm_productos.concepto, ing_facturaspartidas.precio, (ing_facturaspartidas.cantidad*ing_facturaspartidas.precio) total FROM ing_facturaspartidas JOIN alm_productos ON ing_facturaspartidas.idProducto=alm_productos.id WHERE ing_facturaspartidas.idfactura=" & rwFactura("id") & "", bdEmpresaServer)
        Dim rwMesa As DataRow
        ' Looks up the salon and table names for the invoice's idmesa. An id that matches no table
        ' gives an empty table, which is handled further down.
        Dim tbMesa As DataTable = consultar("SELECT lcl_mesas.id, lcl_salones.nombre salon, lcl_mesas.nombre mesa
FROM lcl_mesas JOIN lcl_salones ON lcl_mesas.idsalon=lcl_salones.id WHERE lcl_mesas.id=" & rwFactura("idmesa") & "", bdEmpresaServer)
        ' One row per VAT rate, summing the stored line totals, which already include VAT. For iva
        ' 21 with lines summing to 121, base is 121/1.21 = 100, cuotaIva is 100*21/100 = 21 and
        ' total is 121. The ORDER BY lists the rates from lowest to highest.
        Dim tbTotales As DataTable = consultar("SELECT (SUM(total)/(iva/100+1)) base, iva, ((SUM(total)/(iva/100+1))*iva/100) cuotaIva, SUM(total) total
FROM ing_facturaspartidas WHERE idfactura=" & rwFactura("id") & " 
GROUP BY iva ORDER BY ing_facturaspartidas.iva ASC", bdEmpresaServer)

        Dim rwCliente As DataRow = Nothing
        ' An idcliente of 0 means no customer, which selects the plain ticket layouts. Any other
        ' value is looked up, and Rows(0) requires that customer to exist.
        If rwFactura("idcliente") <> 0 Then
            rwCliente = consultar("SELECT * FROM ing_clientes WHERE id=" & rwFactura("idcliente") & "", bdEmpresaServer).Rows(0)
        End If

        Dim nombreComercial As String = RWEMPRESA("nombrecomercial")
        Dim nombre As String = (RWEMPRESA("nombre") & " " & RWEMPRESA("apellido1") & " " & RWEMPRESA("apellido2")).ToString.Trim
        Dim Direccion As String = ""
        If RWEMPRESA("via") <> "" Then Direccion = Direccion & RWEMPRESA("via") & " "
        If RWEMPRESA("direccion") <> "" Then Direccion = Direccion & RWEMPRESA("direccion") & " "
        If RWEMPRESA("numero") <> "" Then Direccion = Direccion & RWEMPRESA("numero") & " "
        If RWEMPRESA("escalera") <> "" Then Direccion = Direccion & RWEMPRESA("escalera") & " "
        If RWEMPRESA("piso") <> "" Then Direccion = Direccion & RWEMPRESA("piso") & " "
        If RWEMPRESA("puerta") <> "" Then Direccion = Direccion & RWEMPRESA("puerta") & " "

        Dim Poblacion As String = ""
        If RWEMPRESA("codigopostal") <> "" Then Poblacion = Poblacion & RWEMPRESA("codigopostal") & " "
        If RWEMPRESA("poblacion") <> "" Then Poblacion = Poblacion & RWEMPRESA("poblacion") & " "
        If RWEMPRESA("provincia") <> "" Then Poblacion = Poblacion & "(" & RWEMPRESA("provincia") & ") "

        Dim contacto As String = ""
        If RWEMPRESA("telefono") <> "" Then contacto = contacto & "Tlf.: " & RWEMPRESA("telefono") & " "
        If RWEMPRESA("email") <> "" Then contacto = contacto & "Email: " & RWEMPRESA("email") & " "

        Dim cif As String = RWEMPRESA("cif")
        Dim numFactura As String = rwFactura("numero")
        Dim fecha As String = rwFactura("fecha")
        Dim hora As String = rwFactura("hora")

        ' The choice is made on the customer row, not on idcliente, so both layouts with customer
        ' data are used only when a customer row was loaded.
        If IsNothing(rwCliente) Then
            ' With VERIFACTU on, the report also gets a QR image. The lines table feeds the main
            ' report and the per-VAT totals feed the subTotalesFactura subreport.
            If VERIFACTU Then
                Rpt = New rptFacturaVerifactu
                Rpt.SetDataSource(tbPartidas)
                Rpt.Subreports("subTotalesFactura").SetDataSource(tbTotales)
                ' The QR URL is built from the company CIF, the invoice number, the date with "/"
                ' changed to "-" (dd/mm/yyyy becomes dd-mm-yyyy) and the amount formatted by
                ' formatoDecimalDb. GuardarQR stores the image and returns the file name that the
                ' report loads through prmQr.
                Dim urlQR As String = urlVerifactu(RWEMPRESA("cif"), numFactura, fecha.Replace("/", "-"), formatoDecimalDb(rwFactura("importe")))
                Dim nombreFile As String = GuardarQR(urlQR)
                Rpt.SetParameterValue("prmQr", nombreFile)
            Else
                Rpt = New rptFactura
                Rpt.SetDataSource(tbPartidas)
                Rpt.Subreports("subTotalesFactura").SetDataSource(tbTotales)
            End If
        Else
            ' This is the same VERIFACTU choice as above, but it uses the layouts that carry
            ' customer data. The QR steps are duplicated here, so any change to them must be made
            ' in both branches.
            If VERIFACTU Then
                Rpt = New rptFacturaDatosVerifactu
                Rpt.SetDataSource(tbPartidas)
                Rpt.Subreports("subTotalesFactura").SetDataSource(tbTotales)
                Dim urlQR As String = urlVerifactu(RWEMPRESA("cif"), numFactura, fecha.Replace("/", "-"), formatoDecimalDb(rwFactura("importe")))
                Dim nombreFile As String = GuardarQR(urlQR)
                Rpt.SetParameterValue("prmQr", nombreFile)
            Else
                Rpt = New rptFacturaDatos
                Rpt.SetDataSource(tbPartidas)
                Rpt.Subreports("subTotalesFactura").SetDataSource(tbTotales)
            End If

            'cliente
            Rpt.SetParameterValue("prmNombreCliente", (rwCliente("nombre") & " " & rwCliente("apellido1") & " " & rwCliente("apellido2")).ToString.Trim)
            ' Every customer field is checked for DBNull before its string comparison, so null
            ' columns are skipped rather than compared.
            Dim Direccioncliente = ""
            ' Separators come before each part: via "C/", direccion "Mayor", numero "5", escalera
            ' "B", piso "2" and puerta "A" give "C/ Mayor, 5 Esc:B - 2A". When via is empty the
            ' result starts with a space.
            If Not IsDBNull(rwCliente("via")) Then
                If rwCliente("via") <> "" Then Direccioncliente = rwCliente("via")
            End If
            If Not IsDBNull(rwCliente("direccion")) Then
                If rwCliente("direccion") <> "" Then Direccioncliente = Direccioncliente & " " & rwCliente("direccion")
            End If
            If Not IsDBNull(rwCliente("numero")) Then
                If rwCliente("numero") <> "" Then Direccioncliente = Direccioncliente & ", " & rwCliente("numero")
            End If
            If Not IsDBNull(rwCliente("escalera")) Then
                If rwCliente("escalera") <> "" Then Direccioncliente = Direccioncliente & " Esc:" & rwCliente("escalera")
            End If
            If Not IsDBNull(rwCliente("piso")) Then
                If rwCliente("piso") <> "" Then Direccioncliente = Direccioncliente & " - " & rwCliente("piso")
            End If
            If Not IsDBNull(rwCliente("puerta")) Then
                If rwCliente("puerta") <> "" Then Direccioncliente = Direccioncliente & rwCliente("puerta")
            End If
            Rpt.SetParameterValue("prmDireccionCliente", Direccioncliente)
            ' Postcode, town and bracketed province: "28001", "Madrid", "Madrid" gives "28001
            ' Madrid (Madrid)".
            Dim poblacionCliente = ""
            If Not IsDBNull(rwCliente("codigopostal")) Then
                If rwCliente("codigopostal") <> "" Then poblacionCliente = rwCliente("codigopostal")
            End If
            If Not IsDBNull(rwCliente("poblacion")) Then
                If rwCliente("poblacion") <> "" Then poblacionCliente = poblacionCliente & " " & rwCliente("poblacion")
            End If
            If Not IsDBNull(rwCliente("provincia")) Then
                If rwCliente("provincia") <> "" Then poblacionCliente = poblacionCliente & " (" & rwCliente("provincia") & ")"
            End If
            Rpt.SetParameterValue("prmPoblacionCliente", poblacionCliente)
            ' The "CIF: " label is added even when the customer's cif column is empty.
            Rpt.SetParameterValue("prmCifCliente", "CIF: " & rwCliente("cif"))
        End If

        ' The company header parameters are set after the branch because all four report classes
        ' take them.
        Rpt.SetParameterValue("prmNombreComercial", nombreComercial)
        Rpt.SetParameterValue("prmNombre", nombre)
        Rpt.SetParameterValue("prmDireccion", Direccion)
        Rpt.SetParameterValue("prmPoblacion", Poblacion)
        Rpt.SetParameterValue("prmContacto", contacto)
        ' Unlike the listing builders, which pass the bare CIF, the sale document labels it
        ' "N.I.F.:".
        Rpt.SetParameterValue("prmCif", "N.I.F.:" & RWEMPRESA("cif"))
        Rpt.SetParameterValue("prmNumero", numFactura)
        ' Time comes first, then the date, separated by two spaces.
        Rpt.SetParameterValue("prmFechaHora", hora & "  " & fecha)
        'datos de la mesa
        If tbMesa.Rows.Count > 0 Then
            rwMesa = tbMesa.Rows(0)
            Rpt.SetParameterValue("prmSalonMesa", "Salon: " & rwMesa("salon") & "  Mesa: " & rwMesa("mesa"))
        Else
            Rpt.SetParameterValue("prmSalonMesa", "")
        End If

        ' The invoice amount goes to the prmTotal parameter of the subTotalesFactura subreport,
        ' not the main report. It comes from rwFactura("importe") rather than from the summed
        ' totals table.
        Rpt.SetParameterValue("prmTotal", FormatNumber(rwFactura("importe")), "subTotalesFactura")

        ' The caller receives the report still open and must export or print it and then Close it.
        Return Rpt
    End Function

    'Recibo
    Friend Sub imprimirRecibo(idFactura As Integer, tbRecibo As DataTable)
        ' Prints a payment receipt for an invoice id, with tbRecibo as the report's data. The
        ' invoice row is fetched again by id, and Rows(0) requires it to exist. Only its date,
        ' time and table are used, next to the same company header as the other builders.
        Dim rwFactura As DataRow = consultar("SELECT * FROM ing_facturas WHERE id=" & idFactura & "", bdEmpresaServer).Rows(0)
        Dim tbMesa As DataTable = consultar("SELECT lcl_mesas.id, lcl_salones.nombre salon, lcl_mesas.nombre mesa
FROM lcl_mesas JOIN lcl_salones ON lcl_mesas.idsalon=lcl_salones.id WHERE lcl_mesas.id=" & rwFactura("idmesa") & "", bdEmpresaServer)

        Dim nombreComercial As String = RWEMPRESA("nombrecomercial")
        Dim nombre As String = (RWEMPRESA("nombre") & " " & RWEMPRESA("apellido1") & " " & RWEMPRESA("apellido2")).ToString.Trim
        Dim Direccion As String = ""
        If RWEMPRESA("via") <> "" Then Direccion = Direccion & RWEMPRESA("via") & " "
        If RWEMPRESA("direccion") <> "" Then Direccion = Direccion & RWEMPRESA("direccion") & " "
        If RWEMPRESA("numero") <> "" Then Direccion = Direccion & RWEMPRESA("numero") & " "
        If RWEMPRESA("escalera") <> "" Then Direccion = Direccion & RWEMPRESA("escalera") & " "
        If RWEMPRESA("piso") <> "" Then Direccion = Direccion & RWEMPRESA("piso") & " "
        If RWEMPRESA("puerta") <> "" Then Direccion = Direccion & RWEMPRESA("puerta") & " "

        Dim Poblacion As String = ""
        If RWEMPRESA("codigopostal") <> "" Then Poblacion = Poblacion & RWEMPRESA("codigopostal") & " "
        If RWEMPRESA("poblacion") <> "" Then Poblacion = Poblacion & RWEMPRESA("poblacion") & " "
        If RWEMPRESA("provincia") <> "" Then Poblacion = Poblacion & "(" & RWEMPRESA("provincia") & ") "

        Dim contacto As String = ""
        If RWEMPRESA("telefono") <> "" Then contacto = contacto & "Tlf.: " & RWEMPRESA("telefono") & " "
        If RWEMPRESA("email") <> "" Then contacto = contacto & "Email: " & RWEMPRESA("email") & " "

        Dim cif As String = RWEMPRESA("cif")

        Dim fecha As String = rwFactura("fecha")
        Dim hora As String = rwFactura("hora")

        ' The receipt is built and printed in this one method, so there is no PDF variant sharing
        ' the construction.
        Dim Rpt As New rptRecibo
        Rpt.SetDataSource(tbRecibo)

        Rpt.SetParameterValue("prmNombreComercial", nombreComercial)
        Rpt.SetParameterValue("prmNombre", nombre)
        Rpt.SetParameterValue("prmDireccion", Direccion)
        Rpt.SetParameterValue("prmPoblacion", Poblacion)
        Rpt.SetParameterValue("prmContacto", contacto)
        Rpt.SetParameterValue("prmCif", "N.I.F.:" & RWEMPRESA("cif"))
        ' Uses one space between time and date, where the sale ticket uses two.
        Rpt.SetParameterValue("prmFechaHora", hora & " " & fecha)
        'datos de la mesa
        If tbMesa.Rows.Count > 0 Then
            Dim rwMesa = tbMesa.Rows(0)
            Rpt.SetParameterValue("prmSalonMesa", "Salon: " & rwMesa("salon") & "  Mesa: " & rwMesa("mesa"))
        Else
            Rpt.SetParameterValue("prmSalonMesa", "")
        End If

        ' Printed immediately as one copy on the module's printer and then closed.
        Rpt.PrintOptions.PrinterName = impresorapredeterminada.PrinterName
        Rpt.PrintToPrinter(1, False, 0, 0)
        Rpt.Close()
    End Sub

#End Region '  LISTADOS

#Region " z Ventas por productos"

    ''' <summary>
    ''' Exports the Z report by product to a PDF at ruta. It takes the same values as
    ''' imprimirZProductos and shares its builder.
    ''' </summary>
    Friend Sub pdfZProductos(tbZ As DataTable, fecha As String, tarjeta As String, efectivo As String, total As String, ruta As String)
        Dim myDiskFileDestinationOptions As New DiskFileDestinationOptions
        Dim myExportOptions As ExportOptions
        Dim myPdfRtfWordFormatOptions As New PdfRtfWordFormatOptions
        ' The date and the card, cash and total strings pass through unchanged;
        ' documentoZProductos formats the amounts.
        Dim Rpt = documentoZProductos(tbZ, fecha, tarjeta, efectivo, total)

        myDiskFileDestinationOptions.DiskFileName = ruta
        With Rpt.ExportOptions
            .DestinationOptions = myDiskFileDestinationOptions
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .ExportDestinationType = ExportDestinationType.DiskFile
        End With
        Rpt.Export()
        Rpt.Close()
    End Sub

    ''' <summary>
    ''' Prints one copy of the Z report by product on the module's printer.
    ''' </summary>
    Friend Sub imprimirZProductos(tbZ As DataTable, fecha As String, tarjeta As String, efectivo As String, total As String)
        Dim Rpt = documentoZProductos(tbZ, fecha, tarjeta, efectivo, total)

        Rpt.PrintOptions.PrinterName = impresorapredeterminada.PrinterName
        Rpt.PrintToPrinter(1, False, 0, 0)
        Rpt.Close()
    End Sub

    ''' <summary>
    ''' Binds the caller's per-product rows and sets the company header, date and formatted card,
    ''' cash and total amounts. It returns Object for late-bound use by the two wrappers.
    ''' </summary>
    Private Function documentoZProductos(tbZ As DataTable, fecha As String, tarjeta As String, efectivo As String, total As String)
        Dim Rpt As rptZVentasProductos


        Dim nombreComercial As String = RWEMPRESA("nombrecomercial")
        Dim nombre As String = (RWEMPRESA("nombre") & " " & RWEMPRESA("apellido1") & " " & RWEMPRESA("apellido2")).ToString.Trim
        Dim Direccion As String = ""
        If RWEMPRESA("via") <> "" Then Direccion = Direccion & RWEMPRESA("via") & " "
        If RWEMPRESA("direccion") <> "" Then Direccion = Direccion & RWEMPRESA("direccion") & " "
        If RWEMPRESA("numero") <> "" Then Direccion = Direccion & RWEMPRESA("numero") & " "
        If RWEMPRESA("escalera") <> "" Then Direccion = Direccion & RWEMPRESA("escalera") & " "
        If RWEMPRESA("piso") <> "" Then Direccion = Direccion & RWEMPRESA("piso") & " "
        If RWEMPRESA("puerta") <> "" Then Direccion = Direccion & RWEMPRESA("puerta") & " "

        Dim Poblacion As String = ""
        If RWEMPRESA("codigopostal") <> "" Then Poblacion = Poblacion & RWEMPRESA("codigopostal") & " "
        If RWEMPRESA("poblacion") <> "" Then Poblacion = Poblacion & RWEMPRESA("poblacion") & " "
        If RWEMPRESA("provincia") <> "" Then Poblacion = Poblacion & "(" & RWEMPRESA("provincia") & ") "

        Dim contacto As String = ""
        If RWEMPRESA("telefono") <> "" Then contacto = contacto & "Tlf.: " & RWEMPRESA("telefono") & " "
        If RWEMPRESA("email") <> "" Then contacto = contacto & "Email: " & RWEMPRESA("email") & " "

        Dim cif As String = RWEMPRESA("cif")

        ' The report instance is created only after the header strings are built, then bound to
        ' tbZ before the parameters are set.
        Rpt = New rptZVentasProductos

        Rpt.SetDataSource(tbZ)

        Rpt.SetParameterValue("prmNombreComercial", nombreComercial)
        Rpt.SetParameterValue("prmNombre", nombre)
        Rpt.SetParameterValue("prmDireccion", Direccion)
        Rpt.SetParameterValue("prmContacto", contacto)
        Rpt.SetParameterValue("prmCif", cif)
        Rpt.SetParameterValue("prmFecha", fecha)
        ' Each amount string goes through FormatNumber, so "0" becomes "0.00" (or "0,00" depending
        ' on culture), and a non-numeric value throws before the report is returned.
        Rpt.SetParameterValue("prmTotal", FormatNumber(total))
        Rpt.SetParameterValue("prmEfectivo", FormatNumber(efectivo))
        Rpt.SetParameterValue("prmTarjeta", FormatNumber(tarjeta))
        Return Rpt
    End Function
#End Region '  Z Ventas por productos

#Region " Z Ventas por salon"

    ''' <summary>
    ''' Exports the Z report by salon to a PDF at ruta, using documentoZSalones.
    ''' </summary>
    Friend Sub pdfZSalones(tbZ As DataTable, fecha As String, tarjeta As String, efectivo As String, total As String, ruta As String)
        Dim myDiskFileDestinationOptions As New DiskFileDestinationOptions
        Dim myExportOptions As ExportOptions
        Dim myPdfRtfWordFormatOptions As New PdfRtfWordFormatOptions
        Dim Rpt = documentoZSalones(tbZ, fecha, tarjeta, efectivo, total)

        myDiskFileDestinationOptions.DiskFileName = ruta
        With Rpt.ExportOptions
            .DestinationOptions = myDiskFileDestinationOptions
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .ExportDestinationType = ExportDestinationType.DiskFile
        End With
        Rpt.Export()
        Rpt.Close()
    End Sub

    ''' <summary>
    ''' Prints one copy of the Z report by salon on the module's printer.
    ''' </summary>
    Friend Sub imprimirZSalones(tbZ As DataTable, fecha As String, tarjeta As String, efectivo As String, total As String)
        Dim Rpt = documentoZSalones(tbZ, fecha, tarjeta, efectivo, total)

        Rpt.PrintOptions.PrinterName = impresorapredeterminada.PrinterName
        Rpt.PrintToPrinter(1, False, 0, 0)
        Rpt.Close()
    End Sub

    ''' <summary>
    ''' Same header and amount handling as the product Z builder, applied to rptZVentasSalones, plus
    ''' the prmPoblacion line.
    ''' </summary>
    Private Function documentoZSalones(tbZ As DataTable, fecha As String, tarjeta As String, efectivo As String, total As String)
        Dim Rpt As rptZVentasSalones


        Dim nombreComercial As String = RWEMPRESA("nombrecomercial")
        Dim nombre As String = (RWEMPRESA("nombre") & " " & RWEMPRESA("apellido1") & " " & RWEMPRESA("apellido2")).ToString.Trim
        Dim Direccion As String = ""
        If RWEMPRESA("via") <> "" Then Direccion = Direccion & RWEMPRESA("via") & " "
        If RWEMPRESA("direccion") <> "" Then Direccion = Direccion & RWEMPRESA("direccion") & " "
        If RWEMPRESA("numero") <> "" Then Direccion = Direccion & RWEMPRESA("numero") & " "
        If RWEMPRESA("escalera") <> "" Then Direccion = Direccion & RWEMPRESA("escalera") & " "
        If RWEMPRESA("piso") <> "" Then Direccion = Direccion & RWEMPRESA("piso") & " "
        If RWEMPRESA("puerta") <> "" Then Direccion = Direccion & RWEMPRESA("puerta") & " "

        Dim Poblacion As String = ""
        If RWEMPRESA("codigopostal") <> "" Then Poblacion = Poblacion & RWEMPRESA("codigopostal") & " "
        If RWEMPRESA("poblacion") <> "" Then Poblacion = Poblacion & RWEMPRESA("poblacion") & " "
        If RWEMPRESA("provincia") <> "" Then Poblacion = Poblacion & "(" & RWEMPRESA("provincia") & ") "

        Dim contacto As String = ""
        If RWEMPRESA("telefono") <> "" Then contacto = contacto & "Tlf.: " & RWEMPRESA("telefono") & " "
        If RWEMPRESA("email") <> "" Then contacto = contacto & "Email: " & RWEMPRESA("email") & " "

        Dim cif As String = RWEMPRESA("cif")

        Rpt = New rptZVentasSalones

        Rpt.SetDataSource(tbZ)

        Rpt.SetParameterValue("prmNombreComercial", nombreComercial)
        Rpt.SetParameterValue("prmNombre", nombre)
        Rpt.SetParameterValue("prmDireccion", Direccion)
        Rpt.SetParameterValue("prmPoblacion", Poblacion)
        Rpt.SetParameterValue("prmContacto", contacto)
        Rpt.SetParameterValue("prmCif", cif)
        Rpt.SetParameterValue("prmFecha", fecha)
        Rpt.SetParameterValue("prmTotal", FormatNumber(total))
        Rpt.SetParameterValue("prmEfectivo", FormatNumber(efectivo))
        Rpt.SetParameterValue("prmTarjeta", FormatNumber(tarjeta))
        Return Rpt
    End Function

#End Region '  Z Ventas por salones

#Region " Z Ventas por personal"

    ''' <summary>
    ''' Exports the Z report by staff to a PDF at ruta, using documentoZPersonal.
    ''' </summary>
    Friend Sub pdfZPersonal(tbZ As DataTable, fecha As String, tarjeta As String, efectivo As String, total As String, ruta As String)
        Dim myDiskFileDestinationOptions As New DiskFileDestinationOptions
        Dim myExportOptions As ExportOptions
        Dim myPdfRtfWordFormatOptions As New PdfRtfWordFormatOptions
        Dim Rpt = documentoZPersonal(tbZ, fecha, tarjeta, efectivo, total)

        myDiskFileDestinationOptions.DiskFileName = ruta
        With Rpt.ExportOptions
            .DestinationOptions = myDiskFileDestinationOptions
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .ExportDestinationType = ExportDestinationType.DiskFile
        End With
        Rpt.Export()
        Rpt.Close()
    End Sub

    ''' <summary>
    ''' Prints one copy of the Z report by staff on the module's printer.
    ''' </summary>
    Friend Sub imprimirZPersonal(tbZ As DataTable, fecha As String, tarjeta As String, efectivo As String, total As String)
        Dim Rpt = documentoZPersonal(tbZ, fecha, tarjeta, efectivo, total)

        Rpt.PrintOptions.PrinterName = impresorapredeterminada.PrinterName
        Rpt.PrintToPrinter(1, False, 0, 0)
        Rpt.Close()
    End Sub

    ''' <summary>
    ''' Binds the per-staff rows to rptZVentasPersonal with the shared company header, date and
    ''' formatted amounts.
    ''' </summary>
    Private Function documentoZPersonal(tbZ As DataTable, fecha As String, tarjeta As String, efectivo As String, total As String)
        Dim Rpt As rptZVentasPersonal


        Dim nombreComercial As String = RWEMPRESA("nombrecomercial")
        Dim nombre As String = (RWEMPRESA("nombre") & " " & RWEMPRESA("apellido1") & " " & RWEMPRESA("apellido2")).ToString.Trim
        Dim Direccion As String = ""
        If RWEMPRESA("via") <> "" Then Direccion = Direccion & RWEMPRESA("via") & " "
        If RWEMPRESA("direccion") <> "" Then Direccion = Direccion & RWEMPRESA("direccion") & " "
        If RWEMPRESA("numero") <> "" Then Direccion = Direccion & RWEMPRESA("numero") & " "
        If RWEMPRESA("escalera") <> "" Then Direccion = Direccion & RWEMPRESA("escalera") & " "
        If RWEMPRESA("piso") <> "" Then Direccion = Direccion & RWEMPRESA("piso") & " "
        If RWEMPRESA("puerta") <> "" Then Direccion = Direccion & RWEMPRESA("puerta") & " "

        Dim Poblacion As String = ""
        If RWEMPRESA("codigopostal") <> "" Then Poblacion = Poblacion & RWEMPRESA("codigopostal") & " "
        If RWEMPRESA("poblacion") <> "" Then Poblacion = Poblacion & RWEMPRESA("poblacion") & " "
        If RWEMPRESA("provincia") <> "" Then Poblacion = Poblacion & "(" & RWEMPRESA("provincia") & ") "

        Dim contacto As String = ""
        If RWEMPRESA("telefono") <> "" Then contacto = contacto & "Tlf.: " & RWEMPRESA("telefono") & " "
        If RWEMPRESA("email") <> "" Then contacto = contacto & "Email: " & RWEMPRESA("email") & " "

        Dim cif As String = RWEMPRESA("cif")

        Rpt = New rptZVentasPersonal

        Rpt.SetDataSource(tbZ)

        Rpt.SetParameterValue("prmNombreComercial", nombreComercial)
        Rpt.SetParameterValue("prmNombre", nombre)
        Rpt.SetParameterValue("prmDireccion", Direccion)
        Rpt.SetParameterValue("prmPoblacion", Poblacion)
        Rpt.SetParameterValue("prmContacto", contacto)
        Rpt.SetParameterValue("prmCif", cif)
        Rpt.SetParameterValue("prmFecha", fecha)
        Rpt.SetParameterValue("prmTotal", FormatNumber(total))
        Rpt.SetParameterValue("prmEfectivo", FormatNumber(efectivo))
        Rpt.SetParameterValue("prmTarjeta", FormatNumber(tarjeta))
        Return Rpt
    End Function

#End Region '  Z Ventas por personal

#Region " Z Ventas por facturas"

    ''' <summary>
    ''' Exports the Z report by invoice to a PDF at ruta, using documentoZFactura.
    ''' </summary>
    Friend Sub pdfZFactura(tbZ As DataTable, fecha As String, tarjeta As String, efectivo As String, total As String, ruta As String)
        Dim myDiskFileDestinationOptions As New DiskFileDestinationOptions
        Dim myExportOptions As ExportOptions
        Dim myPdfRtfWordFormatOptions As New PdfRtfWordFormatOptions
        Dim Rpt = documentoZFactura(tbZ, fecha, tarjeta, efectivo, total)

        myDiskFileDestinationOptions.DiskFileName = ruta
        With Rpt.ExportOptions
            .DestinationOptions = myDiskFileDestinationOptions
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .ExportDestinationType = ExportDestinationType.DiskFile
        End With
        Rpt.Export()
        Rpt.Close()
    End Sub

    ''' <summary>
    ''' Prints one copy of the Z report by invoice on the module's printer.
    ''' </summary>
    Friend Sub imprimirZFactura(tbZ As DataTable, fecha As String, tarjeta As String, efectivo As String, total As String)
        Dim Rpt = documentoZFactura(tbZ, fecha, tarjeta, efectivo, total)

        Rpt.PrintOptions.PrinterName = impresorapredeterminada.PrinterName
        Rpt.PrintToPrinter(1, False, 0, 0)
        Rpt.Close()
    End Sub

    ''' <summary>
    ''' Binds the per-invoice rows to rptZVentasFacturas with the shared company header, date and
    ''' formatted amounts.
    ''' </summary>
    Private Function documentoZFactura(tbZ As DataTable, fecha As String, tarjeta As String, efectivo As String, total As String)
        Dim Rpt As rptZVentasFacturas


        Dim nombreComercial As String = RWEMPRESA("nombrecomercial")
        Dim nombre As String = (RWEMPRESA("nombre") & " " & RWEMPRESA("apellido1") & " " & RWEMPRESA("apellido2")).ToString.Trim
        Dim Direccion As String = ""
        If RWEMPRESA("via") <> "" Then Direccion = Direccion & RWEMPRESA("via") & " "
        If RWEMPRESA("direccion") <> "" Then Direccion = Direccion & RWEMPRESA("direccion") & " "
        If RWEMPRESA("numero") <> "" Then Direccion = Direccion & RWEMPRESA("numero") & " "
        If RWEMPRESA("escalera") <> "" Then Direccion = Direccion & RWEMPRESA("escalera") & " "
        If RWEMPRESA("piso") <> "" Then Direccion = Direccion & RWEMPRESA("piso") & " "
        If RWEMPRESA("puerta") <> "" Then Direccion = Direccion & RWEMPRESA("puerta") & " "

        Dim Poblacion As String = ""
        If RWEMPRESA("codigopostal") <> "" Then Poblacion = Poblacion & RWEMPRESA("codigopostal") & " "
        If RWEMPRESA("poblacion") <> "" Then Poblacion = Poblacion & RWEMPRESA("poblacion") & " "
        If RWEMPRESA("provincia") <> "" Then Poblacion = Poblacion & "(" & RWEMPRESA("provincia") & ") "

        Dim contacto As String = ""
        If RWEMPRESA("telefono") <> "" Then contacto = contacto & "Tlf.: " & RWEMPRESA("telefono") & " "
        If RWEMPRESA("email") <> "" Then contacto = contacto & "Email: " & RWEMPRESA("email") & " "

        Dim cif As String = RWEMPRESA("cif")

        Rpt = New rptZVentasFacturas

        Rpt.SetDataSource(tbZ)

        Rpt.SetParameterValue("prmNombreComercial", nombreComercial)
        Rpt.SetParameterValue("prmNombre", nombre)
        Rpt.SetParameterValue("prmDireccion", Direccion)
        Rpt.SetParameterValue("prmPoblacion", Poblacion)
        Rpt.SetParameterValue("prmContacto", contacto)
        Rpt.SetParameterValue("prmCif", cif)
        Rpt.SetParameterValue("prmFecha", fecha)
        Rpt.SetParameterValue("prmTotal", FormatNumber(total))
        Rpt.SetParameterValue("prmEfectivo", FormatNumber(efectivo))
        Rpt.SetParameterValue("prmTarjeta", FormatNumber(tarjeta))
        Return Rpt
    End Function

#End Region '  Z Ventas por facturas

#Region "Exportacion Listado Facturas"

    ''' <summary>
    ''' Prints the invoice listing for a date range. Its header carries only the company name and
    ''' CIF, with no address or contact. The PDF variant below repeats this setup instead of sharing
    ''' a builder, so a change to the parameters must be made in both.
    ''' </summary>
    Friend Sub listadoFacturas(tabla As DataTable, fechaDesde As String, fechaHasta As String)
        Dim nombreEmpresa As String = (RWEMPRESA("nombre") & " " & RWEMPRESA("apellido1") & " " & RWEMPRESA("apellido2")).ToString.Trim
        Dim cifEmpresa As String = RWEMPRESA("cif")

        Dim rpt As New rptListadoFacturas
        rpt.SetDataSource(tabla)

        rpt.SetParameterValue("img", "")
        rpt.SetParameterValue("prmNombreEmpresa", nombreEmpresa)
        rpt.SetParameterValue("prmCifEmpresa", cifEmpresa)
        rpt.SetParameterValue("prmFechaDesde", fechaDesde)
        rpt.SetParameterValue("prmFechaHasta", fechaHasta)
        ' CDate parses fechaDesde with the current culture and throws if it cannot. Only the start
        ' date's year fills prmEjercicio, so a range crossing a year boundary is labelled with the
        ' starting year.
        rpt.SetParameterValue("prmEjercicio", Format(CDate(fechaDesde), "yyyy"))

        ' Sent as one copy, all pages, to the module's printer, then closed.
        rpt.PrintOptions.PrinterName = impresorapredeterminada.PrinterName
        rpt.PrintToPrinter(1, False, 0, 0)
        rpt.Close()
    End Sub

    ''' <summary>
    ''' Builds the same invoice listing as listadoFacturas and exports it to a PDF file at ruta
    ''' instead of printing it.
    ''' </summary>
    Friend Sub listadoFacturasPdf(tabla As DataTable, fechaDesde As String, fechaHasta As String, ruta As String)
        Dim myDiskFileDestinationOptions As New DiskFileDestinationOptions
        Dim myExportOptions As ExportOptions
        Dim myPdfRtfWordFormatOptions As New PdfRtfWordFormatOptions

        Dim nombreEmpresa As String = (RWEMPRESA("nombre") & " " & RWEMPRESA("apellido1") & " " & RWEMPRESA("apellido2")).ToString.Trim
        Dim cifEmpresa As String = RWEMPRESA("cif")

        Dim rpt As New rptListadoFacturas
        rpt.SetDataSource(tabla)

        rpt.SetParameterValue("img", "")
        rpt.SetParameterValue("prmNombreEmpresa", nombreEmpresa)
        rpt.SetParameterValue("prmCifEmpresa", cifEmpresa)
        rpt.SetParameterValue("prmFechaDesde", fechaDesde)
        rpt.SetParameterValue("prmFechaHasta", fechaHasta)
        rpt.SetParameterValue("prmEjercicio", Format(CDate(fechaDesde), "yyyy"))

        ' The parameters are all set before the export options, and Export runs last, followed by
        ' Close.
        myDiskFileDestinationOptions.DiskFileName = ruta

        With rpt.ExportOptions
            .DestinationOptions = myDiskFileDestinationOptions
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .ExportDestinationType = ExportDestinationType.DiskFile
        End With

        rpt.Export()
        rpt.Close()
    End Sub

#End Region '  Exportar Listado Facturas

#Region "Exportacion Listado Clientes"

    Friend Sub listadoClientesPdf(tabla As DataTable, ruta As String)

    End Sub

#End Region '  Exportar Listado Clientes

End Module
