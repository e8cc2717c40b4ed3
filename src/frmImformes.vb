''' <summary>
''' Menu form that opens report windows: a customer list, a sales list limited to the current
''' calendar year, and a historical report also covering the current year. Before the historical
''' report opens, payments repeated on the same invoice are deleted from the company database.
''' </summary>
Public Class frmImformes

    Private Sub btnClientes_Click(sender As Object, e As EventArgs) Handles btnClientes.Click
        With frmListadoClientes
            .ShowDialog()
        End With
    End Sub
    Private Sub btnFacturas_Click(sender As Object, e As EventArgs) Handles btnFacturas.Click
        With frmListadoVentas
            Dim anyoActual As Integer = DateTime.Now.Year
            ' Bounds are built as year-month-day strings, e.g. year N gives "N-01-01" to
            ' "N-12-31", and must be set before cargarListado so the list loads already filtered.
            .filtradoFechaDesde = anyoActual & "-01-01"
            .filtradoFechaHasta = anyoActual & "-12-31"
            .lbDestino.Text = "informes"
            .cargarListado()
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Both btnHistorico and btnZ use this handler, so either button runs the cleanup and opens the
    ''' same report.
    ''' </summary>
    Private Sub btnHistorico_Click(sender As Object, e As EventArgs) Handles btnHistorico.Click, btnZ.Click
        ' Runs before cargarInforme so the report is built from data without the repeated
        ' payments.
        eliminarCobrosDuplicados()
        With frmListadoHistoricos
            .txtDesde.Text = "01/01/" & Format(Date.Now, "yyyy")
            ' Here the bounds use day/month/year text, unlike the sales filter above.
            .txtHasta.Text = "31/12/" & Format(Date.Now, "yyyy")
            .cargarInforme()
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' For each invoice with more than one payment where every payment equals the invoice amount, deletes
    ''' every payment except the lowest id, returned as idCobro. Invoices with a single payment or
    ''' any differing payment are left untouched.
    ''' </summary>
    Private Sub eliminarCobrosDuplicados()
        Dim tabla As DataTable = consultar("SELECT ing_facturas.importe, SUM(ing_facturascobros.cobrado), COUNT(ing_facturascobros.id), ing_facturas.id idFactura, MIN(ing_facturascobros.id) idCobro
FROM ing_facturas JOIN ing_facturascobros ON ing_facturas.id=ing_facturascobros.idfactura
GROUP BY ing_facturas.id HAVING COUNT(ing_facturascobros.id)>1 AND ing_facturas.importe< SUM(ing_facturascobros.cobrado) AND MIN(ing_facturascobros.cobrado)=MAX(ing_facturascobros.cobrado) AND MIN(ing_facturascobros.cobrado)=ing_facturas.importe", bdEmpresaServer)
        For i As Integer = 0 To tabla.Rows.Count - 1
            Dim idFactura As Integer = tabla.Rows(i).Item("idFactura")
            Dim idCobro As Integer = tabla.Rows(i).Item("idCobro")
            execSql("DELETE FROM ing_facturascobros WHERE ing_facturascobros.idfactura=" & idFactura & " AND ing_facturascobros.id<>" & idCobro & "", bdEmpresaServer)
        Next
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub

End Class
