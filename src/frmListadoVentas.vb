Imports MySql.Data.MySqlClient

Public Class frmListadoVentas
    ''' <summary>
    ''' Filters set by the caller or by frmBuscarFactura before cargarListado. The dates are
    ''' yyyy-MM-dd text; an id of 0 means no filter on that field.
    ''' </summary>
    Friend filtradoFechaDesde, filtradoFechaHasta As String
    Friend filtradoIdPersonal, filtradoIdSalon, filtradoIdMesa As Integer
    Friend facturaConDatos As Boolean

    ''' <summary>
    ''' Rows of the last load, used for printing and the PDF.
    ''' </summary>
    Dim tbFacturas As DataTable

    Friend Sub cargarListado()
        Dim desde As String = filtradoFechaDesde
        Dim hasta As String = filtradoFechaHasta
        If chHoy.Checked Then
            desde = Format(Date.Now, "yyyy-MM-dd")
            hasta = desde
        End If

        ' Payments are summed per invoice before the join; a payment with no method counts as
        ' cash, as in the Z report. Invoices numbered 0 are still open and are left out.
        Dim sql As String = "SELECT ing_facturas.id, ing_facturas.numero, ing_facturas.fecha, ing_facturas.hora, rrhh_personal.nombre personal, CONCAT(lcl_salones.nombre, ' - ', lcl_mesas.nombre) mesa, ing_facturas.importe total, cobros.efectivo, cobros.tarjeta
FROM ing_facturas
LEFT JOIN rrhh_personal ON ing_facturas.idpersonal=rrhh_personal.id
LEFT JOIN lcl_mesas ON ing_facturas.idmesa=lcl_mesas.id
LEFT JOIN lcl_salones ON lcl_mesas.idsalon=lcl_salones.id
LEFT JOIN (SELECT idfactura, SUM(CASE WHEN formaCobro='TARJETA' THEN cobrado ELSE 0 END) tarjeta, SUM(CASE WHEN formaCobro='EFECTIVO' OR formaCobro IS NULL THEN cobrado ELSE 0 END) efectivo FROM ing_facturascobros GROUP BY idfactura) cobros ON ing_facturas.id=cobros.idfactura
WHERE ing_facturas.numero<>0 AND ing_facturas.fecha BETWEEN @desde AND @hasta"
        If filtradoIdPersonal <> 0 Then sql &= " AND ing_facturas.idpersonal=@idPersonal"
        ' ing_facturas has no salon column, so the salon is taken from the table.
        If filtradoIdSalon <> 0 Then sql &= " AND lcl_mesas.idsalon=@idSalon"
        If filtradoIdMesa <> 0 Then sql &= " AND ing_facturas.idmesa=@idMesa"
        If facturaConDatos Then sql &= " AND ing_facturas.idcliente<>0"
        sql &= " ORDER BY ing_facturas.fecha, ing_facturas.numero"

        conectar()
        conexionServidor.ChangeDatabase(bdEmpresaServer)
        Dim cmd As New MySqlCommand(sql, conexionServidor)
        cmd.Parameters.AddWithValue("@desde", desde)
        cmd.Parameters.AddWithValue("@hasta", hasta)
        cmd.Parameters.AddWithValue("@idPersonal", filtradoIdPersonal)
        cmd.Parameters.AddWithValue("@idSalon", filtradoIdSalon)
        cmd.Parameters.AddWithValue("@idMesa", filtradoIdMesa)
        tbFacturas = New DataTable
        Dim adapt As New MySqlDataAdapter(cmd)
        adapt.Fill(tbFacturas)
        conexionServidor.Close()

        ' The report prints the range as dd/MM/yyyy.
        lbDesde.Text = Format(CDate(desde), "dd/MM/yyyy")
        lbHasta.Text = Format(CDate(hasta), "dd/MM/yyyy")

        Dim efectivo, tarjeta, total As Double
        lvListado.Items.Clear()
        For i As Integer = 0 To tbFacturas.Rows.Count - 1
            Dim efec As Double = 0
            Dim tarj As Double = 0
            If Not IsDBNull(tbFacturas.Rows(i)("efectivo")) Then efec = tbFacturas.Rows(i)("efectivo")
            If Not IsDBNull(tbFacturas.Rows(i)("tarjeta")) Then tarj = tbFacturas.Rows(i)("tarjeta")
            Dim total1 As Double = tbFacturas.Rows(i)("total")
            ' With no recorded payment the whole invoice counts as cash, as in the Z report.
            If efec = 0 AndAlso tarj = 0 Then efec = total1
            Dim cobro As String = "EFECTIVO"
            If efec = 0 Then
                cobro = "TARJETA"
            ElseIf tarj <> 0 Then
                cobro = "EFECTIVO/TARJETA"
            End If

            lvListado.Items.Add(tbFacturas.Rows(i)("id"))
            lvListado.Items(i).SubItems.Add(tbFacturas.Rows(i)("numero"))
            lvListado.Items(i).SubItems.Add(Format(tbFacturas.Rows(i)("fecha"), "dd/MM/yyyy"))
            lvListado.Items(i).SubItems.Add(tbFacturas.Rows(i)("hora"))
            lvListado.Items(i).SubItems.Add(If(IsDBNull(tbFacturas.Rows(i)("personal")), "", tbFacturas.Rows(i)("personal")))
            ' CONCAT gives NULL when the invoice has no table, as for takeaway orders.
            lvListado.Items(i).SubItems.Add(If(IsDBNull(tbFacturas.Rows(i)("mesa")), "", tbFacturas.Rows(i)("mesa")))
            lvListado.Items(i).SubItems.Add(FormatNumber(total1))
            lvListado.Items(i).SubItems.Add(cobro)

            efectivo += efec
            tarjeta += tarj
            total += total1
        Next
        lbEfectivo.Text = FormatNumber(efectivo)
        lbTarjeta.Text = FormatNumber(tarjeta)
        lbTotal.Text = FormatNumber(total)
    End Sub

    Private Sub frmListadoVentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Invoices can only be deleted when the list is opened from the configuration screen.
        btnEliminar.Visible = (lbDestino.Text = "configuracion")
    End Sub

    Private Sub chHoy_CheckedChanged(sender As Object, e As EventArgs) Handles chHoy.CheckedChanged
        cargarListado()
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' frmBuscarFactura loads nothing by itself; its accept writes the filters back here.
        With frmBuscarFactura
            .cargarPersonal()
            .cargarSalones()
            .udEjercicio.Value = CDate(filtradoFechaDesde).Year
            .ShowDialog()
        End With
        cargarListado()
    End Sub

    Private Sub lvListado_DoubleClick(sender As Object, e As EventArgs) Handles lvListado.DoubleClick
        If lvListado.SelectedItems.Count = 0 Then Exit Sub
        With frmVentaVista
            .lbId.Text = lvListado.SelectedItems(0).Text
            .cargarDatos()
            .ShowDialog()
        End With
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        If lvListado.SelectedItems.Count = 0 Then Exit Sub
        With frmMensaje
            .lbMensaje.Text = "¿Esta seguro que quiere eliminar la factura seleccionada?"
            .pnSiNo.Visible = True
            .btnAceptar.Visible = False
            .lbDestino.Text = "listadoVentas_eliminar"
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Called by frmMensaje after the confirmation. Deletes the selected invoice with its lines and
    ''' payments.
    ''' </summary>
    Friend Sub eliminar()
        conectar()
        conexionServidor.ChangeDatabase(bdEmpresaServer)
        Dim cmd As New MySqlCommand("DELETE FROM ing_facturaspartidas WHERE idfactura=@id; DELETE FROM ing_facturascobros WHERE idfactura=@id; DELETE FROM ing_facturas WHERE id=@id", conexionServidor)
        cmd.Parameters.AddWithValue("@id", CInt(lvListado.SelectedItems(0).Text))
        cmd.ExecuteNonQuery()
        conexionServidor.Close()
        cargarListado()
    End Sub

    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        listadoFacturas(tbFacturas, lbDesde.Text, lbHasta.Text)
    End Sub

    Private Sub btnPdf_Click(sender As Object, e As EventArgs) Handles btnPdf.Click
        With sfdPdf
            .Filter = "Archivos pdf (*.pdf)|*.pdf"
            .Title = "Seleccionar una archivo"
            .FileName = Me.Text
            If .ShowDialog() = DialogResult.OK Then
                listadoFacturasPdf(tbFacturas, lbDesde.Text, lbHasta.Text, .FileName)
            End If
        End With
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub
End Class
