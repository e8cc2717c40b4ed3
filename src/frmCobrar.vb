''' <summary>
''' Takes payment for one invoice. Denomination buttons and typed input build the tendered amount in
''' txtCobro, and carcularDevolucion compares it with the pending total in txtTotal (filled by
''' cargarTotalPendiente) to show either the amount still owed or the change. The form's controls
''' hold all shared state: lbFormaCobro is the payment method, lbDestino chooses how aceptar
''' settles, and lbIdFactura and lbIdPedido identify the records. Payment is accepted by the button,
''' by Enter, or by the timer once change has been shown for the configured time; every entry resets
''' lbTiempo to restart that wait. aceptar writes the payment, then sincroniHaddock reads the
''' invoice back before the form disposes itself.
''' </summary>
Public Class frmCobrar
    ''' <summary>
    ''' Adds 0,01 to the tendered amount. Every denomination handler below follows the same steps
    ''' and differs only in the amount it adds.
    ''' </summary>
    Private Sub Btn1c_Click(sender As Object, e As EventArgs) Handles Btn1c.Click
        ' A coin press means cash, so card mode is left and its prefilled exact total is cleared
        ' before adding.
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        ' An empty box leaves the Double at 0, so the first press starts the sum from zero.
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        ' The literal is parsed with the current culture, so it relies on a comma decimal
        ' separator. For example, 0,05 already entered plus this press gives 0,06, stored back as
        ' text for the next press to parse.
        txtCobro.Text = FormatNumber(c + CDbl("0,01"))
        carcularDevolucion()
        ' Restarts the automatic-accept count so the cashier has the full wait after each entry.
        lbTiempo.Text = 0
    End Sub

    ''' <summary>
    ''' Same steps as Btn1c_Click, adding 0,02.
    ''' </summary>
    Private Sub btn2c_Click(sender As Object, e As EventArgs) Handles btn2c.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("0,02"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btn5c_Click(sender As Object, e As EventArgs) Handles btn5c.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("0,05"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btn10c_Click(sender As Object, e As EventArgs) Handles btn10c.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("0,10"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btn20c_Click(sender As Object, e As EventArgs) Handles btn20c.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("0,20"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btn50c_Click(sender As Object, e As EventArgs) Handles btn50c.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("0,50"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btn1e_Click(sender As Object, e As EventArgs) Handles btn1e.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("1,00"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btn2e_Click(sender As Object, e As EventArgs) Handles btn2e.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("2,00"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btn5e_Click(sender As Object, e As EventArgs) Handles btn5e.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("5,00"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btn10e_Click(sender As Object, e As EventArgs) Handles btn10e.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("10,00"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btn20e_Click(sender As Object, e As EventArgs) Handles btn20e.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("20,00"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btn50e_Click(sender As Object, e As EventArgs) Handles btn50e.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("50,00"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btn100e_Click(sender As Object, e As EventArgs) Handles btn100e.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("100,00"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btn200e_Click(sender As Object, e As EventArgs) Handles btn200e.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("200,00"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btn500e_Click(sender As Object, e As EventArgs) Handles btn500e.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        End If
        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        txtCobro.Text = FormatNumber(c + CDbl("500,00"))
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    ''' <summary>
    ''' Called after every change to the tendered amount, so it must also cope with half-typed
    ''' input.
    ''' </summary>
    Public Sub carcularDevolucion()
        ' Leaves the previous result on screen while the text is not yet a number, for example a
        ' lone "-" or ",".
        If Not IsNumeric(txtCobro.Text) Then
            Exit Sub
        End If
        Dim t As Double
        If txtTotal.Text <> "" Then
            t = CDbl(txtTotal.Text)
        End If

        Dim c As Double
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        Dim r As Double
        ' Example: total 12,50 and tendered 10,00 gives 2,50 still owed in red, with accept
        ' hidden.
        If t > c Then
            lbDevolucion.ForeColor = Color.Red
            txtDevolucion.ForeColor = Color.Red
            lbDevolucion.Text = "Pte de cobro"
            r = t - c
            btnAceptar.Visible = False
        Else
            lbDevolucion.ForeColor = Color.Green
            txtDevolucion.ForeColor = Color.Green
            lbDevolucion.Text = "Devolución"
            r = c - t
            btnAceptar.Visible = True

            ' Runs on every recalculation that lands in this branch, including each key release,
            ' not only once.
            If RWCONTROL("portamonedas") <> "" Then
                abrirPortamonedas(RWCONTROL("portamonedas"))
            End If
        End If
        txtDevolucion.Text = FormatNumber(r)
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        aceptar()
    End Sub

    ''' <summary>
    ''' Can also be reached by Enter or by the timer, and Enter does not check whether btnAceptar is
    ''' visible.
    ''' </summary>
    Private Sub aceptar()
        Dim fecha As String = formatoFechaDb(Date.Now.ToShortDateString())

        Dim c As Double = "0.00"
        If txtCobro.Text <> "" Then
            c = CDbl(txtCobro.Text)
        End If
        ' Captured before the Select because the fraccionado path calls into another form.
        Dim formaCobro As String = lbFormaCobro.Text
        Select Case lbDestino.Text
            Case "principal"
                ' Only a payment that covers the pending total closes the invoice. A smaller
                ' amount falls through and is recorded below as a partial cobro, leaving the
                ' invoice open.
                If c >= txtTotal.Text Then
                    ' Clamps the recorded amount to the total so change is not stored. For
                    ' example, 50 tendered against 30 records 30.
                    c = txtTotal.Text
                    execSql("UPDATE ing_facturas SET estado='COBRADO' WHERE id=" & lbIdFactura.Text & "", bdEmpresaServer)

                    'Liberar mesa y vaciar cuando se cobra toda una factura
                    execSql("UPDATE lcl_mesas SET estado = '', idFactura=0 WHERE idFactura =" & lbIdFactura.Text & "", bdEmpresaServer)

                    'Se ha cobrado toda la factura, se utiliza el campo 'cobrados' para marcar los cobrados de forma fraccionada
                    consultar("UPDATE ing_facturaspartidas SET cobrados=cantidad WHERE idfactura=" & lbIdFactura.Text & "", bdEmpresaServer)
                End If

            Case "fraccionado"
                ' A split payment always records the full pending total, regardless of what was
                ' tendered.
                c = CDbl(txtTotal.Text)
                My.Forms.frmFraccionarCobro.cobrarSeleccionados()
        End Select

        ' Inserted before sincroniHaddock runs, because that method joins the cobros table to read
        ' formaCobro. Both fuente and formaCobro receive the payment method text.
        execSql("INSERT INTO ing_facturascobros (idfactura, fecha, fuente, cobrado, formaCobro) VALUES (" & lbIdFactura.Text & ", '" & fecha & "', '" & lbFormaCobro.Text & "', '" & formatoDecimalDb(c) & "', '" & formaCobro & "')", bdEmpresaServer)
        ' A zero id means there is no order to remove.
        If CDbl(lbIdPedido.Text) <> 0 Then
            execSql("DELETE FROM ing_pedidos WHERE id=" & lbIdPedido.Text & " ", bdEmpresaServer)
        End If

        sincroniHaddock()
        ' Closes the form only after everything is written, so a failing call above leaves it
        ' open.
        Me.Dispose()
    End Sub
    Private Sub sincroniHaddock()
        ' Rows(0) requires the invoice to exist. When it has several cobros, the LEFT JOIN returns
        ' one row per cobro and only the first is used.
        Dim cabecera As DataRow = consultar("SELECT ing_facturas.*, ing_facturascobros.formaCobro FROM ing_facturas LEFT JOIN ing_facturascobros ON ing_facturas.id=ing_facturascobros.idfactura WHERE ing_facturas.id=" & lbIdFactura.Text & "", bdEmpresaServer).Rows(0)
        Dim lineas As DataTable = consultar("SELECT ing_facturaspartidas.idProducto,
                    ing_facturaspartidas.cantidad,
                    alm_productos.concepto,
                    ing_facturaspartidas.precio,
                    (ing_facturaspartidas.cantidad * ing_facturaspartidas.precio) AS total
             FROM ing_facturaspartidas
             JOIN alm_productos ON ing_facturaspartidas.idProducto = alm_productos.id
             WHERE ing_facturaspartidas.idfactura = " & lbIdFactura.Text, bdEmpresaServer)

        ' Groups lines by IVA rate and backs the tax out of tax-inclusive totals. For example, 121
        ' at 21 gives base 121/1,21 = 100 and cuota 100*21/100 = 21.
        Dim ivas As DataTable = consultar("SELECT (SUM(total)/(iva/100+1)) base, iva, ((SUM(total)/(iva/100+1))*iva/100) cuotaIva, SUM(total) total
        FROM ing_facturaspartidas WHERE idfactura=" & lbIdFactura.Text & " 
        GROUP BY iva ORDER BY ing_facturaspartidas.iva ASC", bdEmpresaServer)

        ' Sends the sale only when the company's cif equals this literal. Otherwise nothing leaves
        ' the form.
        If RWEMPRESA("cif") = "B12345678" Then
            sincronizarVentas("YOUR_API_KEY", "YOUR_API_SECRET", "YOUR_API_BASIC_AUTH", cabecera, lineas, ivas)
        End If
    End Sub


    ''' <summary>
    ''' Counts only while change is displayed, so a pending balance or a cleared amount never
    ''' triggers acceptance.
    ''' </summary>
    Private Sub tm_Tick(sender As Object, e As EventArgs) Handles tm.Tick
        If lbDevolucion.Text <> "Devolución" Then
            Exit Sub
        End If
        ' Adds one per tick. The comparison below is an equality test, so acceptance fires at
        ' exactly the configured count, for example on the fifth tick when tiempocobro is 5.
        lbTiempo.Text = CDbl(lbTiempo.Text) + 1
        If lbTiempo.Text = RWCONTROL("tiempocobro") Then
            aceptar()
        End If
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' Closes without recording any payment.
        Me.Dispose()
    End Sub

    Private Sub btnTicketRegalo_Click(sender As Object, e As EventArgs) Handles btnTicketRegalo.Click
    End Sub

    Private Sub txtCobro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCobro.KeyPress
        ' Chr(13) is Enter, which accepts the payment immediately.
        If e.KeyChar = Chr(13) Then
            aceptar()
            e.Handled = True
        End If
        ' The period key is swallowed and a comma is typed instead, so the decimal key matches the
        ' culture CDbl expects.
        If e.KeyChar = "." Then
            e.Handled = True
            SendKeys.Send(",")
        End If
        ' InStr returns 0 when the key is outside digits, the separators, minus and backspace
        ' (Chr(8)).
        If InStr(1, "0123456789.,-" & Chr(8), e.KeyChar) = 0 Then
            e.KeyChar = ""
            Exit Sub
        End If
    End Sub

    Private Sub txtCobro_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCobro.KeyUp
        ' Recalculates after each key release, once the new character is already in the box.
        carcularDevolucion()
    End Sub

    Private Sub frmCobrar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts the timer whose ticks drive automatic acceptance.
        tm.Start()
    End Sub

    ''' <summary>
    ''' Also handles lbDestino changes, so the card highlight is refreshed when either label is set.
    ''' </summary>
    Private Sub lbFormaCobro_TextChanged(sender As Object, e As EventArgs) Handles lbFormaCobro.TextChanged, lbDestino.TextChanged
        If lbFormaCobro.Text = "TARJETA" Then
            pnTarjeta.BackColor = Color.Blue
        Else
            pnTarjeta.BackColor = SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' Toggles the payment method. Card fills in the exact total, so the calculation shows 0,00
    ''' change, while cash clears the amount for re-entry.
    ''' </summary>
    Private Sub btnTarjeta_Click(sender As Object, e As EventArgs) Handles btnTarjeta.Click
        If lbFormaCobro.Text = "TARJETA" Then
            lbFormaCobro.Text = "EFECTIVO"
            txtCobro.Text = ""
        Else
            lbFormaCobro.Text = "TARJETA"
            txtCobro.Text = FormatNumber(txtTotal.Text)
        End If
        carcularDevolucion()
        lbTiempo.Text = 0
    End Sub

    Private Sub btnBorrarCobrado_Click(sender As Object, e As EventArgs) Handles btnBorrarCobrado.Click
        txtCobro.Text = ""
        ' Without the accent, this text no longer equals "Devolución", so the timer stops counting
        ' until the next recalculation.
        lbDevolucion.Text = "Devolucion:"
        lbTiempo.Text = 0
    End Sub
    ''' <summary>
    ''' Friend so other forms can refresh the pending total, which both carcularDevolucion and
    ''' aceptar read from txtTotal.
    ''' </summary>
    Friend Sub cargarTotalPendiente()
        ' Line totals minus payments already recorded, with COALESCE treating a missing sum as 0.
        ' For example, lines of 40 and earlier cobros of 15 leave 25 pending.
        Dim datos As DataRow = consultar("SELECT COALESCE((SELECT SUM(total) FROM ing_facturaspartidas WHERE idfactura = " & lbIdFactura.Text & "), 0) - COALESCE((SELECT SUM(cobrado) FROM ing_facturascobros WHERE idfactura = " & lbIdFactura.Text & "), 0) AS totalPendiente", bdEmpresaServer).Rows(0)
        txtTotal.Text = FormatNumber(datos.Item("totalPendiente"))
    End Sub
End Class
