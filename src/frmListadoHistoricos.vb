''' <summary>
''' Lists, per day between two dates, the invoices that have a number and no series, splitting each
''' day's total into a card part and the rest, and can print it, save it as PDF or open a day's
''' detail. Leaving either date box reformats it and calls cargarInforme, which refills tbHistorico,
''' the list and the three total labels. The print and PDF handlers reuse that table and those
''' labels, so they show the last successful load. Ctrl+N renumbers one year's invoices and then
''' reloads.
''' </summary>
Public Class frmListadoHistoricos

    ''' <summary>
    ''' Result of the last load, shared with the print and PDF handlers; it stays Nothing until both
    ''' dates are valid once.
    ''' </summary>
    Dim tbHistorico As DataTable

    Friend Sub cargarInforme()

        ' CDate throws when the text is empty or not a date, so then the listing stays as it is.
        If Not IsDate(txtDesde.Text) OrElse Not IsDate(txtHasta.Text) Then Exit Sub
        Dim desde As String = formatoFechaDb(CDate(txtDesde.Text))
        Dim hasta As String = formatoFechaDb(CDate(txtHasta.Text))
        Dim sql As String
        ' Collections are summed per invoice in the subquery before the join, so an invoice with
        ' two collection rows still adds its importe only once to the day's total.
        sql = "SELECT 
  f.fecha,
  CONCAT('Desde la ', MIN(f.numero), ' a la ', MAX(f.numero)) AS concepto,
  SUM(f.importe) AS total,                          -- no se multiplica
  SUM(COALESCE(pc.tarjeta, 0))  AS tarjeta,
  SUM(COALESCE(pc.efectivo, 0)) AS efectivo
FROM ing_facturas AS f
LEFT JOIN (
  SELECT 
    idfactura,
    SUM(CASE WHEN formaCobro = 'TARJETA'  THEN COALESCE(cobrado,0) ELSE 0 END) AS tarjeta,
    SUM(CASE WHEN formaCobro = 'EFECTIVO' THEN COALESCE(cobrado,0) ELSE 0 END) AS efectivo
  FROM ing_facturascobros
  GROUP BY idfactura
) AS pc
  ON pc.idfactura = f.id
WHERE 
  f.numero <> 0
  AND f.serie = ''
  AND f.fecha BETWEEN '" & desde & "' AND '" & hasta & "'
