''' <summary>
''' Runs a polling loop that prints pending order slips and bill tickets from the MySQL database.
''' Each cycle first looks for table invoices whose lines have a quantity that differs from the
''' printed quantity. It then handles invoices flagged for a bill ticket and, when enabled, takeaway
''' orders. Pending lines are grouped by printer, one report is printed per printer, and the printed
''' quantity is written back only after a successful print. Every method opens its own connection
''' from the shared connection string, and the loop reads the global control and company rows on
''' each cycle.
''' </summary>
Module modComandas
    ''' <summary>
    ''' Default-printer settings created once when the module is initialized. imprimirTiket prints
    ''' bill tickets to its PrinterName, while the slip methods fall back to a freshly created
    ''' PrinterSettings instead.
    ''' </summary>
    Private impresorapredeterminada As New System.Drawing.Printing.PrinterSettings()
    '
    Private connStr As String = "Server=" & modConexionServer.SERVIDORSERVIDOR & ";Uid=" & modConexionServer.USUARIOSERVIDOR & ";Pwd=" & modConexionServer.CONTRASEÑASERVIDOR & ";Port=" & modConexionServer.PUERTODB & ";Database=" & modConexionServer.bdEmpresaServer & ";old guids=true;Charset=utf8mb4;Connection Timeout=60;"
    '
    Friend Sub comandaRecibida()
        ' Only the maestro check below leaves this loop. It blocks the calling thread and wakes
        ' every 5 seconds.
        While True
            Try
                ' Re-evaluated on every cycle, so clearing the maestro flag in the control row
                ' stops the loop at the start of the next cycle.
                If RWCONTROL("maestro") = False Then
                    Exit Sub
                End If
                '
                comprobarComandaRecibida()
                ' Runs after table slips in the same cycle. It does nothing unless this machine's
                ' server setting is localhost.
                comprobarSolicitudCuenta()
                ' Takeaway orders are polled only while the company row has pedidos_llevar
                ' enabled, and the flag is read again on each cycle.
                If RWEMPRESA("pedidos_llevar") = True Then
                    comprobarPedidoLlevar()
                End If
            Catch ex As Exception
                ' Any exception from the three checks ends that cycle's work early and is only
                ' logged. The sleep still runs and the next cycle retries, so work left unmarked
                ' in the database is picked up again.
                Console.WriteLine("Error en el ciclo de comandas: " & ex.Message)
            End Try
            '
            System.Threading.Thread.Sleep(5000)
        End While
    End Sub
    '
    Private Sub comprobarPedidoLlevar()
        ' Collects one row per invoice linked to a takeaway order that still has lines with more
        ' ordered than printed, then hands each invoice to facturaPedido.
        Dim tbFacturas As New DataTable
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
            conn.Open()
            ' The inner joins mean only invoices with a pedido and a staff member are found. The
            ' strict cantidad>impresos test ignores lines whose printed count exceeds the
            ' quantity, unlike the table-order query. GROUP BY collapses the matching lines to one
            ' row per invoice, with fecha and hora taken from the pedido.
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT " &
                                                                 "ing_facturas.id, " &
                                                                 "ing_pedidos.fecha, " &
                                                                 "ing_pedidos.hora, " &
                                                                 "ing_pedidos.nombre nombrePedido, " &
                                                                 "rrhh_personal.nombre personal, " &
                                                                 "ing_pedidos.comentarios " &
                                                                 "FROM ing_pedidos " &
                                                                 "JOIN ing_facturas ON ing_pedidos.id=ing_facturas.idpedido " &
                                                                 "JOIN ing_facturaspartidas ON ing_facturas.id=ing_facturaspartidas.idfactura " &
                                                                 "JOIN rrhh_personal ON ing_facturas.idpersonal=rrhh_personal.id " &
                                                                 "WHERE ing_facturaspartidas.cantidad>ing_facturaspartidas.impresos " &
                                                                 "GROUP BY ing_facturas.id", conn)
                Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                    da.Fill(tbFacturas)
                End Using
            End Using
        End Using
        '
        For i As Integer = 0 To tbFacturas.Rows.Count - 1
            Dim rwFactura As DataRow = tbFacturas.Rows(i)
            ' Invoices are processed one after another, and an exception here aborts the rest of
            ' this cycle's takeaway invoices.
            facturaPedido(rwFactura)
        Next
    End Sub
    '
    Private Sub facturaPedido(rwFactura As DataRow)
        ' Loads the pending lines of one takeaway invoice, prints one slip per printer, and marks
        ' the lines of each successfully printed slip as fully printed.
        Dim tbPartidas As New DataTable
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
            conn.Open()
            ' The first branch routes every pending line to its product group's printer, and the
            ' second adds a copy of the line for the product's own printer when one is set. A
            ' product in group printer A with its own printer B therefore yields two rows with the
            ' same id and appears on both slips. cantidad is the unprinted remainder: ordered 3
            ' and printed 1 gives 2 on the slip. Lines flagged impresion_en_proceso are left out.
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT 
                ing_facturaspartidas.id, 
                ing_facturaspartidas.cantidad AS cantidadOriginal, 
                (ing_facturaspartidas.cantidad - ing_facturaspartidas.impresos) AS cantidad, 
                alm_productos.concepto, 
                ing_facturaspartidas.comentarios, 
                alm_grupos.impresora,
                alm_tiempos.concepto tiempo,
                alm_tiempos.orden    
            FROM ing_facturaspartidas 
            JOIN alm_productos ON ing_facturaspartidas.idProducto = alm_productos.id 
            JOIN alm_grupos ON alm_productos.idgrupo = alm_grupos.id 
            LEFT JOIN alm_tiempos ON ing_facturaspartidas.tiempo=alm_tiempos.orden
            WHERE ing_facturaspartidas.idfactura = @idFactura  
              AND ing_facturaspartidas.cantidad <> ing_facturaspartidas.impresos 
              AND (ing_facturaspartidas.impresion_en_proceso = 0 OR ing_facturaspartidas.impresion_en_proceso IS NULL)
            UNION ALL
            SELECT 
                ing_facturaspartidas.id, 
                ing_facturaspartidas.cantidad AS cantidadOriginal, 
                (ing_facturaspartidas.cantidad - ing_facturaspartidas.impresos) AS cantidad, 
                alm_productos.concepto, 
                ing_facturaspartidas.comentarios, 
                alm_productos.impresora,
                alm_tiempos.concepto tiempo,
                alm_tiempos.orden
            FROM ing_facturaspartidas 
            JOIN alm_productos ON ing_facturaspartidas.idProducto = alm_productos.id 
            LEFT JOIN alm_tiempos ON ing_facturaspartidas.tiempo=alm_tiempos.orden
            WHERE ing_facturaspartidas.idfactura = @idFactura 
              AND ing_facturaspartidas.cantidad <> ing_facturaspartidas.impresos 
              AND (ing_facturaspartidas.impresion_en_proceso = 0 OR ing_facturaspartidas.impresion_en_proceso IS NULL) 
              AND alm_productos.impresora <> ''
            ORDER BY id, orden", conn)

                ' Both SELECTs of the UNION share this single named parameter.
                cmd.Parameters.AddWithValue("@idFactura", rwFactura("id"))

                Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                    da.Fill(tbPartidas)
                End Using
            End Using
        End Using
        ' Lines whose printer is empty or null produce no printer entry, so they are never printed
        ' or marked here and remain pending.
        Dim tbImpresoras As DataTable = ObtenerImpresorasUnicas(tbPartidas)
        '
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
            conn.Open()

            ' The same connection is reused for all the per-printer updates of this invoice.
            For i As Integer = 0 To tbImpresoras.Rows.Count - 1
                Dim impresora As String = tbImpresoras.Rows(i)("impresora").ToString()
                Dim dv As New DataView(tbPartidas)
                ' Single quotes in the printer name are doubled so the DataView filter expression
                ' stays a valid string literal for names that contain an apostrophe.
                dv.RowFilter = $"impresora = '{impresora.Replace("'", "''")}'"
                Dim tbPartidasFiltradas As DataTable = dv.ToTable()

                ' Returns True if the slip printed on either the named printer or the default one.
                ' False leaves the lines untouched, so the next cycle prints them again.
                Dim imprimir = imprimirPedidoTiempos(rwFactura, tbPartidasFiltradas, impresora)
                If imprimir Then
                    For j As Integer = 0 To tbPartidasFiltradas.Rows.Count - 1
                        ' impresos is set to the quantity read before printing rather than
                        ' incremented. A line listed under both a group and a product printer is
                        ' therefore written with the same value twice.
                        Using cmd As New MySql.Data.MySqlClient.MySqlCommand("UPDATE ing_facturaspartidas SET impresos = @cantidadOriginal WHERE id = @id", conn)
                            cmd.Parameters.AddWithValue("@cantidadOriginal", tbPartidasFiltradas.Rows(j)("cantidadOriginal"))
                            cmd.Parameters.AddWithValue("@id", tbPartidasFiltradas.Rows(j)("id"))
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                End If
            Next
        End Using
    End Sub

    Private Function imprimirPedido(rwFactura As DataRow, tbPartidas As DataTable, impresora As String) As Boolean
        Dim resultado As Boolean = False
        '
        Dim impresoraPredeterminada As String = (New System.Drawing.Printing.PrinterSettings()).PrinterName

        Dim report As New rptPedido

        Try
            report.SetDataSource(tbPartidas)

            report.SetParameterValue("prmNombre", rwFactura("nombrePedido"))
            report.SetParameterValue("prmPersonal", rwFactura("personal"))
            report.SetParameterValue("prmHora", rwFactura("hora"))
            report.SetParameterValue("prmComentarios", rwFactura("comentarios"))

            If Not String.IsNullOrEmpty(impresora) Then
                report.PrintOptions.PrinterName = impresora
            Else
                Throw New Exception("Impresora no especificada.")
            End If

            report.PrintToPrinter(1, False, 0, 0)
            resultado = True

        Catch ex As Exception
            resultado = False
            Try
                Console.WriteLine("Error al configurar la impresora: " & ex.Message)
                report.PrintOptions.PrinterName = impresoraPredeterminada
                Console.WriteLine("Usando impresora predeterminada: " & impresoraPredeterminada)
                report.PrintToPrinter(1, False, 0, 0)
                resultado = True

            Catch ex2 As Exception
                Console.WriteLine("Error al imprimir en la impresora predeterminada: " & ex2.Message)
            End Try
        Finally
            report.Close()
            report.Dispose()
        End Try

        Return resultado
    End Function
    '
    Private Sub comprobarSolicitudCuenta()
        'ESTA PARTE HACE COSAS SOLO EN EL PC CAJA
        If SERVIDORSERVIDOR <> "localhost" Then
            ' Bill tickets are handled only where the server setting equals localhost, so one
            ' machine does the numbering and printing.
            Exit Sub
        End If
        '
        Dim tbFacturasSolicitadas As New DataTable
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
            conn.Open()
            ' imprimir = TRUE is the request flag for a bill, and it is cleared at the end of each
            ' invoice's handling below.
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT * FROM ing_facturas WHERE imprimir = TRUE", conn)
                Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                    da.Fill(tbFacturasSolicitadas)
                End Using
            End Using
        End Using
        '
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
            conn.Open()
            ' Invoices in the snapshot are handled in order over one shared connection.
            For Each rwFacturaSolicitada As DataRow In tbFacturasSolicitadas.Rows
                'APROVECHAMOS PARA DARLE NÚMERO A LA FACTURA
                Dim idFactura As Integer = Convert.ToInt32(rwFacturaSolicitada("id"))
                Dim idMesa As Integer = Convert.ToInt32(rwFacturaSolicitada("idmesa"))
                ' A non-zero numero in the snapshot is kept, so an invoice that is requested again
                ' keeps its number.
                Dim numero As Integer = numeroFactura(rwFacturaSolicitada)
                '
                Using cmd As New MySql.Data.MySqlClient.MySqlCommand("UPDATE ing_facturas SET numero = @numero WHERE id = @id", conn)
                    ' The number is written before the next invoice is numbered, so the next MAX
                    ' includes it. Two requests in the same cycle and year therefore get
                    ' consecutive numbers, for example 42 then 43.
                    cmd.Parameters.AddWithValue("@numero", numero)
                    cmd.Parameters.AddWithValue("@id", idFactura)
                    cmd.ExecuteNonQuery()
                End Using
                '
                Using cmd As New MySql.Data.MySqlClient.MySqlCommand("UPDATE lcl_mesas SET estado = 'CUENTA', idFactura = @idFactura WHERE id = @idMesa", conn)
                    ' Puts the invoice's table into the CUENTA state and links the table to this
                    ' invoice.
                    cmd.Parameters.AddWithValue("@idFactura", idFactura)
                    cmd.Parameters.AddWithValue("@idMesa", idMesa)
                    cmd.ExecuteNonQuery()
                End Using
                '
                'AQUÍ IMPRIME EL TICKET DE CUENTA
                Dim rwFacturaCompleta As DataRow = Nothing
                Dim tbFacturaCompleta As New DataTable
                ' Reloads the invoice so the ticket sees the number just written. The LEFT JOIN
                ' keeps invoices without a payment, with formaCobro null, and if several payment
                ' rows exist only the first row is used.
                Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT ing_facturas.*, ing_facturascobros.formaCobro FROM ing_facturas LEFT JOIN ing_facturascobros ON ing_facturas.id=ing_facturascobros.idfactura WHERE ing_facturas.id = @id", conn)
                    cmd.Parameters.AddWithValue("@id", idFactura)
                    Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                        da.Fill(tbFacturaCompleta)
                    End Using
                End Using
                If tbFacturaCompleta.Rows.Count > 0 Then
                    rwFacturaCompleta = tbFacturaCompleta.Rows(0)
                    ' Printing happens before the flag is cleared. If it throws, the exception
                    ' leaves this method, imprimir stays TRUE, and the next cycle repeats the
                    ' whole request with the number already assigned.
                    imprimirTiket(rwFacturaCompleta)
                End If
                '
                Using cmd As New MySql.Data.MySqlClient.MySqlCommand("UPDATE ing_facturas SET imprimir = FALSE WHERE id = @id", conn)
                    ' Clearing the flag last marks the request done only after numbering, the
                    ' table update and ticket printing have all completed.
                    cmd.Parameters.AddWithValue("@id", idFactura)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Builds and prints the bill ticket for one invoice: its lines, optional table and client, VAT
    ''' breakdown and company header. It then, for one company only, sends the sale on.
    ''' </summary>
    Private Sub imprimirTiket(rwFactura As DataRow)
        'PARTIDAS, TOTALES DE IVA, MESA, CLIENTE
        Dim tbPartidas As New DataTable
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
            conn.Open()
            ' total is computed per line as cantidad times precio. This table feeds the report
            ' body and is also passed to sincronizarVentas.
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT ing_facturaspartidas.id, " &
                                                                 " ing_facturaspartidas.idProducto, ing_facturaspartidas.cantidad, " &
                                                                 "alm_productos.concepto, ing_facturaspartidas.precio, " &
                                                                 "(ing_facturaspartidas.cantidad*ing_facturaspartidas.precio) total " &
                                                                 "FROM ing_facturaspartidas JOIN alm_productos ON ing_facturaspartidas.idProducto=alm_productos.id " &
                                                                 "WHERE ing_facturaspartidas.idfactura=@idFactura", conn)
                cmd.Parameters.AddWithValue("@idFactura", rwFactura("id"))
                Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                    da.Fill(tbPartidas)
                End Using
            End Using
        End Using
        'SALÓN Y MESA
        Dim rwMesa As DataRow
        ' Table details are fetched only when idmesa is non-zero. With 0, rwMesa stays Nothing and
        ' the ticket prints an empty salon/table line.
        If rwFactura("idmesa") <> 0 Then
            Dim tbMesas As New DataTable
            Using conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
                conn.Open()
                Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT " &
                                                                     "lcl_mesas.id, " &
                                                                     "lcl_salones.nombre salon, " &
                                                                     "lcl_mesas.nombre mesa" & vbCrLf &
                                                                     "FROM lcl_mesas JOIN lcl_salones ON lcl_mesas.idsalon=lcl_salones.id " &
                                                                     "WHERE lcl_mesas.id=@idMesa", conn)
                    cmd.Parameters.AddWithValue("@idMesa", rwFactura("idmesa"))
                    Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                        da.Fill(tbMesas)
                    End Using
                End Using
            End Using
            ' Takes the first row of a query filtered by the table's id.
            rwMesa = tbMesas.Rows(0)
        End If
        'DATOS DEL CLIENTE
        Dim rwCliente As DataRow = Nothing
        ' A non-zero idcliente selects, further down, the invoice layout that carries client data.
        If rwFactura("idcliente") <> 0 Then
            Dim tbClientes As New DataTable
            Using conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
                conn.Open()
                Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT * FROM ing_clientes WHERE id=@idCliente", conn)
                    cmd.Parameters.AddWithValue("@idCliente", rwFactura("idcliente"))
                    Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                        da.Fill(tbClientes)
                    End Using
                End Using
            End Using
            ' Takes the first row of a query filtered by the client's id.
            rwCliente = tbClientes.Rows(0)
        End If
        'BASE, IVA Y TOTAL POR PORCENTAJE DE IVA
        Dim tbIvas As New DataTable
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
            conn.Open()
            ' Groups the lines by VAT rate and derives the base from the VAT-inclusive totals.
            ' Lines totalling 121 at iva 21 give base 121/1.21 = 100, cuotaIva 100*0.21 = 21 and
            ' total 121. Rows come out in ascending rate order.
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT (SUM(total)/(iva/100+1)) base, iva, ((SUM(total)/(iva/100+1))*iva/100) cuotaIva, SUM(total) total
FROM ing_facturaspartidas WHERE idfactura=@idFactura 
GROUP BY iva ORDER BY ing_facturaspartidas.iva ASC", conn)
                cmd.Parameters.AddWithValue("@idFactura", rwFactura("id"))
                Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                    da.Fill(tbIvas)
                End Using
            End Using
        End Using
        'DATOS EMPRESA
        Dim nombreComercial As String = RWEMPRESA("nombrecomercial")
        ' Trim removes the extra spaces left when apellido1 or apellido2 is empty.
        Dim nombre As String = (RWEMPRESA("nombre") & " " & RWEMPRESA("apellido1") & " " & RWEMPRESA("apellido2")).ToString.Trim
        Dim direccion As String = ""
        ' Each non-empty part is appended with a trailing space, so parts are separated by one
        ' space and the text ends with one.
        If RWEMPRESA("via") <> "" Then direccion &= RWEMPRESA("via") & " "
        If RWEMPRESA("direccion") <> "" Then direccion &= RWEMPRESA("direccion") & " "
        If RWEMPRESA("numero") <> "" Then direccion &= RWEMPRESA("numero") & " "
        If RWEMPRESA("escalera") <> "" Then direccion &= RWEMPRESA("escalera") & " "
        If RWEMPRESA("piso") <> "" Then direccion &= RWEMPRESA("piso") & " "
        If RWEMPRESA("puerta") <> "" Then direccion &= RWEMPRESA("puerta") & " "
        Dim poblacion As String = ""
        If RWEMPRESA("codigopostal") <> "" Then poblacion &= RWEMPRESA("codigopostal") & " "
        If RWEMPRESA("poblacion") <> "" Then poblacion &= RWEMPRESA("poblacion") & " "
        ' The province is wrapped in parentheses after the postal code and town.
        If RWEMPRESA("provincia") <> "" Then poblacion &= "(" & RWEMPRESA("provincia") & ") "
        Dim contacto As String = ""
        If RWEMPRESA("telefono") <> "" Then contacto &= "Tlf.: " & RWEMPRESA("telefono") & " "
        If RWEMPRESA("email") <> "" Then contacto &= "Email: " & RWEMPRESA("email") & " "
        Dim nif As String = RWEMPRESA("cif")
        'NÚMERO DE FACTURA, FECHA E IMPORTES
        Dim numero As String = rwFactura("numero")
        ' fecha and hora are converted to text implicitly here and passed to the report as
        ' strings.
        Dim fechaFactura As String = rwFactura("fecha")
        Dim horaFactura As String = rwFactura("hora")
        '
        Dim report
        ' report has no declared type, so the same member calls reach either report class through
        ' late binding. Without a client the plain layout is used; with one, the layout that takes
        ' the client parameters.
        If IsNothing(rwCliente) Then
            report = New rptFactura()
            report.SetDataSource(tbPartidas)
            ' The VAT table feeds the subTotalesFactura subreport, while the lines feed the main
            ' report.
            report.Subreports("subTotalesFactura").SetDataSource(tbIvas)
        Else
            report = New rptFacturaDatos()
            report.SetDataSource(tbPartidas)
            report.Subreports("subTotalesFactura").SetDataSource(tbIvas)
            '
            report.SetParameterValue("prmNombreCliente", (rwCliente("nombre") & " " & rwCliente("apellido1") & " " & rwCliente("apellido2")).ToString.Trim)
            ' Each client address part is added only when it is neither null nor empty, with its
            ' own separator. Via V, direccion D, numero N, piso P and puerta Q give V D, N - PQ,
            ' and escalera E would add Esc:E before the floor.
            Dim direccionCliente As String = ""
            If Not IsDBNull(rwCliente("via")) Then
                If rwCliente("via") <> "" Then direccionCliente = rwCliente("via")
            End If
            If Not IsDBNull(rwCliente("direccion")) Then
                If rwCliente("direccion") <> "" Then direccionCliente &= " " & rwCliente("direccion")
            End If
            If Not IsDBNull(rwCliente("numero")) Then
                If rwCliente("numero") <> "" Then direccionCliente &= ", " & rwCliente("numero")
            End If
            If Not IsDBNull(rwCliente("escalera")) Then
                If rwCliente("escalera") <> "" Then direccionCliente &= " Esc:" & rwCliente("escalera")
            End If
            If Not IsDBNull(rwCliente("piso")) Then
                If rwCliente("piso") <> "" Then direccionCliente &= " - " & rwCliente("piso")
            End If
            If Not IsDBNull(rwCliente("puerta")) Then
                If rwCliente("puerta") <> "" Then direccionCliente &= rwCliente("puerta")
            End If
            report.SetParameterValue("prmDireccionCliente", direccionCliente)
            Dim poblacionCliente As String = ""
            ' The town line follows the same rule: postal code C, town T and province R give C T
            ' (R).
            If Not IsDBNull(rwCliente("codigopostal")) Then
                If rwCliente("codigopostal") <> "" Then poblacionCliente = rwCliente("codigopostal")
            End If
            If Not IsDBNull(rwCliente("poblacion")) Then
                If rwCliente("poblacion") <> "" Then poblacionCliente &= " " & rwCliente("poblacion")
            End If
            If Not IsDBNull(rwCliente("provincia")) Then
                If rwCliente("provincia") <> "" Then poblacionCliente &= " (" & rwCliente("provincia") & ")"
            End If
            report.SetParameterValue("prmPoblacionCliente", poblacionCliente)
            ' The client's tax id is prefixed with CIF:, while the company's on prmCif is prefixed
            ' with N.I.F.:.
            report.SetParameterValue("prmCifCliente", "CIF: " & rwCliente("cif"))
        End If
        '
        report.SetParameterValue("prmNombreComercial", nombreComercial)
        report.SetParameterValue("prmNombre", nombre)
        report.SetParameterValue("prmDireccion", direccion)
        report.SetParameterValue("prmPoblacion", poblacion)
        report.SetParameterValue("prmContacto", contacto)
        report.SetParameterValue("prmCif", "N.I.F.:" & RWEMPRESA("cif"))
        report.SetParameterValue("prmNumero", numero)
        ' The time is placed before the date in this parameter.
        report.SetParameterValue("prmFechaHora", horaFactura & " " & fechaFactura)
        ' rwMesa is set only when the invoice has a table; otherwise the parameter gets an empty
        ' string.
        If Not IsNothing(rwMesa) Then
            report.SetParameterValue("prmSalonMesa", "Salon: " & rwMesa("salon") & "  Mesa: " & rwMesa("mesa"))
        Else
            report.SetParameterValue("prmSalonMesa", "")
        End If
        ' The total parameter belongs to the subreport. It is taken from the invoice's importe
        ' column and formatted with FormatNumber, not summed from the lines.
        report.SetParameterValue("prmTotal", FormatNumber(rwFactura("importe")), "subTotalesFactura")
        ' Bill tickets go straight to the module's default printer, with no fallback path like the
        ' slip methods have.
        report.PrintOptions.PrinterName = impresorapredeterminada.PrinterName
        report.PrintToPrinter(1, False, 0, 0)
        report.Close()
        report.Dispose()
        '
        If RWEMPRESA("cif") = "B00000000" Then
            ' Runs only for one specific company tax id, after the ticket has printed and the
            ' report is released. It reuses the invoice row, lines and VAT table loaded above.
            sincronizarVentas("YOUR_HADDOCK_CLIENT_ID", "YOUR_HADDOCK_CLIENT_SECRET", "YOUR_HADDOCK_BASIC_AUTH",
                          rwFactura, tbPartidas, tbIvas)
        End If
    End Sub
    '
    Private Function numeroFactura(rwFactura As DataRow) As Integer
        ' Returns the invoice's existing number when it is non-zero. Only a 0 triggers generation
        ' of a new one.
        Dim res As Integer = Convert.ToInt32(rwFactura("numero"))
        '
        If res = 0 Then
            Dim fechaFactura As Date = Convert.ToDateTime(rwFactura("fecha"))
            ' Generar rango de fechas para el año actual
            Dim fechaInicio As String = New Date(fechaFactura.Year, 1, 1).ToString("yyyy-MM-dd")
            Dim fechaFin As String = New Date(fechaFactura.Year, 12, 31).ToString("yyyy-MM-dd")
            '
            ' Obtener el último número de factura
            Dim sql As String = "SELECT MAX(numero) FROM ing_facturas WHERE fecha BETWEEN @inicio AND @fin AND serie = ''"
            ' Only invoices with an empty serie count, so numbering for that series restarts at 1
            ' each year.
            Dim ultimoNumero As Object = Nothing
            '
            Using conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
                conn.Open()
                Using cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
                    cmd.Parameters.AddWithValue("@inicio", fechaInicio)
                    cmd.Parameters.AddWithValue("@fin", fechaFin)
                    ultimoNumero = cmd.ExecuteScalar()
                End Using
            End Using
            '
            If Not IsDBNull(ultimoNumero) AndAlso ultimoNumero IsNot Nothing Then
                ' MAX returns NULL when no invoice of that year and series exists, which gives 1.
                ' A maximum of 41 gives 42.
                res = Convert.ToInt32(ultimoNumero) + 1
            Else
                res = 1
            End If
            '
        End If
        '
        Return res
    End Function
    '
    Private Sub comprobarComandaRecibida()
        ' Collects one row per table-linked invoice that has any line whose quantity differs from
        ' the printed quantity, then passes each invoice to facturaComanda.
        Dim tbFacturas As New DataTable
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
            conn.Open()
            ' The <> test also catches lines reduced after printing, so reductions produce slips
            ' too. All joins are inner, so invoices without a table, salon or staff member are not
            ' found.
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT " &
                                                                 "ing_facturas.id, " &
                                                                 "ing_facturas.fecha, " &
                                                                 "ing_facturas.hora, " &
                                                                 "lcl_salones.nombre salon, " &
                                                                 "lcl_mesas.nombre mesa, " &
                                                                 "rrhh_personal.nombre personal " &
                                                                 "FROM lcl_mesas " &
                                                                 "JOIN ing_facturas ON lcl_mesas.id=ing_facturas.idmesa " &
                                                                 "JOIN ing_facturaspartidas ON ing_facturas.id=ing_facturaspartidas.idfactura " &
                                                                 "JOIN rrhh_personal ON ing_facturas.idpersonal=rrhh_personal.id " &
                                                                 "JOIN lcl_salones ON lcl_mesas.idsalon=lcl_salones.id " &
                                                                 "WHERE ing_facturaspartidas.cantidad<>ing_facturaspartidas.impresos " &
                                                                 "GROUP BY ing_facturas.id", conn)
                Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                    da.Fill(tbFacturas)
                End Using
            End Using
        End Using
        '
        For i As Integer = 0 To tbFacturas.Rows.Count - 1
            Dim rwFactura As DataRow = tbFacturas.Rows(i)
            ' Invoices are handled one after another, and an exception aborts the rest of this
            ' cycle's table orders.
            facturaComanda(rwFactura)
        Next
    End Sub
    '
    Private Sub facturaComanda(rwFactura As DataRow)
        ' Works like facturaPedido, but guards each line with impresion_en_proceso while printing.
        ' It also deletes lines whose quantity has been set to zero once their slip prints.
        Dim tbPartidas As New DataTable
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
            conn.Open()
            ' Uses the same two-branch query as the takeaway one: group-printer rows plus a
            ' duplicate row for a product's own printer. cantidad may be negative: ordered 2 and
            ' printed 3 gives -1 on the slip.
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT 
    ing_facturaspartidas.id, 
    ing_facturaspartidas.cantidad AS cantidadOriginal, 
    (ing_facturaspartidas.cantidad - ing_facturaspartidas.impresos) AS cantidad, 
    alm_productos.concepto, 
    ing_facturaspartidas.comentarios, 
    alm_grupos.impresora,
    alm_tiempos.concepto tiempo,
    alm_tiempos.orden
