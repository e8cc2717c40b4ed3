Imports System.Drawing.Printing

Public Class frmEditarGrupo
    Friend Sub cargarTiempos()
        ' Loads the meal times in their stored order to fill the time selector.
        Dim dt As DataTable = consultar("SELECT * FROM alm_tiempos ORDER BY orden", bdEmpresaServer)
        Dim row As DataRow = dt.NewRow()
        row("id") = 0
        row("concepto") = ""
        dt.Rows.InsertAt(row, 0)
        With txtiempoPlato
            .DataSource = dt
            .ValueMember = "id"
            .DisplayMember = "concepto"
            .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' The list starts with an empty entry, followed by every installed printer.
    ''' </summary>
    Friend Sub cargarImpresoras()
        Dim defaultPrinter As New PrinterSettings
        txtImpresora.Items.Add("")
        For Each item In PrinterSettings.InstalledPrinters
            txtImpresora.Items.Add(item)
        Next
        ' A new PrinterSettings reports the system default printer, which fills the box only when
        ' no printer text is set yet.
        If txtImpresora.Text = "" Then
            txtImpresora.Text = defaultPrinter.PrinterName 'Impresora por defecto
        End If
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the text can be placed inside a single-quoted SQL
    ''' literal, as every statement in this form builds it.
    ''' </summary>
    Private Function textoSql(texto As String) As String
        Return texto.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Without a name nothing is saved and the form stays open.
        If txtNombre.Text = "" Then
            Exit Sub
        End If

        Dim fecha As String = formatoFechaHoraDb(Date.Now)

        ' An empty lbId means a new group, and a filled one means an update of that id.
        If lbId.Text = "" Then
            execSql("INSERT INTO alm_grupos (concepto, idTiempo, impresora, color, visible, modificacion) VALUES ('" & textoSql(txtNombre.Text) & "', " & txtiempoPlato.SelectedValue & ", '" & textoSql(txtImpresora.Text) & "', '" & Me.BackColor.ToArgb & "', " & chVisible.Checked & ", '" & fecha & "')", bdEmpresaServer)
            ' The new id is read back by matching the just-written timestamp, name, printer and
            ' color; MAX picks the highest id if several rows match.
            lbId.Text = consultar("SELECT MAX(id) FROM alm_grupos WHERE modificacion='" & fecha & "' AND concepto='" & textoSql(txtNombre.Text) & "' AND impresora='" & textoSql(txtImpresora.Text) & "' AND color='" & Me.BackColor.ToArgb & "'", bdEmpresaServer).Rows(0).Item(0)
        Else
            execSql("UPDATE alm_grupos SET concepto='" & textoSql(txtNombre.Text) & "', idTiempo=" & txtiempoPlato.SelectedValue & ", impresora='" & textoSql(txtImpresora.Text) & "', color='" & Me.BackColor.ToArgb & "', visible=" & chVisible.Checked & ", modificacion='" & fecha & "' WHERE id=" & lbId.Text & " ", bdEmpresaServer)
        End If

        ' The id must be known before this point, because all combination links are dropped and
        ' rebuilt from the list view, whose first column holds each id.
        execSql("DELETE FROM alm_grupos_combinaciones WHERE idGrupo=" & lbId.Text & "", bdEmpresaServer)
        For i As Integer = 0 To lvCombinaciones.Items.Count - 1 Step 1
            Dim id As Integer = lvCombinaciones.Items(i).Text
            execSql("INSERT INTO alm_grupos_combinaciones (idCombinacion, idGrupo) VALUES (" & id & ", " & lbId.Text & ")", bdEmpresaServer)
        Next

        MyBase.Dispose()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Moves the group to the trash flag instead of removing the row, and stamps the modification
    ''' time.
    ''' </summary>
    Friend Sub eliminar()
        execSql("UPDATE alm_grupos SET papelera=True, modificacion='" & formatoFechaHoraDb(Date.Now) & "'  WHERE id=" & lbId.Text & "", bdEmpresaServer)
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' lbId must already hold an existing id, because Rows(0) fails when the query returns nothing.
    ''' </summary>
    Friend Sub cargarGrupo()
        Dim dr As DataRow = consultar("SELECT * FROM alm_grupos WHERE id=" & lbId.Text & "", bdEmpresaServer).Rows(0)
        txtNombre.Text = dr.Item("concepto")
        txtiempoPlato.SelectedValue = dr.Item("idTiempo")
        txtImpresora.Text = dr.Item("impresora")
        ' The color column holds the ARGB integer that the save code writes from the form
        ' background.
        Me.BackColor = Color.FromArgb(dr.Item("color"))
        chVisible.Checked = dr.Item("visible")

        ' Each combination is linked back to alm_grupos, so its id and name come from another
        ' group.
        Dim dt As DataTable = consultar("SELECT alm_grupos.id, alm_grupos.concepto FROM alm_grupos_combinaciones JOIN alm_grupos ON alm_grupos_combinaciones.idCombinacion=alm_grupos.id WHERE alm_grupos_combinaciones.idGrupo=" & lbId.Text & "", bdEmpresaServer)

        ' Items(i) lines up with the new item only when the list view starts empty.
        For i As Integer = 0 To dt.Rows.Count - 1 Step 1
            lvCombinaciones.Items.Add(dt.Rows(i).Item("id"))
            lvCombinaciones.Items(i).SubItems.Add(dt.Rows(i).Item("concepto"))
        Next
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        With frmMensaje
            .lbMensaje.Text = "¿Esta seguro que quiere eliminar el grupo seleccionado?"
            .pnSiNo.Visible = True
            .btnAceptar.Visible = False
            ' Tags the confirmation dialog with "grupo_eliminar"; this handler deletes nothing
            ' itself.
            .lbDestino.Text = "grupo_eliminar"
            .ShowDialog()
        End With
    End Sub

    Private Sub btnColor_Click(sender As Object, e As EventArgs) Handles btnColor.Click
        If cdColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.BackColor = cdColor.Color
        End If
    End Sub

    Private Sub btnAddCombinacion_Click(sender As Object, e As EventArgs) Handles btnAddCombinacion.Click
        With frmListaGrupos
            ' Hands the combination list view to the group list form before showing it as a modal
            ' dialog.
            .cargarListado(lvCombinaciones)
            .ShowDialog()
        End With
    End Sub

    Private Sub txtNombre_Click(sender As Object, e As EventArgs) Handles txtNombre.Click
        ' Opens the on-screen keyboard only when the setting is on; the keyboard gets the text and
        ' a reference to this box.
        If Not TECLADOALFABETICO Then
            Exit Sub
        End If
        Dim txt As TextBox = sender

        With frmTecladoAlfabetico
            .txtTexto.Text = txt.Text
            .txt = txt

            Select Case txt.Name
                Case "txtNombre"
                    .gbDestino.Text = "Nombre"
            End Select

            .ShowDialog()
        End With

        ' After the keyboard closes, TAB moves focus to the next control.
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtiempoPlato_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtiempoPlato.SelectedIndexChanged

    End Sub
End Class
