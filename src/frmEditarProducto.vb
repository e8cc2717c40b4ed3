Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient

''' <summary>
''' Edits one row of alm_productos. An empty lbId (or 0) means a new product.
''' </summary>
Public Class frmEditarProducto
    ''' <summary>
    ''' Fills the group and printer lists, loads one alm_productos row into the fields, and saves
    ''' them back as an insert or an update. cargarGrupos and cargarImpresoras must run before
    ''' cargarDatos, because cargarDatos sets txtGrupo.SelectedValue and txtImpresora.Text against
    ''' those lists. btnEliminar only asks for confirmation through frmMensaje, tagged
    ''' producto_eliminar. The soft delete itself is done in eliminar. Each path that finishes
    ''' closes the form with Dispose.
    ''' </summary>
    Friend Sub cargarGrupos()
        ' The ids are loaded as text: frmListaProductos sets SelectedValue from lbIdGrupo.Text,
        ' and Mono's ComboBox compares the values with Equals, so 2 would not match "2".
        Dim dt As DataTable = consultar("SELECT CAST(id AS CHAR) id, concepto FROM alm_grupos WHERE papelera=False ORDER BY orden, concepto", bdEmpresaServer)
        With txtGrupo
            .ValueMember = "id"
            .DisplayMember = "concepto"
            .DataSource = dt
        End With
    End Sub

    Friend Sub cargarImpresoras()
        ' The blank item means no printer of its own: the order then prints only on the group's
        ' printer, so no default printer is preselected here.
        txtImpresora.Items.Add("")
        For Each item In PrinterSettings.InstalledPrinters
            txtImpresora.Items.Add(item)
        Next
    End Sub

    Friend Sub cargarDatos()
        ' CInt makes this usable only for an existing product, and Rows(0) throws if the id
        ' matches no row.
        Dim dr As DataRow = consultar("SELECT * FROM alm_productos WHERE id=@p0", bdEmpresaServer, CInt(lbId.Text)).Rows(0)
        txtNombre.Text = dr.Item("concepto")
        ' Imported products have no abreviado.
        If Not IsDBNull(dr.Item("abreviado")) Then txtAbreviado.Text = dr.Item("abreviado")
        ' FormatNumber shows the price in the regional number format. formatoDecimalDb converts it
        ' back when saving.
        txtPrecio.Text = FormatNumber(dr.Item("precio_venta"))
        txtIncremento.Text = FormatNumber(dr.Item("incremento_combinacion"))
        ' tipoiva holds the type (GENERAL, REDUCIDO...), the combo shows today's rate for it.
        txtIva.Text = ivaValor(dr.Item("tipoiva"), formatoFechaDb(Date.Now.ToShortDateString))
        txtGrupo.SelectedValue = dr.Item("idgrupo").ToString
        txtImpresora.Text = dr.Item("impresora")
        ' The colour is stored as a signed ARGB integer, the same value btnAceptar writes from
        ' BackColor.ToArgb.
        Me.BackColor = Color.FromArgb(dr.Item("color"))
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Only the name and price are required. An empty incremento is sent as 0 further down, and
        ' abreviado may be saved empty.
        If txtNombre.Text = "" OrElse txtPrecio.Text = "" Then
            MsgBox("Es necesario que ponga el nombre y el precio", vbInformation, "Aviso")
            Exit Sub
        End If

        Dim sql As String
        ' A text of "" or "0" takes the INSERT and "12" takes the UPDATE. In the INSERT, a group
        ' whose highest orden is 7 gives the new product 8, and a group with no products gives it
        ' 1 through IFNULL.
        If lbId.Text = "" OrElse lbId.Text = "0" Then
            ' A new product goes to the end of its group.
            sql = "INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta, incremento_combinacion, tipoiva, color, impresora, orden, modificacion) " &
                  "SELECT @idgrupo, @concepto, @abreviado, @precio, @incremento, @tipoiva, @color, @impresora, IFNULL(MAX(orden), 0) + 1, @modificacion FROM alm_productos WHERE idgrupo=@idgrupo"
        Else
            ' Each edit resets sincronizadoHaddock to False. The INSERT does not set that column.
            sql = "UPDATE alm_productos SET idgrupo=@idgrupo, concepto=@concepto, abreviado=@abreviado, precio_venta=@precio, incremento_combinacion=@incremento, tipoiva=@tipoiva, color=@color, impresora=@impresora, modificacion=@modificacion, sincronizadoHaddock=False WHERE id=@id"
        End If

        conectar()
        conexionServidor.ChangeDatabase(bdEmpresaServer)
        Dim cmd As New MySqlCommand(sql, conexionServidor)
        ' Only the UPDATE has an @id placeholder, so this value matters only for an existing
        ' product.
        cmd.Parameters.AddWithValue("@id", lbId.Text)
        cmd.Parameters.AddWithValue("@idgrupo", txtGrupo.SelectedValue)
        cmd.Parameters.AddWithValue("@concepto", txtNombre.Text)
        cmd.Parameters.AddWithValue("@abreviado", txtAbreviado.Text)
        cmd.Parameters.AddWithValue("@precio", formatoDecimalDb(txtPrecio.Text))
        cmd.Parameters.AddWithValue("@incremento", formatoDecimalDb(If(txtIncremento.Text = "", "0", txtIncremento.Text)))
        ' A blank rate is stored as EXENTO.
        cmd.Parameters.AddWithValue("@tipoiva", ivaTipo(txtIva.Text, formatoFechaDb(Date.Now.ToShortDateString)))
        ' ToArgb is signed, so an opaque white background is stored as -1.
        cmd.Parameters.AddWithValue("@color", Me.BackColor.ToArgb.ToString)
        cmd.Parameters.AddWithValue("@impresora", txtImpresora.Text)
        ' Both statements stamp modificacion with the current date and time.
        cmd.Parameters.AddWithValue("@modificacion", formatoFechaHoraDb(Date.Now))
        cmd.ExecuteNonQuery()
        conexionServidor.Close()

        MyBase.Dispose()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        MyBase.Dispose()
    End Sub

    Friend Sub eliminar()
        conectar()
        conexionServidor.ChangeDatabase(bdEmpresaServer)
        ' The row is only flagged with papelera, not removed, so its id and data stay in
        ' alm_productos.
        Dim cmd As New MySqlCommand("UPDATE alm_productos SET papelera=True, modificacion=@modificacion WHERE id=@id", conexionServidor)
        cmd.Parameters.AddWithValue("@modificacion", formatoFechaHoraDb(Date.Now))
        cmd.Parameters.AddWithValue("@id", lbId.Text)
        cmd.ExecuteNonQuery()
        conexionServidor.Close()
        MyBase.Dispose()
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        With frmMensaje
            .lbMensaje.Text = "¿Esta seguro que quiere eliminar el producto seleccionado?"
            .pnSiNo.Visible = True
            .btnAceptar.Visible = False
            .lbDestino.Text = "producto_eliminar"
            .ShowDialog()
        End With
    End Sub

    Private Sub btnColor_Click(sender As Object, e As EventArgs) Handles btnColor.Click
        If cdColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.BackColor = cdColor.Color
        End If
    End Sub

    Private Sub txtNombre_Click(sender As Object, e As EventArgs) Handles txtNombre.Click, txtAbreviado.Click
        ' Without the on-screen keyboard setting, a click leaves the box for normal typing.
        If Not TECLADOALFABETICO Then
            Exit Sub
        End If
        Dim txt As TextBox = sender

        With frmTecladoAlfabetico
            .txtTexto.Text = txt.Text
            ' The keyboard form receives the box itself, so it can write the edited text straight
            ' back.
            .txt = txt

            ' The control name picks the caption shown on the keyboard. Any other name leaves the
            ' caption unchanged.
            Select Case txt.Name
                Case "txtNombre"
                    .gbDestino.Text = "Nombre"
                Case "txtAbreviado"
                    .gbDestino.Text = "Abreviado"
            End Select

            .ShowDialog()
        End With

        ' After the keyboard closes, TAB moves focus on to the next control.
        SendKeys.Send("{TAB}")
    End Sub
End Class
