' Configuration menu form whose buttons open other forms as modal dialogs through their default
' instances, some after a loading call on the target form. The invoices button first gives the
' sales list the current year as its date filter and a destination marker. When that dialog
' returns, this form disposes itself if cerrarConfiguracion is True. A private helper finds or
' creates an item group by concept and returns its id.
Option Explicit On

Public Class frmConfiguracion
    ''' <summary>
    ''' Friend, so other forms in the project can set it; it is read only after the sales list
    ''' dialog closes.
    ''' </summary>
    Friend cerrarConfiguracion As Boolean = False
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs)
        Me.Dispose()
    End Sub

    Private Sub btnEmpresa_Click(sender As Object, e As EventArgs) Handles btnEmpresa.Click
        With frmEditarEmpresa
            .cargardatos()
            .ShowDialog()
        End With
    End Sub

    Private Sub btnClientes_Click(sender As Object, e As EventArgs) Handles btnClientes.Click
        With frmListadoClientes
            .ShowDialog()
        End With
    End Sub

    Private Sub btnProductos_Click(sender As Object, e As EventArgs) Handles btnProductos.Click
        With frmListaProductos
            .ShowDialog()
        End With
    End Sub

    Private Sub btnPersonal_Click(sender As Object, e As EventArgs) Handles btnPersonal.Click
        frmListadoPersonal.ShowDialog()
    End Sub

    Private Sub btnFacturas_Click(sender As Object, e As EventArgs) Handles btnFacturas.Click
        With frmListadoVentas
            ' The filter spans January 1 to December 31 of the current year, built as
            ' year-month-day text.
            Dim anho As Integer = Date.Now.Year()
            .filtradoFechaDesde = anho & "-01-01"
            .filtradoFechaHasta = anho & "-12-31"
            ' Marker that tells the sales list it was opened from this menu.
            .lbDestino.Text = "configuracion"
            .cargarListado()
            .ShowDialog()
        End With

        If cerrarConfiguracion = True Then
            Me.Dispose()
        End If
    End Sub

    Private Sub btnProveedores_Click(sender As Object, e As EventArgs) Handles btnProveedores.Click

    End Sub

    Private Sub btnCompras_Click(sender As Object, e As EventArgs) Handles btnCompras.Click

    End Sub

    Private Sub btnCerrar_Click_1(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub

    Private Sub btnInventario_Click(sender As Object, e As EventArgs) Handles btnInventario.Click

    End Sub
    Private Sub btnImportarExcel_Click(sender As Object, e As EventArgs) Handles btnImportarExcel.Click

    End Sub
    ''' <summary>
    ''' Returns the alm_grupos id whose concepto matches, inserting a new group when none does; a
    ''' Nothing concept is treated as an empty string and escaped before it goes into the SQL.
    ''' </summary>
    Private Function gravarGrupo(concepto As String) As Integer
        Dim idGrupo As Integer = 0
        Dim conceptoSql As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(concepto, ""))
        Dim dtgrupo As DataTable = consultar("SELECT * FROM alm_grupos WHERE concepto='" & conceptoSql & "'", bdEmpresaServer)

        If dtgrupo.Rows.Count > 0 Then
            ' If several rows share the concept, the first row returned supplies the id.
            idGrupo = CInt(dtgrupo.Rows(0)("id"))
        Else
            ' A new group is ordered one past the current maximum, so a maximum of 4 gives 5; an
            ' empty table yields NULL and keeps 1.
            Dim orden As Integer = 1
            Dim dtOrden As DataTable = consultar("SELECT Max(orden) AS MaxDeOrden FROM alm_grupos", bdEmpresaServer)

            If Not IsDBNull(dtOrden.Rows(0)("MaxDeOrden")) Then
                orden = CInt(dtOrden.Rows(0)("MaxDeOrden") + 1)
            End If

            execSql("INSERT INTO alm_grupos (concepto, orden, idusuario, modificacion) VALUES ('" & conceptoSql &
                    "', " & orden & ", 0, '" & formatoFechaHoraDb(Date.Now()) & "')", bdEmpresaServer)

            ' The new row's id is read back as the table's highest id after the insert.
            Dim dtIdGrupo As DataTable = consultar("SELECT Max(id) AS MaxDeid FROM alm_grupos", bdEmpresaServer)
            idGrupo = CInt(dtIdGrupo.Rows(0)("MaxDeid"))
        End If
        Return idGrupo
    End Function

    Private Sub btnConfiguracion_Click(sender As Object, e As EventArgs) Handles btnConfiguracion.Click
        With frmHerramientas
            .cargarDatos()
            .ShowDialog()
        End With
    End Sub

    Private Sub btnSalones_Click(sender As Object, e As EventArgs) Handles btnSalones.Click
        With frmListaSalones
            .cargarSelectorMesas()
            .cargarListaSalones()
            .ShowDialog()
        End With
    End Sub
End Class