GROUP BY f.fecha
ORDER BY f.fecha"
        tbHistorico = consultar(sql, bdEmpresaServer)
        lvHistorico.Items.Clear()

        ' Declared inside the Sub, so each load starts these running totals from zero.
        Dim efectivo, sumaTarjeta, sumaTotal As Double
        For i As Integer = 0 To tbHistorico.Rows.Count - 1
            Dim tarjeta, total, dif As Double
            ' The item text is the row index, so the date lands in SubItems(1), which the
            ' double-click handler reads.
            lvHistorico.Items.Add(i)
            lvHistorico.Items(i).SubItems.Add(tbHistorico.Rows(i)("fecha"))
            lvHistorico.Items(i).SubItems.Add(tbHistorico.Rows(i)("concepto"))
            tarjeta = 0.0
            If Not IsDBNull(tbHistorico.Rows(i)("tarjeta")) Then tarjeta = tbHistorico.Rows(i)("tarjeta")
            total = tbHistorico.Rows(i)("total")
            ' The non-card column is derived, not taken from the query's efectivo: a total of 100
            ' with 30 by card shows 70, whatever was recorded as cash.
            dif = total - tarjeta
            ' An empty string is still added for zero, so the card and total values stay in their
            ' own columns.
            If dif <> 0 Then lvHistorico.Items(i).SubItems.Add(FormatNumber(dif)) Else lvHistorico.Items(i).SubItems.Add("")
            If tarjeta <> 0 Then lvHistorico.Items(i).SubItems.Add(FormatNumber(tarjeta)) Else lvHistorico.Items(i).SubItems.Add("")
            lvHistorico.Items(i).SubItems.Add(FormatNumber(total))

            efectivo = efectivo + dif
            sumaTarjeta = sumaTarjeta + tarjeta
            sumaTotal = sumaTotal + total
        Next
        lbEfectivo.Text = FormatNumber(efectivo)
        lbTarjeta.Text = FormatNumber(sumaTarjeta)
        lbTotal.Text = FormatNumber(sumaTotal)


    End Sub


    Private Sub frmListadoHistoricos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub

    Private Sub btnImprimirHistorial_Click(sender As Object, e As EventArgs) Handles btnImprimirHistorial.Click
        imprimirListadoHistorial(tbHistorico, txtDesde.Text, txtHasta.Text, lbTarjeta.Text, lbEfectivo.Text, lbTotal.Text)
    End Sub

    Private Sub btnFacturasPdf_Click(sender As Object, e As EventArgs) Handles btnFacturasPdf.Click
        With sfdPdf
            .Filter = "Archivos pdf (*.pdf)|*.pdf"
            .Title = "Seleccionar una archivo"
            ' The suggested file name is the form's caption.
            .FileName = Me.Text
            If .ShowDialog() = DialogResult.OK AndAlso .FileName <> "" Then
                Dim strArchivo As String = sfdPdf.FileName
                pdfListadoHistorial(tbHistorico, txtDesde.Text, txtHasta.Text, lbTarjeta.Text, lbEfectivo.Text, lbTotal.Text, strArchivo)
            End If
        End With
    End Sub

    Private Sub lvHistorico_DoubleClick(sender As Object, e As EventArgs) Handles lvHistorico.DoubleClick
        If lvHistorico.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim itemSeleccionado As Integer = lvHistorico.SelectedIndices.Item(0)
        With frmZ
            .txtFecha.Text = lvHistorico.Items(itemSeleccionado).SubItems(1).Text
            .txtTipo.Text = "Ventas por factura"
            .ShowDialog()
        End With
    End Sub

    Private Sub txtDesde_LostFocus(sender As Object, e As EventArgs) Handles txtDesde.LostFocus
        ' Both boxes reload on losing focus; cargarInforme does nothing until both hold valid
        ' dates.
        txtDesde.Text = formatoCortoFecha(txtDesde.Text, Date.Now.Year)
        cargarInforme()
    End Sub

    Private Sub txtHasta_LostFocus(sender As Object, e As EventArgs) Handles txtHasta.LostFocus
        txtHasta.Text = formatoCortoFecha(txtHasta.Text, Date.Now.Year)
        cargarInforme()
    End Sub

    Private Sub txtDesde_TextChanged(sender As Object, e As EventArgs) Handles txtDesde.TextChanged

    End Sub

    Private Sub txtfecha_Click(sender As Object, e As EventArgs) Handles txtDesde.Click, txtHasta.Click
        If Not TECLADONUMERICO Then Exit Sub
        Dim fecha As TextBox = sender
        With frmTecladoNumerico
            .txtTexto.Text = fecha.Text
            .txt = fecha
            Select Case fecha.Name
                Case "txtDesde"
                    .gbDestino.Text = "Desde fecha"
                Case "txtHasta"
                    .gbDestino.Text = "Hasta fecha"
            End Select
            .txtTexto.SelectionStart = .txtTexto.Text.Length
            .ShowDialog()
        End With
        ' Moving focus on fires LostFocus, so a date typed on the keypad is reformatted and the
        ' listing reloaded.
        SendKeys.Send("{TAB}")
    End Sub


    Private Sub lvHistorico_KeyDown(sender As Object, e As KeyEventArgs) Handles lvHistorico.KeyDown
        If e.Control And e.KeyCode = Keys.N Then
            ' The year is fixed here, and the string is converted to the Integer parameter.
            renumerarFacturas("2025")
        End If
    End Sub

    Private Sub renumerarFacturas(ejercicio As Integer)
        frmProgreso.Show()

        Dim correlativo As Integer = 1
        ' No series or number filter: every invoice of the year is numbered from 1 in date, then
        ' old-number order, so numbers 5, 7, 9 on one day and 2 on the next become 1, 2, 3, 4.
        Dim sql As String = "SELECT * FROM ing_facturas WHERE fecha BETWEEN '" & ejercicio & "-01-01' AND '" & ejercicio & "-12-31' ORDER BY fecha, numero"

        Dim tbFacturas As DataTable = consultar(sql, bdEmpresaServer)
        frmProgreso.pbProceso.Maximum = tbFacturas.Rows.Count
        For f As Integer = 0 To tbFacturas.Rows.Count - 1
            Dim id As Integer = tbFacturas.Rows(f)("id")
            execSql("UPDATE ing_facturas SET numero=" & correlativo & " WHERE id=" & id & "", bdEmpresaServer)
            correlativo = correlativo + 1
            ' Progress is reported with the zero-based index, so the last value passed is one less
            ' than Maximum.
            frmProgreso.progreso(f)
        Next

        frmProgreso.Close()
        ' Reloading makes the per-day "Desde la … a la …" ranges show the new numbers.
        Me.cargarInforme()
    End Sub

End Class
