' Shows a day's sales summary for the date in txtFecha, grouped by invoice, staff member, salon or
' product depending on the report chosen in txtTipo. Choosing a report rebuilds the columns of
' lvZ, runs one query through modConexionServer.consultar into the shared tbZ table, adds one list
' row per record, and totals cash, card and overall amounts into three labels. The print and PDF
' buttons pass tbZ and the label texts to modVentas. Both buttons therefore output whichever
' report was last loaded, so a report has to be loaded before either button is used.
Imports MySql.Data.MySqlClient

Public Class frmZ
    ''' <summary>
    ''' Result of the last report query. The load methods replace it, and the print and PDF handlers
    ''' read it.
    ''' </summary>
    Dim tbZ As DataTable

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' Disposing the form closes it and releases its controls.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Lists each numbered invoice of the selected date with its time, staff member, salon and
    ''' table, its cash and card amounts and its total, then sums those three amounts into the
    ''' labels.
    ''' </summary>
    Private Sub VentasFactura()
        Dim efectivo, tarjeta, total As Double

        With Me.lvZ
            .Columns.Clear()
            ' A zero-width column keeps the record id as the item text without showing it.
            .Columns.Add("id", 0, HorizontalAlignment.Left)
            .Columns.Add("Num.", 40, HorizontalAlignment.Right)
            .Columns.Add("Hora", 40, HorizontalAlignment.Left)
            .Columns.Add("Personal", 90, HorizontalAlignment.Left)
            .Columns.Add("Salon", 130, HorizontalAlignment.Left)
            .Columns.Add("Efectivo", 60, HorizontalAlignment.Right)
            .Columns.Add("Tarjeta", 60, HorizontalAlignment.Right)
            .Columns.Add("Total", 60, HorizontalAlignment.Right)
        End With

        '...cargo los datos de las mesas.
        Dim f As String = formatoFechaDb(Me.txtFecha.Text)
        ' The payments table is left-joined and grouped by invoice, so each row sums that
        ' invoice's card and cash payments. A missing payment method counts as cash. An invoice
        ' with no payments gets NULL in both sums, because every summed value is NULL. The staff
        ' join is an inner join, while the table and salon joins are left joins, so Salon can be
        ' NULL. The date is escaped before it is inserted, and a Nothing result from
        ' formatoFechaDb becomes an empty string.
        Me.tbZ = modConexionServer.consultar("SELECT ing_facturas.id, ing_facturas.numero, ing_facturas.serie, ing_facturas.hora, rrhh_personal.nombre AS Personal, CONCAT(lcl_salones.nombre, ' - ', lcl_mesas.nombre) AS Salon, ing_facturas.importe total, SUM(CASE WHEN ing_facturascobros.formaCobro = 'TARJETA' THEN ing_facturascobros.cobrado ELSE 0 END) AS tarjeta, SUM(CASE WHEN ing_facturascobros.formaCobro = 'EFECTIVO' OR ing_facturascobros.formaCobro IS NULL THEN ing_facturascobros.cobrado ELSE 0 END) AS efectivo FROM ing_facturas JOIN rrhh_personal ON ing_facturas.idpersonal = rrhh_personal.id LEFT JOIN lcl_mesas ON ing_facturas.idmesa = lcl_mesas.id LEFT JOIN lcl_salones ON lcl_mesas.idsalon = lcl_salones.id LEFT JOIN ing_facturascobros ON ing_facturas.id = ing_facturascobros.idfactura WHERE ing_facturas.fecha = '" & MySqlHelper.EscapeString(If(f, "")) & "' AND ing_facturas.numero<>0 GROUP BY ing_facturas.id ORDER BY ing_facturas.numero", bdEmpresaServer)

        Me.lvZ.Items.Clear()

        ' Items were cleared just before this loop, so Items(y) is always the item added in this
        ' pass for row y.
        For y As Integer = 0 To Me.tbZ.Rows.Count - 1
            With Me.lvZ
                .Items.Add(tbZ.Rows(y)("id"))
                ' Number and series are joined and trimmed. For example, 15 and "A" give "15A",
                ' and 15 with a blank series gives "15".
                .Items(y).SubItems.Add((tbZ.Rows(y)("numero") & tbZ.Rows(y)("serie")).ToString.Trim)
                .Items(y).SubItems.Add(tbZ.Rows(y)("Hora"))
                .Items(y).SubItems.Add(tbZ.Rows(y)("Personal"))
                If Not IsDBNull(tbZ.Rows(y)("Salon")) Then
                    .Items(y).SubItems.Add(tbZ.Rows(y)("Salon"))
                Else
                    .Items(y).SubItems.Add("")
                End If
                Dim efec As Double = 0
                If Not IsDBNull(tbZ.Rows(y)("efectivo")) Then
                    efec = tbZ.Rows(y)("efectivo")
                End If
                Dim tarj As Double = 0
                If Not IsDBNull(tbZ.Rows(y)("tarjeta")) Then
                    tarj = tbZ.Rows(y)("tarjeta")
                End If
                Dim total1 As Double = tbZ.Rows(y)("total")

                ' With no recorded cash or card amount, the whole invoice total is treated as
                ' cash. For example, an invoice of 12.50 without payments shows 12.50 under cash
                ' and a blank card cell.
                If efec = 0 AndAlso tarj = 0 Then
                    efec = total1
                End If

                ' A zero amount is left blank instead of being shown as 0.
                If efec <> 0 Then
                    .Items(y).SubItems.Add(FormatNumber(efec))
                Else
                    .Items(y).SubItems.Add("")
                End If

                If tarj <> 0 Then
                    .Items(y).SubItems.Add(FormatNumber(tarj))
                Else
                    .Items(y).SubItems.Add("")
                End If
                .Items(y).SubItems.Add(FormatNumber(total1))

                ' The labels sum the displayed values, so cash plus card equals the total only
                ' when the amounts collected match the invoice amounts.
                efectivo += efec
                tarjeta += tarj
                total += total1
            End With
        Next

        lbEfectivo.Text = FormatNumber(efectivo)
        lbTarjeta.Text = FormatNumber(tarjeta)
        lbTotal.Text = FormatNumber(total)
        '...fin
    End Sub
    ''' <summary>
    ''' Sums the selected date's invoices per staff member, sorted by name. Unlike the invoice and
    ''' salon reports, its query does not exclude invoices numbered 0.
    ''' </summary>
    Private Sub ventasPersonal()
        Dim efectivo, tarjeta, total As Double

        With Me.lvZ
            .Columns.Clear()
            .Columns.Add("id", 0, HorizontalAlignment.Left)
            .Columns.Add("Nombre", 300, HorizontalAlignment.Left)
            .Columns.Add("Efectivo", 60, HorizontalAlignment.Right)
            .Columns.Add("Tarjeta", 60, HorizontalAlignment.Right)
            .Columns.Add("total", 60, HorizontalAlignment.Right)
        End With

        '...cargo los datos de las mesas.
        Dim f As String = formatoFechaDb(Me.txtFecha.Text)
        ' Payments are first summed per invoice in a subquery, so each invoice joins to at most
        ' one row. A direct join would repeat an invoice's amount once for every payment row and
        ' inflate SUM(importe).
        Me.tbZ = modConexionServer.consultar("SELECT ing_facturas.idpersonal, rrhh_personal.nombre, SUM(ing_facturas.importe) AS total, SUM(cobros_agrupados.tarjeta) AS tarjeta, SUM(cobros_agrupados.efectivo) AS efectivo FROM ing_facturas JOIN rrhh_personal ON ing_facturas.idpersonal = rrhh_personal.id LEFT JOIN (SELECT idfactura, SUM(CASE WHEN formaCobro = 'TARJETA' THEN cobrado ELSE 0 END) AS tarjeta, SUM(CASE WHEN formaCobro = 'EFECTIVO' OR formaCobro IS NULL THEN cobrado ELSE 0 END) AS efectivo FROM ing_facturascobros GROUP BY idfactura) AS cobros_agrupados ON ing_facturas.id = cobros_agrupados.idfactura WHERE ing_facturas.fecha = '" & MySqlHelper.EscapeString(If(f, "")) & "' GROUP BY ing_facturas.idpersonal ORDER BY rrhh_personal.nombre ASC", bdEmpresaServer)
        Me.lvZ.Items.Clear()

        For y As Integer = 0 To Me.tbZ.Rows.Count - 1
            With Me.lvZ
                .Items.Add(tbZ.Rows(y)("idpersonal"))
                .Items(y).SubItems.Add(tbZ.Rows(y)("nombre"))

                Dim efec As Double = 0
                If Not IsDBNull(tbZ.Rows(y)("efectivo")) Then
                    efec = tbZ.Rows(y)("efectivo")
                End If
                Dim tarj As Double = 0
                If Not IsDBNull(tbZ.Rows(y)("tarjeta")) Then
                    tarj = tbZ.Rows(y)("tarjeta")
                End If
                Dim total1 As Double = tbZ.Rows(y)("total")

                ' The fallback works on the staff totals. A staff member is shown as all cash only
                ' when none of their invoices has a cash or card amount. For example, a total of
                ' 40 with no payments becomes 40 cash.
                If efec = 0 AndAlso tarj = 0 Then
                    efec = total1
                End If

                If efec <> 0 Then
                    .Items(y).SubItems.Add(FormatNumber(efec))
                Else
                    .Items(y).SubItems.Add("")
                End If

                If tarj <> 0 Then
                    .Items(y).SubItems.Add(FormatNumber(tarj))
                Else
                    .Items(y).SubItems.Add("")
                End If
                .Items(y).SubItems.Add(FormatNumber(total1))

                efectivo += efec
                tarjeta += tarj
                total += total1
            End With
        Next

        lbEfectivo.Text = FormatNumber(efectivo)
        lbTarjeta.Text = FormatNumber(tarjeta)
        lbTotal.Text = FormatNumber(total)
        '...fin
    End Sub

    ''' <summary>
    ''' Sums the selected date's numbered invoices per salon. Invoices with no table, or with a
    ''' table that has no salon, are grouped together under a NULL id and a NULL name.
    ''' </summary>
    Private Sub ventasSalones()
        Dim efectivo, tarjeta, total As Double

        With Me.lvZ
            .Columns.Clear()
            .Columns.Add("id", 0, HorizontalAlignment.Left)
            .Columns.Add("Salon", 300, HorizontalAlignment.Left)
            .Columns.Add("Efectivo", 60, HorizontalAlignment.Right)
            .Columns.Add("Tarjeta", 60, HorizontalAlignment.Right)
            .Columns.Add("total", 60, HorizontalAlignment.Right)
        End With

        '...cargo los datos de las mesas.
        Dim f As String = formatoFechaDb(Me.txtFecha.Text)
        Me.tbZ = modConexionServer.consultar("SELECT lcl_salones.id, lcl_salones.nombre, SUM(ing_facturas.importe) AS total, SUM(cobros_agrupados.tarjeta) AS tarjeta, SUM(cobros_agrupados.efectivo) AS efectivo FROM ing_facturas LEFT JOIN lcl_mesas ON ing_facturas.idmesa = lcl_mesas.id LEFT JOIN lcl_salones ON lcl_mesas.idsalon = lcl_salones.id LEFT JOIN (SELECT idfactura, SUM(CASE WHEN formaCobro = 'TARJETA' THEN cobrado ELSE 0 END) AS tarjeta, SUM(CASE WHEN formaCobro = 'EFECTIVO' OR formaCobro IS NULL THEN cobrado ELSE 0 END) AS efectivo FROM ing_facturascobros GROUP BY idfactura) AS cobros_agrupados ON ing_facturas.id = cobros_agrupados.idfactura WHERE ing_facturas.fecha = '" & MySqlHelper.EscapeString(If(f, "")) & "' AND ing_facturas.numero <> 0 GROUP BY lcl_salones.id, lcl_salones.nombre ORDER BY lcl_salones.nombre ASC", bdEmpresaServer)

        Me.lvZ.Items.Clear()

        For y As Integer = 0 To Me.tbZ.Rows.Count - 1
            With Me.lvZ
                ' The group without a salon is shown with id 0 and, in the next step, a blank
                ' name.
                If Not IsDBNull(tbZ.Rows(y)("id")) Then
                    .Items.Add(tbZ.Rows(y)("id"))
                Else
                    .Items.Add(0)
                End If

                If Not IsDBNull(tbZ.Rows(y)("nombre")) Then
                    .Items(y).SubItems.Add(tbZ.Rows(y)("nombre"))
                Else
                    .Items(y).SubItems.Add("")
                End If

                Dim efec As Double = 0
                If Not IsDBNull(tbZ.Rows(y)("efectivo")) Then
                    efec = tbZ.Rows(y)("efectivo")
                End If
                Dim tarj As Double = 0
                If Not IsDBNull(tbZ.Rows(y)("tarjeta")) Then
                    tarj = tbZ.Rows(y)("tarjeta")
                End If
                Dim total1 As Double = tbZ.Rows(y)("total")

                If efec = 0 AndAlso tarj = 0 Then
                    efec = total1
                End If

                If efec <> 0 Then
                    .Items(y).SubItems.Add(FormatNumber(efec))
                Else
                    .Items(y).SubItems.Add("")
                End If

                If tarj <> 0 Then
                    .Items(y).SubItems.Add(FormatNumber(tarj))
                Else
                    .Items(y).SubItems.Add("")
                End If
                .Items(y).SubItems.Add(FormatNumber(total1))

                efectivo += efec
                tarjeta += tarj
                total += total1
            End With
        Next

        lbEfectivo.Text = FormatNumber(efectivo)
        lbTarjeta.Text = FormatNumber(tarjeta)
        lbTotal.Text = FormatNumber(total)
        '...fin
    End Sub

    ''' <summary>
    ''' Lists the selected date's invoice lines grouped by product. Quantities are summed, the price
    ''' is the plain average of the line prices, and the total is the sum of quantity times price.
    ''' For example, lines of 2 at 1.50 and 1 at 2.00 give quantity 3, price 1.75 and total 5.00.
    ''' </summary>
    Private Sub ventasProductos()
        With Me.lvZ
            .Columns.Clear()
            .Columns.Add("id", 0, HorizontalAlignment.Left)
            .Columns.Add("Cant.", 40, HorizontalAlignment.Right)
            .Columns.Add("Concepto", 320, HorizontalAlignment.Left)
            .Columns.Add("Precio", 60, HorizontalAlignment.Right)
            .Columns.Add("total", 60, HorizontalAlignment.Right)
        End With

        '...cargo los datos de las mesas.
        Dim f As String = formatoFechaDb(Me.txtFecha.Text)
        Me.tbZ = modConexionServer.consultar("SELECT alm_productos.id, alm_productos.concepto, SUM(ing_facturaspartidas.cantidad) AS cantidad, AVG(ing_facturaspartidas.precio) AS precio, SUM(ing_facturaspartidas.cantidad * ing_facturaspartidas.precio) AS total FROM ing_facturas JOIN ing_facturaspartidas ON ing_facturas.id = ing_facturaspartidas.idfactura JOIN alm_productos ON ing_facturaspartidas.idProducto = alm_productos.id WHERE ing_facturas.fecha = '" & MySqlHelper.EscapeString(If(f, "")) & "' GROUP BY alm_productos.id, alm_productos.concepto ORDER BY alm_productos.concepto ASC", bdEmpresaServer)

        'listo los datos.
        Me.lvZ.Items.Clear()
        ' total collects the line totals of every product and becomes the overall figure in the
        ' labels.
        Dim total, total_n As Double

        For y As Integer = 0 To Me.tbZ.Rows.Count - 1
            With Me.lvZ
                .Items.Add(tbZ.Rows(y)("id"))
                .Items(y).SubItems.Add(FormatNumber(tbZ.Rows(y)("cantidad")))
                .Items(y).SubItems.Add(tbZ.Rows(y)("concepto"))
                .Items(y).SubItems.Add(FormatNumber(tbZ.Rows(y)("precio")))
                total_n = tbZ.Rows(y)("total")
                .Items(y).SubItems.Add(FormatNumber(total_n))
                total += total_n
            End With
        Next

        ' Payments are not kept per product, so card is the day's card payments and the rest of
        ' the total counts as cash, as in the sales history.
        conectar()
        ' The connection is pointed at the company database so the unqualified table names in the
        ' query resolve there.
        conexionServidor.ChangeDatabase(bdEmpresaServer)
        ' Sums the card payments of every invoice on the date with a parameter for the date,
        ' without the numbered-invoice filter used elsewhere.
        Dim cmd As New MySqlCommand("SELECT SUM(ing_facturascobros.cobrado) FROM ing_facturas JOIN ing_facturascobros ON ing_facturas.id = ing_facturascobros.idfactura WHERE ing_facturas.fecha = @fecha AND ing_facturascobros.formaCobro = 'TARJETA'", conexionServidor)
        cmd.Parameters.AddWithValue("@fecha", f)
        Dim suma As Object = cmd.ExecuteScalar()
        conexionServidor.Close()
        ' SUM returns NULL when the date has no card payments, which becomes 0 here.
        Dim tarjeta As Double = If(IsDBNull(suma), 0, suma)

        ' Cash is whatever remains after card. For example, product sales of 100 with 30 paid by
        ' card show 70 as cash.
        lbEfectivo.Text = FormatNumber(total - tarjeta)
        lbTarjeta.Text = FormatNumber(tarjeta)
        lbTotal.Text = FormatNumber(total)
    End Sub

    ''' <summary>
    ''' The selected text must match one of these strings exactly. Any other text leaves the list
    ''' and labels as they were.
    ''' </summary>
    Private Sub txtTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtTipo.SelectedIndexChanged
        Select Case Me.txtTipo.Text
            Case "Ventas por factura"
                VentasFactura()
            Case "Ventas por personal"
                ventasPersonal()
            Case "Ventas por salones"
                ventasSalones()
            Case "Ventas por productos"
                ventasProductos()
        End Select
    End Sub

    ''' <summary>
    ''' Prints the loaded report by passing tbZ and the already formatted label texts to the
    ''' matching modVentas routine. The choice is made from the same report names used to load the
    ''' report.
    ''' </summary>
    Private Sub btnImprimirHistorial_Click(sender As Object, e As EventArgs) Handles btnImprimirHistorial.Click
        Select Case Me.txtTipo.Text
            Case "Ventas por factura"
                modVentas.imprimirZFactura(Me.tbZ, Me.txtFecha.Text, Me.lbTarjeta.Text, Me.lbEfectivo.Text, Me.lbTotal.Text)
            Case "Ventas por personal"
                modVentas.imprimirZPersonal(Me.tbZ, Me.txtFecha.Text, Me.lbTarjeta.Text, Me.lbEfectivo.Text, Me.lbTotal.Text)
            Case "Ventas por salones"
                modVentas.imprimirZSalones(Me.tbZ, Me.txtFecha.Text, Me.lbTarjeta.Text, Me.lbEfectivo.Text, Me.lbTotal.Text)
            Case "Ventas por productos"
                modVentas.imprimirZProductos(Me.tbZ, Me.txtFecha.Text, Me.lbTarjeta.Text, Me.lbEfectivo.Text, Me.lbTotal.Text)
        End Select
    End Sub

    ''' <summary>
    ''' Asks for a target file and writes the loaded report as a PDF through the matching modVentas
    ''' routine.
    ''' </summary>
    Private Sub btnFacturasPdf_Click(sender As Object, e As EventArgs) Handles btnFacturasPdf.Click
        With Me.sfdPdf
            'propiedaes del cuadro de dialogo.
            .Filter = "Archivos pdf (*.pdf)|*.pdf"
            .Title = "Seleccionar una archivo"

            'nombre por defecto.
            .FileName = Me.lbTitulo.Text.Replace(" ", "_") & "_" & Me.txtFecha.Text.Replace("/", "")

            'verifico si se ha seleccionado un documento.
            If .ShowDialog() = DialogResult.OK AndAlso Not Me.sfdPdf.FileName = "" Then
                Dim NF As String = Me.sfdPdf.FileName
                Select Case Me.txtTipo.Text
                    Case "Ventas por factura"
                        modVentas.pdfZFactura(Me.tbZ, Me.txtFecha.Text, Me.lbTarjeta.Text, Me.lbEfectivo.Text, Me.lbTotal.Text, NF)
                    Case "Ventas por personal"
                        modVentas.pdfZPersonal(Me.tbZ, Me.txtFecha.Text, Me.lbTarjeta.Text, Me.lbEfectivo.Text, Me.lbTotal.Text, NF)
                    Case "Ventas por salones"
                        modVentas.pdfZSalones(Me.tbZ, Me.txtFecha.Text, Me.lbTarjeta.Text, Me.lbEfectivo.Text, Me.lbTotal.Text, NF)
                    Case "Ventas por productos"
                        modVentas.pdfZProductos(Me.tbZ, Me.txtFecha.Text, Me.lbTarjeta.Text, Me.lbEfectivo.Text, Me.lbTotal.Text, NF)
                End Select
            End If
        End With
    End Sub

    Private Sub frmZ_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
