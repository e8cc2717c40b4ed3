' Builds a product return for one invoice: the invoice's lines are loaded into lvNota (units kept)
' and lvDevolucion (units to return), and clicking a row moves one unit between the two lists. The
' two lists share the same five columns: product id, quantity, concept, unit price and line total,
' all stored as formatted text and parsed back on every move. Two buttons move every line at once
' to one side. btnDevolver copies the lines in lvDevolucion, negated, into frmPrincipal.lvNota and
' closes this form with several others; it reads tbPartidas, so cargarDatos must have run first.
Imports MySql.Data.MySqlClient
Public Class frmDevolucion
    ''' <summary>
    ''' Lines of the invoice as sold, kept for the IVA of each returned product.
    ''' </summary>
    Dim tbPartidas As DataTable

    ''' <summary>
    ''' Queries the invoice lines, joined to product names, for the id shown in lbIdFactura; Val
    ''' turns non-numeric text into 0, which yields no rows. Each row is addressed as Items(i), so
    ''' lvNota must be empty when this is called.
    ''' </summary>
    Friend Sub cargarDatos()
        Dim rs As DataTable = modConexionServer.consultar("SELECT ing_facturaspartidas.*, alm_productos.concepto FROM ing_facturaspartidas JOIN alm_productos ON ing_facturaspartidas.idProducto=alm_productos.id WHERE ing_facturaspartidas.idfactura=" & CLng(Val(lbIdFactura.Text)) & "", modConexionServer.bdEmpresaServer)
        tbPartidas = rs
        For i As Integer = 0 To rs.Rows.Count - 1
            With lvNota
                .Items.Add(rs.Rows(i)("idProducto"))
                .Items(i).SubItems.Add(FormatNumber(rs.Rows(i)("cantidad"), -1))
                .Items(i).SubItems.Add(rs.Rows(i)("concepto"))
                .Items(i).SubItems.Add(FormatNumber(rs.Rows(i)("precio"), -1))
                .Items(i).SubItems.Add(FormatNumber(rs.Rows(i)("total"), -1))
            End With
        Next
    End Sub
    ''' <summary>
    ''' Moves one unit of the clicked product from lvNota to lvDevolucion. For example, a row with
    ''' quantity 3 at price 10 becomes quantity 2, total 20, and lvDevolucion gains or grows a row
    ''' by one unit.
    ''' </summary>
    Private Sub lvNota_Click(sender As Object, e As EventArgs) Handles lvNota.Click
        Dim fila As Integer = lvNota.SelectedIndices(0)
        Dim idProducto As Integer = CInt(lvNota.Items(fila).Text)
        Dim cantidad As Integer = 1
        Dim concepto As String = lvNota.Items(fila).SubItems(2).Text
        Dim precio As Double = CDbl(lvNota.Items(fila).SubItems(3).Text)

        ' The quantity is parsed back from the displayed text, so whatever FormatNumber wrote must
        ' parse under the same culture.
        Dim canOrigen As Integer = CInt(lvNota.Items(fila).SubItems(1).Text)
        Dim cantidadRestante = canOrigen - cantidad

        ' Once the last unit leaves, the row is removed instead of being left showing a zero
        ' quantity.
        If cantidadRestante > 0 Then
            Dim total As Double = cantidadRestante * precio
            lvNota.Items(fila).SubItems(1).Text = FormatNumber(cantidadRestante, -1)
            lvNota.Items(fila).SubItems(4).Text = FormatNumber(total, -1)
        Else

            lvNota.Items.RemoveAt(fila)
            lvNota.Refresh()
        End If
        ' Rows are matched by product id only, so the first row with that id in lvDevolucion
        ' absorbs the unit and Return skips adding a new row. Its total is recomputed from the
        ' clicked row's price, for example 2 units at 10 gives 20.
        For i As Integer = 0 To lvDevolucion.Items.Count - 1
            If idProducto = lvDevolucion.Items(i).Text Then
                Dim can As Integer = CInt(lvDevolucion.Items(i).SubItems(1).Text)
                can += cantidad
                Dim tot As Double = can * precio
                lvDevolucion.Items(i).SubItems(1).Text = FormatNumber(can, -1)
                lvDevolucion.Items(i).SubItems(4).Text = FormatNumber(tot, -1)
                Return
            End If
        Next
        Dim n As Integer = lvDevolucion.Items.Count
        With lvDevolucion
            .Items.Add(idProducto)
            .Items(n).SubItems.Add(FormatNumber(cantidad, -1))
            .Items(n).SubItems.Add(concepto)
            .Items(n).SubItems.Add(FormatNumber(precio, -1))
            .Items(n).SubItems.Add(FormatNumber(cantidad * precio, -1))
        End With
    End Sub

    ''' <summary>
    ''' Mirror of lvNota_Click that moves one unit back from lvDevolucion into lvNota, merging into
    ''' an existing row with the same product id or else adding a new row.
    ''' </summary>
    Private Sub lvDevolucion_Click(sender As Object, e As EventArgs) Handles lvDevolucion.Click
        Dim fila As Integer = lvDevolucion.SelectedIndices(0)
        Dim idProducto As Integer = CInt(lvDevolucion.Items(fila).Text)
        Dim cantidad As Integer = 1
        Dim concepto As String = lvDevolucion.Items(fila).SubItems(2).Text
        Dim precio As Double = CDbl(lvDevolucion.Items(fila).SubItems(3).Text)

        Dim canOrigen As Integer = CInt(lvDevolucion.Items(fila).SubItems(1).Text)
        Dim cantidadRestante = canOrigen - cantidad

        If cantidadRestante > 0 Then
            Dim total As Double = cantidadRestante * precio
            lvDevolucion.Items(fila).SubItems(1).Text = FormatNumber(cantidadRestante, -1)
            lvDevolucion.Items(fila).SubItems(4).Text = FormatNumber(total, -1)
        Else

            lvDevolucion.Items.RemoveAt(fila)
            lvDevolucion.Refresh()
        End If
        For i As Integer = 0 To lvNota.Items.Count - 1
            If idProducto = lvNota.Items(i).Text Then
                Dim can As Integer = CInt(lvNota.Items(i).SubItems(1).Text)
                can += cantidad
                Dim tot As Double = can * precio
                lvNota.Items(i).SubItems(1).Text = FormatNumber(can, -1)
                lvNota.Items(i).SubItems(4).Text = FormatNumber(tot, -1)
                Return
            End If
        Next
        Dim n As Integer = lvNota.Items.Count
        With lvNota
            .Items.Add(idProducto)
            .Items(n).SubItems.Add(FormatNumber(cantidad, -1))
            .Items(n).SubItems.Add(concepto)
            .Items(n).SubItems.Add(FormatNumber(precio, -1))
            .Items(n).SubItems.Add(FormatNumber(cantidad * precio, -1))
        End With
    End Sub

    ''' <summary>
    ''' Nothing happens when no units are set for return.
    ''' </summary>
    Private Sub btnDevolver_Click(sender As Object, e As EventArgs) Handles btnDevolver.Click
        If lvDevolucion.Items.Count = 0 Then Return
        For i As Integer = 0 To lvDevolucion.Items.Count - 1
            Dim idProducto As Integer = CInt(lvDevolucion.Items(i).Text)
            Dim cantidad = CInt(-lvDevolucion.Items(i).SubItems(1).Text)
            Dim concepto As String = lvDevolucion.Items(i).SubItems(2).Text
            Dim precio As Double = CDbl(lvDevolucion.Items(i).SubItems(3).Text)
            Dim Total As Double = CDbl(-lvDevolucion.Items(i).SubItems(4).Text)
            ' Takes the IVA from the first invoice line with this product id; it fails if
            ' tbPartidas was never filled or has no such row.
            Dim iva As Double = tbPartidas.Select("idProducto=" & idProducto)(0)("iva")
            ' Rows in frmPrincipal.lvNota carry five columns beyond these five, in its order: the
            ' negated quantity again as printed, none charged, no comment, no course and the IVA
            ' the line was sold with.
            With frmPrincipal.lvNota
                .Items.Add(idProducto)
                .Items(.Items.Count - 1).SubItems.Add(FormatNumber(cantidad, -1))
                .Items(.Items.Count - 1).SubItems.Add(concepto)
                .Items(.Items.Count - 1).SubItems.Add(FormatNumber(precio, -1))
                .Items(.Items.Count - 1).SubItems.Add(FormatNumber(Total, -1))
                .Items(.Items.Count - 1).SubItems.Add(FormatNumber(cantidad, -1))
                .Items(.Items.Count - 1).SubItems.Add(FormatNumber(0, -1))
                .Items(.Items.Count - 1).SubItems.Add("")
                .Items(.Items.Count - 1).SubItems.Add(0)
                .Items(.Items.Count - 1).SubItems.Add(FormatNumber(iva, -1))
            End With
        Next

        ' The main form's total is recalculated once, after every returned line has been appended.
        frmPrincipal.calcularTotal()

        If frmListadoVentas.lbDestino.Text = "configuracion" Then
            frmConfiguracion.cerrarConfiguracion = True
        End If
        ' The forms used to reach this invoice are disposed along with this one, so closing
        ' happens only after a completed return.
        frmVentaVista.Dispose()
        frmListadoVentas.Dispose()
        frmImformes.Dispose()

        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Closes without touching frmPrincipal; any units moved between the lists are discarded.
    ''' </summary>
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        MyBase.Dispose()
    End Sub

   
    ''' <summary>
    ''' Reloads the invoice lines from the server and puts every line, with its full quantity and
    ''' total, into lvDevolucion, leaving lvNota empty. Both lists are cleared first so that
    ''' Items(i) matches the row index. tbPartidas is not refreshed here.
    ''' </summary>
    Private Sub btnTodoTiket_Click(sender As Object, e As EventArgs) Handles btnTodoTiket.Click
        lvNota.Items.Clear()
        lvDevolucion.Items.Clear()
        Dim rs As DataTable = modConexionServer.consultar("SELECT ing_facturaspartidas.*, alm_productos.concepto FROM ing_facturaspartidas JOIN alm_productos ON ing_facturaspartidas.idProducto=alm_productos.id WHERE ing_facturaspartidas.idfactura=" & CLng(Val(lbIdFactura.Text)) & "", modConexionServer.bdEmpresaServer)
        For i As Integer = 0 To rs.Rows.Count - 1
            Dim idProducto As Integer = CInt(rs.Rows(i)("idProducto"))
            Dim concepto As String = CStr(rs.Rows(i)("concepto"))
            Dim canOrigen As Double = CDbl(rs.Rows(i)("cantidad"))
            Dim precio As Double = CDbl(rs.Rows(i)("precio"))
            Dim previo As Double = CDbl(rs.Rows(i)("total"))
            With lvDevolucion
                .Items.Add(idProducto)
                .Items(i).SubItems.Add(FormatNumber(canOrigen, -1))
                .Items(i).SubItems.Add(concepto)
                .Items(i).SubItems.Add(FormatNumber(precio, -1))
                .Items(i).SubItems.Add(FormatNumber(previo, -1))
            End With
        Next
    End Sub

    ''' <summary>
    ''' Resets the screen to nothing returned by reloading every line into lvNota and leaving
    ''' lvDevolucion empty.
    ''' </summary>
    Private Sub btnTodoDevolucion_Click(sender As Object, e As EventArgs) Handles btnTodoDevolucion.Click
        lvNota.Items.Clear()
        lvDevolucion.Items.Clear()
        Dim rs As DataTable = modConexionServer.consultar("SELECT ing_facturaspartidas.*, alm_productos.concepto FROM ing_facturaspartidas JOIN alm_productos ON ing_facturaspartidas.idProducto=alm_productos.id WHERE ing_facturaspartidas.idfactura=" & CLng(Val(lbIdFactura.Text)) & "", modConexionServer.bdEmpresaServer)
        For i As Integer = 0 To rs.Rows.Count - 1
            Dim idProducto As Integer = CInt(rs.Rows(i)("idProducto"))
            Dim concepto As String = CStr(rs.Rows(i)("concepto"))
            Dim canOrigen As Double = CDbl(rs.Rows(i)("cantidad"))
            Dim precio As Double = CDbl(rs.Rows(i)("precio"))
            Dim previo As Double = CDbl(rs.Rows(i)("total"))
            With lvNota
                .Items.Add(idProducto)
                .Items(i).SubItems.Add(FormatNumber(canOrigen, -1))
                .Items(i).SubItems.Add(concepto)
                .Items(i).SubItems.Add(FormatNumber(precio, -1))
                .Items(i).SubItems.Add(FormatNumber(previo, -1))
            End With
        Next
    End Sub

    ''' <summary>
    ''' The Load handler does nothing; the lists and tbPartidas are filled only by cargarDatos and
    ''' the two "all" buttons.
    ''' </summary>
    Private Sub frmDevolucion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