FROM ing_facturaspartidas 
JOIN alm_productos ON ing_facturaspartidas.idProducto = alm_productos.id 
JOIN alm_grupos ON alm_productos.idgrupo = alm_grupos.id 
LEFT JOIN alm_tiempos ON ing_facturaspartidas.tiempo=alm_tiempos.orden
WHERE ing_facturaspartidas.idfactura = @idFactura 
  AND ing_facturaspartidas.cantidad <> ing_facturaspartidas.impresos 
  AND (ing_facturaspartidas.impresion_en_proceso = 0 OR ing_facturaspartidas.impresion_en_proceso IS NULL)
UNION ALL
SELECT 
    ing_facturaspartidas.id, 
    ing_facturaspartidas.cantidad AS cantidadOriginal, 
    (ing_facturaspartidas.cantidad - ing_facturaspartidas.impresos) AS cantidad, 
    alm_productos.concepto, 
    ing_facturaspartidas.comentarios, 
    alm_productos.impresora,
    alm_tiempos.concepto tiempo,
    alm_tiempos.orden
FROM ing_facturaspartidas 
JOIN alm_productos ON ing_facturaspartidas.idProducto = alm_productos.id 
LEFT JOIN alm_tiempos ON ing_facturaspartidas.tiempo=alm_tiempos.orden
WHERE ing_facturaspartidas.idfactura = @idFactura 
  AND ing_facturaspartidas.cantidad <> ing_facturaspartidas.impresos 
  AND (ing_facturaspartidas.impresion_en_proceso = 0 OR ing_facturaspartidas.impresion_en_proceso IS NULL) 
  AND alm_productos.impresora <> ''
