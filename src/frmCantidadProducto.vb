''' <summary>
''' A dialog for entering or editing one line of the order list in frmPrincipal.lvNota, with its
''' quantity, concept, price, computed total, comments and course timing. Edits to quantity or price
''' recompute the total through calcularTotal. Accepting, by button or by Enter, runs gravarPartida,
''' which appends a new row when lbFila is empty or overwrites the row whose index lbFila holds,
''' then disposes the form. cargarTiempos is Friend and is not called from Load, so whoever opens
''' the form fills the timing combo. The shared keypad forms are handed the clicked TextBox, and
''' deleting a line is routed through frmMensaje.
''' </summary>
Public Class frmCantidadProducto

    Friend Sub cargarTiempos()
        Dim dts As DataTable
        Dim dr As DataRow

        ' Ordering by orden keeps the courses in the combo in serving order.
        dts = Consultar("SELECT * FROM alm_tiempos ORDER BY orden", bdEmpresaServer)
        ' A blank row with orden 0 goes first, so a line can have no course timing; CInt of the
        ' selected value then stores 0. The line keeps the course's orden, as agregarProducto does.
        dr = dts.NewRow
        dr("orden") = 0
        dr("concepto") = ""
        dts.Rows.InsertAt(dr, 0)
        With txtiempoPlato
            .DataSource = dts
            .ValueMember = "orden"
            .DisplayMember = "concepto"
            ' Starts on the blank row, so a new line has no timing unless one is picked.
            .SelectedValue = 0
        End With


    End Sub
    ''' <summary>
    ''' Only acts when the touch keypad is enabled: it opens modally with the current text and the
    ''' caret at the end.
    ''' </summary>
    Private Sub txtNumero(sender As Object, e As EventArgs) Handles txtCantidad.Click
        If TECLADONUMERICO Then
            Dim txt As TextBox = CType(sender, TextBox)

            With frmTecladoNumerico
                .txtTexto.Text = txt.Text
                .txt = txt
                Select Case txt.Name
                    Case "txtCantidad"
                        .gbDestino.Text = "Uds./Kg."
                End Select


                .txtTexto.SelectionStart = .txtTexto.Text.Length

                .ShowDialog()
            End With

            ' Moves focus off the field once the keypad closes, so a later click opens it again.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' With a physical keyboard, text set by code while the field is not focused does not
    ''' recalculate. With the keypad the field is never focused, so that check is skipped.
    ''' </summary>
    Private Sub txtCantidad_TextChanged(sender As Object, e As EventArgs) Handles txtCantidad.TextChanged
        If Not TECLADONUMERICO Then
            If Not txtCantidad.Focused Then Exit Sub

        End If


        calcularTotal()

    End Sub

    ''' <summary>
    ''' An empty field counts as 0. For example, quantity "2,5" and price "4" give 10, formatted
    ''' with the regional number settings.
    ''' </summary>
    Friend Sub calcularTotal()
        Dim cantidad As Double
        Dim precio As Double


        Try
            If txtCantidad.Text <> "" Then cantidad = CDbl(txtCantidad.Text)
            If txtPrecio.Text <> "" Then precio = CDbl(txtPrecio.Text)
            Dim total As Double = (cantidad * precio)
            txtTotal.Text = FormatNumber(total)
        Catch ex As Exception
            ' Any text CDbl cannot parse, such as a lone "-", shows zero instead of raising.
            txtTotal.Text = "0,00"
        End Try
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        gravarPartida()
    End Sub

    Private Sub gravarPartida()

        ' With no quantity nothing is saved and the dialog stays open.
        If txtCantidad.Text = "" Then Exit Sub
        Dim cantidad As Double = CDbl(txtCantidad.Text)
        Dim concepto As String = txtConcepto.Text
        Dim precio As Double = CDbl(txtPrecio.Text)
        Dim total As Double = CDbl(txtTotal.Text)
        Dim comentarios As String = txtComentarios.Text
        Dim tiempo As Integer = CInt(txtiempoPlato.SelectedValue)

        ' An empty lbFila means a new line. Otherwise it holds the ListView index of the row being
        ' edited.
        If lbFila.Text = "" Then
            'Añadir nueva
            With frmPrincipal.lvNota
                ' The item text is the product id, and the values follow as subitems in a fixed
                ' order.
                .Items.Add(lbIdProducto.Text)
                .Items(.Items.Count - 1).SubItems.Add(FormatNumber(cantidad))
                .Items(.Items.Count - 1).SubItems.Add(concepto)
                .Items(.Items.Count - 1).SubItems.Add(FormatNumber(precio))
                .Items(.Items.Count - 1).SubItems.Add(FormatNumber(total))
                .Items(.Items.Count - 1).SubItems.Add(comentarios)
                .Items(.Items.Count - 1).SubItems.Add(CStr(tiempo))

                ' A zero price is flagged in red so it stands out in the list.
                If precio = 0 Then
                    .Items(.Items.Count - 1).BackColor = Color.Red
                Else
                    .Items(.Items.Count - 1).BackColor = SystemColors.Window
                End If
            End With

        Else
            ' The existing row is updated in place, and its product id text is left as it was.
            Dim idx As Integer = CInt(lbFila.Text)
            With frmPrincipal.lvNota
                .Items(idx).SubItems(1).Text = FormatNumber(cantidad)
                .Items(idx).SubItems(2).Text = txtConcepto.Text
                .Items(idx).SubItems(3).Text = FormatNumber(precio)
                .Items(idx).SubItems(4).Text = FormatNumber(total)
                .Items(idx).SubItems(7).Text = comentarios
                .Items(idx).SubItems(8).Text = CStr(tiempo)

                If precio = 0 Then
                    .Items(idx).BackColor = Color.Red
                Else
                    .Items(idx).BackColor = SystemColors.Window
                End If
            End With

        End If

        ' The result reaches the caller only through lvNota, because the form is disposed here.
        Me.Dispose()
    End Sub

    Private Sub frmCantidadProducto_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        txtCantidad.Select()
        ' When the company takes orders to go, the comments box is shown and the form grows to fit
        ' it.
        If RWEMPRESA.Item("pedidos_llevar") Then
            txtComentarios.Visible = True
            btnBorrarLinea.Top = 165
            btnAceptar.Top = 165
            Me.Height = 202
        End If
    End Sub

    ''' <summary>
    ''' Enter saves from either numeric field.
    ''' </summary>
    Private Sub txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress, txtPrecio.KeyPress
        If e.KeyChar = ChrW(13) Then
            gravarPartida()
            e.Handled = True
        End If

        ' The period is swallowed and a comma is sent instead, so both keys type the decimal
        ' separator.
        If e.KeyChar = "." Then
            e.Handled = True
            SendKeys.Send(",")
        End If

        ' Blanks out any key other than digits, period, comma, minus and backspace.
        If InStr(1, "0123456789.,-" & vbBack, e.KeyChar) = 0 Then e.KeyChar = ""

    End Sub

    Private Sub txtPrecio_TextChanged(sender As Object, e As EventArgs) Handles txtPrecio.TextChanged
        If Not TECLADONUMERICO Then
            If Not txtPrecio.Focused Then Exit Sub

        End If


        calcularTotal()
    End Sub

    ''' <summary>
    ''' Opens the shared alphabetic keypad only when it is enabled.
    ''' </summary>
    Private Sub txtConcepto_Click(sender As Object, e As EventArgs) Handles txtConcepto.Click

        If TECLADOALFABETICO Then
            Dim txt As TextBox = CType(sender, TextBox)

            With frmTecladoAlfabetico
                .txtTexto.Text = txt.Text
                .txt = txt
                Select Case txt.Name
                    Case "txtConcepto"
                        .gbDestino.Text = "Concepto"

                End Select


                .txtTexto.SelectionStart = .txtTexto.Text.Length

                .ShowDialog()
            End With

            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtPrecio_Click(sender As Object, e As EventArgs) Handles txtPrecio.Click
        If TECLADONUMERICO Then
            Dim txt As TextBox = CType(sender, TextBox)

            With frmTecladoNumerico
                .txtTexto.Text = txt.Text
                .txt = txt
                Select Case txt.Name
                    Case "txtPrecio"
                        .gbDestino.Text = "Precio"
                End Select


                .txtTexto.SelectionStart = .txtTexto.Text.Length

                .ShowDialog()
            End With

            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' lbDestino tells frmMensaje which action to run on confirmation. This dialog is disposed
    ''' whatever the answer.
    ''' </summary>
    Private Sub btnBorrarLinea_Click(sender As Object, e As EventArgs) Handles btnBorrarLinea.Click
        With frmMensaje
            .lbMensaje.Text = "¿Esta seguro que quiere borrar la linea seleccionada?"
            .pnSiNo.Visible = True
            .btnAceptar.Visible = False
            .lbDestino.Text = "principal_eliminarLinea"
            .ShowDialog()
            Me.Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, the keypad title is set directly because only this field uses
    ''' this handler.
    ''' </summary>
    Private Sub txtComentarios_Click(sender As Object, e As EventArgs) Handles txtComentarios.Click
        If TECLADOALFABETICO Then
            Dim txt As TextBox = CType(sender, TextBox)

            With frmTecladoAlfabetico
                .txtTexto.Text = txt.Text
                .txt = txt
                .gbDestino.Text = "Comentarios"

                .ShowDialog()
            End With

            SendKeys.Send("{TAB}")
        End If
    End Sub


End Class
