' Collects invoice search filters (a date range, a staff member, a room and its table, and a
' with-data flag) and writes them into frmListadoVentas when accepted. The Load handler is empty,
' so the staff and room lists are filled only when cargarPersonal and cargarSalones are called.
' Choosing a room reloads its tables. Dates are typed as day/month, with the year kept in labels
' that follow udEjercicio and joined back on accept.
Imports MySql.Data.MySqlClient

Public Class frmBuscarFactura

    Friend Sub cargarPersonal()


        Dim consulta As String = "SELECT * FROM ( SELECT id, nombre FROM rrhh_personal UNION ALL SELECT 0 AS id, 'Todos' AS nombre ) AS combinado ORDER BY CASE WHEN nombre = 'Todos' THEN 1 ELSE 0 END, nombre"
        Dim dtdatos As DataTable = consultar(consulta, bdEmpresaServer)
        txtPersonal.DataSource = dtdatos
        txtPersonal.ValueMember = "id"
        txtPersonal.DisplayMember = "nombre"
        txtPersonal.SelectedValue = 0
    End Sub

    Private Sub frmBuscarFactura_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Friend Sub cargarSalones()
        Dim consulta As String = "SELECT * FROM ( SELECT id, nombre FROM lcl_salones UNION ALL SELECT 0 AS id, 'Todos' AS nombre ) AS combinado ORDER BY CASE WHEN nombre = 'Todos' THEN 1 ELSE 0 END, nombre"
        Dim dtdatos As DataTable = consultar(consulta, bdEmpresaServer)
        txtSalon.DataSource = dtdatos
        txtSalon.ValueMember = "id"
        txtSalon.DisplayMember = "nombre"
        txtSalon.SelectedValue = 0
    End Sub

    Private Sub txtSalon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtSalon.SelectedIndexChanged
        ' TryCast and the DBNull check let the handler do nothing while the selected item is not a
        ' bound row with an id.
        Dim selectedValue As DataRowView = TryCast(txtSalon.SelectedItem, DataRowView)

        If selectedValue IsNot Nothing AndAlso Not selectedValue("ID") Is DBNull.Value Then
            Dim idSalon As Integer = Convert.ToInt32(selectedValue("ID"))

            If idSalon = 0 Then
                lbMesa.Visible = False
                txtMesa.Visible = False
                txtMesa.SelectedValue = 0

            Else
                lbMesa.Visible = True
                txtMesa.Visible = True
                cargarMesas(idSalon)
            End If
        End If
    End Sub

    Private Sub cargarMesas(idSalon As Integer)
        Dim consulta As String
        consulta = "SELECT * FROM ( SELECT id, nombre FROM lcl_mesas WHERE idsalon=" & idSalon & " UNION ALL SELECT 0 AS id, 'Todos' AS nombre ) AS combinado ORDER BY CASE WHEN nombre = 'Todos' THEN 1 ELSE 0 END, nombre;"
        Dim dtdatos As DataTable = consultar(consulta, bdEmpresaServer)
        txtMesa.DataSource = dtdatos
        txtMesa.ValueMember = "id"
        txtMesa.DisplayMember = "nombre"
        txtMesa.SelectedValue = 0
    End Sub

    Private Sub txtMes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtMes.SelectedIndexChanged
        ' Only a change made while the user has focus on the month box recomputes the date range.
        If txtMes.Focused = True Then

            FECHASDEMES(txtMes, Me.txtDesdeFecha, Me.txtHastaFecha, udEjercicio.Value)

        End If
    End Sub

    Private Sub udEjercicio_ValueChanged(sender As Object, e As EventArgs) Handles udEjercicio.ValueChanged
        ' These suffixes are appended to the day/month text in btnAceptar.
        lbDesdeEjercicio.Text = "/" & udEjercicio.Value
        lbHastaEjercicio.Text = "/" & udEjercicio.Value

    End Sub

    Private Sub txtDesdeFecha_LostFocus(sender As Object, e As EventArgs) Handles txtDesdeFecha.LostFocus
        ' The text is normalised with the chosen year, then the "/" plus year suffix is removed so
        ' the box keeps day/month only.
        txtDesdeFecha.Text = formatoCortoFecha(txtDesdeFecha.Text, udEjercicio.Value).Replace("/" & udEjercicio.Value, "")
    End Sub
    Private Sub txtHastaFecha_LostFocus(sender As Object, e As EventArgs) Handles txtHastaFecha.LostFocus
        txtHastaFecha.Text = formatoCortoFecha(txtHastaFecha.Text, udEjercicio.Value).Replace("/" & udEjercicio.Value, "")
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Text and label together rebuild a full day/month/year before conversion to database
        ' format.
        frmListadoVentas.filtradoFechaDesde = formatoFechaDb(txtDesdeFecha.Text & lbDesdeEjercicio.Text)
        frmListadoVentas.filtradoFechaHasta = formatoFechaDb(txtHastaFecha.Text & lbHastaEjercicio.Text)
        frmListadoVentas.filtradoIdPersonal = txtPersonal.SelectedValue
        frmListadoVentas.filtradoIdSalon = txtSalon.SelectedValue
        frmListadoVentas.filtradoIdMesa = txtMesa.SelectedValue
        frmListadoVentas.facturaConDatos = chFacturasConDatos.Checked
        frmListadoVentas.chHoy.Checked = False
        ' The filters are already stored on frmListadoVentas, so the form can be disposed right
        ' away.
        Dispose()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub

    Private Sub txtFecha_Click(sender As Object, e As EventArgs) Handles txtDesdeFecha.Click,
                                                                         txtHastaFecha.Click
        If Not TECLADONUMERICO Then Exit Sub
        Dim tbOrigen As TextBox = CType(sender, TextBox)

        With frmTecladoNumerico
            .txtTexto.Text = tbOrigen.Text
            .txt = tbOrigen
            Select Case tbOrigen.Name
                Case "txtDesdeFecha" : .gbDestino.Text = "Desde fecha"
                Case "txtHastaFecha" : .gbDestino.Text = "Hasta fecha"
            End Select
            .txtTexto.SelectionStart = .txtTexto.Text.Length
            .ShowDialog()
        End With

        ' After the keypad closes, TAB moves focus onward, which raises LostFocus on the date box
        ' and so runs its formatting.
        SendKeys.Send("{TAB}")

    End Sub
End Class