ORDER BY id, orden", conn)
                cmd.Parameters.AddWithValue("@idFactura", rwFactura("id"))

                Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                    da.Fill(tbPartidas)
                End Using
            End Using
        End Using
        ' Lines with no printer name are dropped here and stay pending.
        Dim tbImpresoras As DataTable = ObtenerImpresorasUnicas(tbPartidas)
        '
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
            conn.Open()

            For i As Integer = 0 To tbImpresoras.Rows.Count - 1
                Dim impresora As String = tbImpresoras.Rows(i)("impresora").ToString()
                Dim dv As New DataView(tbPartidas)
                dv.RowFilter = $"impresora = '{impresora.Replace("'", "''")}'"
                Dim tbPartidasFiltradas As DataTable = dv.ToTable()

                ' Sets the in-process flag only where it is still 0 or null. The pending-line
                ' query of later calls then skips these lines until the flag is released below.
                For j As Integer = 0 To tbPartidasFiltradas.Rows.Count - 1
                    Using cmd As New MySql.Data.MySqlClient.MySqlCommand("
                    UPDATE ing_facturaspartidas 
                    SET impresion_en_proceso = 1 
                    WHERE id = @id 
                      AND (impresion_en_proceso = 0 OR impresion_en_proceso IS NULL)", conn)
                        cmd.Parameters.AddWithValue("@id", tbPartidasFiltradas.Rows(j)("id"))
                        cmd.ExecuteNonQuery()
                    End Using
                Next

                ' Prints to the named printer, falling back to the default printer. True means one
                ' of the two attempts worked.
                Dim imprimir = imprimirComandaTiempos(rwFactura, tbPartidasFiltradas, impresora)
                If imprimir Then
                    For j As Integer = 0 To tbPartidasFiltradas.Rows.Count - 1
                        Dim id As Object = tbPartidasFiltradas.Rows(j)("id")
                        Dim cantidadOriginal As Decimal = Convert.ToDecimal(tbPartidasFiltradas.Rows(j)("cantidadOriginal"))

                        ' A line whose ordered quantity is now 0 has been fully cancelled. Once
                        ' its cancellation slip prints (ordered 0 and printed 2 shows -2), the
                        ' line is removed, and a later delete for the same id from another printer
                        ' affects no rows.
                        If cantidadOriginal = 0 Then
                            ' Eliminar el registro si cantidadOriginal es 0
                            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("DELETE FROM ing_facturaspartidas WHERE id = @id", conn)
                                cmd.Parameters.AddWithValue("@id", id)
                                cmd.ExecuteNonQuery()
                            End Using
                        Else
                            ' Actualizar el registro normalmente si cantidadOriginal no es 0
                            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("
                                UPDATE ing_facturaspartidas 
                                SET impresos = @cantidadOriginal, impresion_en_proceso = 0 
                                WHERE id = @id", conn)
                                ' Records everything ordered as printed and releases the
                                ' in-process flag in the same statement.
                                cmd.Parameters.AddWithValue("@cantidadOriginal", cantidadOriginal)
                                cmd.Parameters.AddWithValue("@id", id)
                                cmd.ExecuteNonQuery()
                            End Using

                        End If
                    Next
                Else
                    ' On print failure only the flag is released. impresos is left unchanged, so
                    ' the next cycle selects these lines again.
                    For j As Integer = 0 To tbPartidasFiltradas.Rows.Count - 1
                        Using cmd As New MySql.Data.MySqlClient.MySqlCommand("
                        UPDATE ing_facturaspartidas 
                        SET impresion_en_proceso = 0 
                        WHERE id = @id", conn)
                            cmd.Parameters.AddWithValue("@id", tbPartidasFiltradas.Rows(j)("id"))
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                End If
            Next
        End Using
    End Sub



    ''' <summary>
    ''' Returns a one-column table with each distinct non-empty printer name found in the lines. The
    ''' column is named Impresora but callers read it as impresora, which DataRow column lookup
    ''' resolves case-insensitively.
    ''' </summary>
    Friend Function ObtenerImpresorasUnicas(tbPartidas As DataTable) As DataTable
        ' Creamos un nuevo DataTable para almacenar solo las impresoras distintas
        Dim tbImpresoras As New DataTable()

        ' Definimos las columnas del DataTable
        tbImpresoras.Columns.Add("Impresora", GetType(String))

        ' Usamos LINQ para obtener las impresoras únicas y que no estén vacías
        Dim impresorasUnicas = tbPartidas.AsEnumerable() _
                                    .Select(Function(row) row.Field(Of String)("impresora")) _
                                    .Distinct() _
                                    .Where(Function(impresora) Not String.IsNullOrEmpty(impresora))

        ' Agregamos las impresoras únicas al nuevo DataTable
        For Each impresora As String In impresorasUnicas
            ' Field(Of String) yields Nothing for a null printer, and the Where after Distinct
            ' drops both null and empty names.
            tbImpresoras.Rows.Add(impresora)
        Next

        ' Retornamos el DataTable con las impresoras únicas
        Return tbImpresoras
    End Function

    Private Function imprimirComanda(rwFactura As DataRow, tbPartidas As DataTable, impresora As String) As Boolean
        Dim resultado As Boolean = False
        '
        Dim impresoraPredeterminada As String = (New System.Drawing.Printing.PrinterSettings()).PrinterName

        Dim report As New rptComanda

        Try
            report.SetDataSource(tbPartidas)

            report.SetParameterValue("prmSalon", "Salón: " & rwFactura("salon"))
            report.SetParameterValue("prmMesa", "Mesa: " & rwFactura("mesa"))
            report.SetParameterValue("prmPersonal", rwFactura("personal"))

            If Not String.IsNullOrEmpty(impresora) Then
                report.PrintOptions.PrinterName = impresora
            Else
                Throw New Exception("Impresora no especificada.")
            End If

            report.PrintToPrinter(1, False, 0, 0)
            resultado = True

        Catch ex As Exception
            resultado = False
            Try
                Console.WriteLine("Error al configurar la impresora: " & ex.Message)
                report.PrintOptions.PrinterName = impresoraPredeterminada
                Console.WriteLine("Usando impresora predeterminada: " & impresoraPredeterminada)
                report.PrintToPrinter(1, False, 0, 0)
                resultado = True

            Catch ex2 As Exception
                Console.WriteLine("Error al imprimir en la impresora predeterminada: " & ex2.Message)
            End Try
        Finally
            report.Close()
            report.Dispose()
        End Try

        Return resultado
    End Function
    '
    Private Function imprimirComandaTiempos(rwFactura As DataRow, tbPartidas As DataTable, impresora As String) As Boolean
        ' Prints a table-order slip listing the lines with their course, and reports whether any
        ' printer accepted it.
        Dim resultado As Boolean = False
        '
        Dim impresoraPredeterminada As String = (New System.Drawing.Printing.PrinterSettings()).PrinterName

        ' The report is created outside the Try so the Finally block can always close and dispose
        ' it.
        Dim report As New rptComandaTiempos

        Try
            report.SetDataSource(tbPartidas)

            ' rwFactura must carry the salon, mesa and personal columns selected by
            ' comprobarComandaRecibida.
            report.SetParameterValue("prmSalon", "Salón: " & rwFactura("salon"))
            report.SetParameterValue("prmMesa", "Mesa: " & rwFactura("mesa"))
            report.SetParameterValue("prmPersonal", rwFactura("personal"))

            ' An empty printer name is turned into an exception, so it takes the same fallback
            ' path as a failing printer.
            If Not String.IsNullOrEmpty(impresora) Then
                report.PrintOptions.PrinterName = impresora
            Else
                Throw New Exception("Impresora no especificada.")
            End If

            ' Prints one uncollated copy; start and end page 0 print every page.
            report.PrintToPrinter(1, False, 0, 0)
            resultado = True

        Catch ex As Exception
            resultado = False
            Try
                Console.WriteLine("Error al configurar la impresora: " & ex.Message)
                ' Any exception in the Try, including one raised while setting data or parameters,
                ' leads to a second attempt on the default printer read when this method started.
                report.PrintOptions.PrinterName = impresoraPredeterminada
                Console.WriteLine("Usando impresora predeterminada: " & impresoraPredeterminada)
                report.PrintToPrinter(1, False, 0, 0)
                resultado = True

            Catch ex2 As Exception
                Console.WriteLine("Error al imprimir en la impresora predeterminada: " & ex2.Message)
            End Try
        Finally
            ' Runs after both success and failure, releasing the report whichever printer was
            ' used.
            report.Close()
            report.Dispose()
        End Try

        Return resultado
    End Function

    ''' <summary>
    ''' Prints a takeaway slip for one printer using the pedido's name, staff member, date, time and
    ''' comments. Returns True if the named or the default printer accepted it.
    ''' </summary>
    Private Function imprimirPedidoTiempos(rwFactura As DataRow, tbPartidas As DataTable, impresora As String) As Boolean
        Dim resultado As Boolean = False
        '
        Dim impresoraPredeterminada As String = (New System.Drawing.Printing.PrinterSettings()).PrinterName

        Dim report As New rptPedidoTiempos

        Try
            report.SetDataSource(tbPartidas)

            report.SetParameterValue("prmNombre", rwFactura("nombrePedido"))
            report.SetParameterValue("prmPersonal", rwFactura("personal"))
            ' fecha and hora here come from the pedido row selected in comprobarPedidoLlevar.
            report.SetParameterValue("prmFecha", rwFactura("fecha"))
            report.SetParameterValue("prmHora", rwFactura("hora"))
            report.SetParameterValue("prmComentarios", rwFactura("comentarios"))

            If Not String.IsNullOrEmpty(impresora) Then
                report.PrintOptions.PrinterName = impresora
            Else
                Throw New Exception("Impresora no especificada.")
            End If

            report.PrintToPrinter(1, False, 0, 0)
            resultado = True

        Catch ex As Exception
            resultado = False
            Try
                Console.WriteLine("Error al configurar la impresora: " & ex.Message)
                report.PrintOptions.PrinterName = impresoraPredeterminada
                Console.WriteLine("Usando impresora predeterminada: " & impresoraPredeterminada)
                ' The method returns False only if this second attempt also throws, leaving the
                ' lines for the next cycle.
                report.PrintToPrinter(1, False, 0, 0)
                resultado = True

            Catch ex2 As Exception
                Console.WriteLine("Error al imprimir en la impresora predeterminada: " & ex2.Message)
            End Try
        Finally
            report.Close()
            report.Dispose()
        End Try

        Return resultado
    End Function

End Module
