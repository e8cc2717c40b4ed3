Imports MySql.Data.MySqlClient

''' <summary>
''' Customer list. lbDestino says what a double click does with the chosen customer: empty edits
''' it, "enviarEmail" passes its e-mail to frmEnviarEmail and "ventaVista" sets it as the
''' customer of the invoice open in frmVentaVista.
''' </summary>
Public Class frmListadoClientes

    Public Sub cargarListado()

        Dim dt As DataTable = consultar("SELECT id, nombrecomercial, cif, telefono, email FROM ing_clientes WHERE papelera=False ORDER BY nombrecomercial", bdEmpresaServer)
        lvListado.Items.Clear()

        For i As Integer = 0 To dt.Rows.Count - 1
            ' The id is kept as the item text in the zero-width first column.
            lvListado.Items.Add(dt.Rows(i).Item("id"))
            lvListado.Items(i).SubItems.Add(dt.Rows(i).Item("nombrecomercial").ToString)
            lvListado.Items(i).SubItems.Add(dt.Rows(i).Item("cif").ToString)
            lvListado.Items(i).SubItems.Add(dt.Rows(i).Item("telefono").ToString)
            lvListado.Items(i).SubItems.Add(dt.Rows(i).Item("email").ToString)
        Next

    End Sub

    Private Sub frmListadoClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargarListado()
    End Sub

    Sub enviarDatos()

        If lvListado.SelectedItems.Count = 0 Then Exit Sub

        Dim cliente As ListViewItem = lvListado.SelectedItems(0)

        Select Case lbDestino.Text
            Case ""
                With frmEditarCliente
                    .lbid.Text = cliente.Text
                    .cargarVias()
                    .cargarPaises()
                    .cargarcliente()
                    .ShowDialog()
                End With

                cargarListado()
            Case "enviarEmail"
                frmEnviarEmail.txtEmail.Text = cliente.SubItems(4).Text
                Me.Dispose()
            Case "ventaVista"
                ' frmVentaVista reloads the invoice after this closes.
                conectar()
                conexionServidor.ChangeDatabase(bdEmpresaServer)
                Dim cmd As New MySqlCommand("UPDATE ing_facturas SET idcliente=@idcliente WHERE id=@id", conexionServidor)
                cmd.Parameters.AddWithValue("@idcliente", cliente.Text)
                cmd.Parameters.AddWithValue("@id", frmVentaVista.lbId.Text)
                cmd.ExecuteNonQuery()
                conexionServidor.Close()
                Me.Dispose()
        End Select

    End Sub

    Private Sub lvListado_DoubleClick(sender As Object, e As EventArgs) Handles lvListado.DoubleClick
        enviarDatos()
    End Sub

    Private Sub btnAñadir_Click(sender As Object, e As EventArgs) Handles btnAñadir.Click

        With frmEditarCliente
            .cargarVias()
            .cargarPaises()
            .ShowDialog()
        End With

        cargarListado()

    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub
End Class
