Imports MySql.Data.MySqlClient

''' <summary>
''' Salons and their tables. Salons are added, edited and deleted through frmEditarSalon. A click
''' on a table type adds a table at 10,10 in the chosen salon, a table is dragged into place and
''' btnEliminarMesa removes the selected one.
''' </summary>
Public Class frmListaSalones
    ' frmSalon draws x and y multiplied by 1.34, so pnPlano is frmSalon's plan divided by 1.34
    ' and the stored x and y are used here as they are.
    Private Const ESCALA As Double = 1.34

    Private mesaSeleccionada As PictureBox
    Private puntoArrastre As Point

    Friend Sub cargarSelectorMesas()
        Dim dt As DataTable = consultar("SELECT * FROM alm_mesas ORDER BY id", bdEmpresaServer)

        flMesas.Controls.Clear()
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim pb As New PictureBox
            With pb
                ' The Tag carries the table type id that añadirMesa reads.
                .Tag = dt.Rows(i).Item("id")
                .Size = New Size(60, 60)
                .SizeMode = PictureBoxSizeMode.Zoom
                .Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "mesas", dt.Rows(i).Item("id")))
                AddHandler .Click, AddressOf añadirMesa
            End With
            flMesas.Controls.Add(pb)
        Next
    End Sub

    Friend Sub cargarListaSalones()
        Dim dt As DataTable = consultar("SELECT id, nombre FROM lcl_salones WHERE papelera=False ORDER BY orden", bdEmpresaServer)

        ' The members are set before the DataSource so SelectedValue is already the id when the
        ' selection changes.
        With lbSalones
            .DisplayMember = "nombre"
            .ValueMember = "id"
            .DataSource = dt
        End With

        cargarMesas()
    End Sub

    ''' <summary>
    ''' Draws the tables of the chosen salon as frmSalon does: 50 px wide per unit of tamaño (here
    ''' on the pnPlano scale), the height keeping the image's aspect ratio, turned 90 degrees when
    ''' rotar is set.
    ''' </summary>
    Private Sub cargarMesas()
        pnPlano.Controls.Clear()
        mesaSeleccionada = Nothing
        If lbSalones.SelectedValue Is Nothing Then Exit Sub

        Dim dt As DataTable = consultar("SELECT * FROM lcl_mesas WHERE idsalon=@p0", bdEmpresaServer, CInt(lbSalones.SelectedValue))
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim imagen As Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "mesas", dt.Rows(i).Item("idmesa")))
            Dim ancho As Integer = 50 * dt.Rows(i).Item("tamaño") / ESCALA
            Dim alto As Integer = imagen.Height / imagen.Width * ancho

            Dim pb As New PictureBox
            With pb
                .Tag = dt.Rows(i).Item("id")
                .Name = dt.Rows(i).Item("nombre")
                If dt.Rows(i).Item("rotar") Then
                    imagen.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Size = New Size(alto, ancho)
                Else
                    .Size = New Size(ancho, alto)
                End If
                .Location = New Point(dt.Rows(i).Item("x"), dt.Rows(i).Item("y"))
                .SizeMode = PictureBoxSizeMode.Zoom
                .Image = imagen
                AddHandler .MouseDown, AddressOf mesa_MouseDown
                AddHandler .MouseMove, AddressOf mesa_MouseMove
                AddHandler .MouseUp, AddressOf mesa_MouseUp
                AddHandler .Paint, AddressOf mesa_Paint
            End With
            pnPlano.Controls.Add(pb)
        Next
    End Sub

    Private Sub añadirMesa(sender As Object, e As EventArgs)
        If lbSalones.SelectedValue Is Nothing Then Exit Sub

        ' The new table takes the next number after the highest numeric name in the salon; other
        ' names (e.g. "Barra") are left out, as casting them fails in strict mode.
        conectar()
        conexionServidor.ChangeDatabase(bdEmpresaServer)
        Dim cmd As New MySqlCommand("INSERT INTO lcl_mesas (idsalon, idmesa, nombre, tamaño, x, y, rotar, estado, idFactura) " &
                                    "SELECT @idsalon, @idmesa, IFNULL(MAX(CAST(nombre AS UNSIGNED)), 0) + 1, 1, 10, 10, False, '', 0 FROM lcl_mesas WHERE idsalon=@idsalon AND nombre REGEXP '^[0-9]+$'", conexionServidor)
        cmd.Parameters.AddWithValue("@idsalon", lbSalones.SelectedValue)
        cmd.Parameters.AddWithValue("@idmesa", CType(sender, PictureBox).Tag)
        cmd.ExecuteNonQuery()
        conexionServidor.Close()

        cargarMesas()
    End Sub

    Private Sub mesa_MouseDown(sender As Object, e As MouseEventArgs)
        If mesaSeleccionada IsNot Nothing Then mesaSeleccionada.BorderStyle = BorderStyle.None
        mesaSeleccionada = sender
        mesaSeleccionada.BorderStyle = BorderStyle.FixedSingle
        puntoArrastre = e.Location
    End Sub

    Private Sub mesa_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Then Exit Sub

        Dim pb As PictureBox = sender
        pb.Left += e.X - puntoArrastre.X
        pb.Top += e.Y - puntoArrastre.Y
    End Sub

    Private Sub mesa_MouseUp(sender As Object, e As MouseEventArgs)
        Dim pb As PictureBox = sender

        conectar()
        conexionServidor.ChangeDatabase(bdEmpresaServer)
        Dim cmd As New MySqlCommand("UPDATE lcl_mesas SET x=@x, y=@y WHERE id=@id", conexionServidor)
        cmd.Parameters.AddWithValue("@x", pb.Left)
        cmd.Parameters.AddWithValue("@y", pb.Top)
        cmd.Parameters.AddWithValue("@id", pb.Tag)
        cmd.ExecuteNonQuery()
        conexionServidor.Close()
    End Sub

    Private Sub mesa_Paint(sender As Object, e As PaintEventArgs)
        ' The table name is written over its image, as frmSalon does with a label.
        Dim pb As PictureBox = sender
        TextRenderer.DrawText(e.Graphics, pb.Name, pb.Font, pb.ClientRectangle, Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub

    Private Sub btnEliminarMesa_Click(sender As Object, e As EventArgs) Handles btnEliminarMesa.Click
        If mesaSeleccionada Is Nothing Then Exit Sub

        conectar()
        conexionServidor.ChangeDatabase(bdEmpresaServer)
        Dim cmd As New MySqlCommand("DELETE FROM lcl_mesas WHERE id=@id", conexionServidor)
        cmd.Parameters.AddWithValue("@id", mesaSeleccionada.Tag)
        cmd.ExecuteNonQuery()
        conexionServidor.Close()

        cargarMesas()
    End Sub

    Private Sub lbSalones_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbSalones.SelectedIndexChanged
        cargarMesas()
    End Sub

    Private Sub btnAñadirSalon_Click(sender As Object, e As EventArgs) Handles btnAñadirSalon.Click
        frmEditarSalon.ShowDialog()
        cargarListaSalones()
    End Sub

    Private Sub btnModificarSalon_Click(sender As Object, e As EventArgs) Handles btnModificarSalon.Click, lbSalones.DoubleClick
        If lbSalones.SelectedValue Is Nothing Then Exit Sub

        With frmEditarSalon
            .lbId.Text = lbSalones.SelectedValue
            .cargarDatos()
            .btnEliminar.Visible = True
            .ShowDialog()
        End With

        cargarListaSalones()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub
End Class
