' Splits the unpaid lines of one invoice between two lists so that only part of the bill is
' charged at a time. cargarDatos fills lvNota, the account side, with each line's pending
' quantity. A click moves one unit between lvNota and lvDevolucion, the charge side. After every
' change, sumar writes the list totals to lbCuenta and lbCobro. btnDevolver_Click can print a
' receipt, then hands lbCobro's amount to frmCobrar, and cobrarSeleccionados writes the charged
' quantities to the database. lbIdFactura must hold the invoice id before any query runs.
Imports MySql.Data.MySqlClient

Public Class frmFraccionarCobro
    ''' <summary>
    ''' Adds rows to lvNota without clearing it and reaches each new item by the loop index r, so it
    ''' must be called while lvNota is empty and after lbIdFactura has been set.
    ''' </summary>
    Friend Sub cargarDatos()
        Dim dt As DataTable
        ' Only lines with something left to charge are returned. Their cantidad is the pending
        ' amount and their total is that amount times precio: cantidad 5 with cobrados 2 at precio
        ' 10 comes back as cantidad 3 and total 30.
        dt = consultar("SELECT ing_facturaspartidas.id, (ing_facturaspartidas.cantidad-ing_facturaspartidas.cobrados) cantidad, alm_productos.concepto, ing_facturaspartidas.precio, (ing_facturaspartidas.cantidad-ing_facturaspartidas.cobrados)*ing_facturaspartidas.precio total FROM ing_facturaspartidas JOIN alm_productos ON ing_facturaspartidas.idProducto=alm_productos.id WHERE ing_facturaspartidas.idfactura=" & lbIdFactura.Text & " And (ing_facturaspartidas.cantidad-ing_facturaspartidas.cobrados)>0", bdEmpresaServer)
        For r = 0 To dt.Rows.Count - 1
            With lvNota
                ' Every row in both lists uses this layout: Text is the line id, and subitems 1 to
                ' 4 are quantity, concept, price and total. The other methods read the columns by
                ' these positions.
                .Items.Add(dt.Rows(r)("id")) ' = idPartida
                .Items(r).SubItems.Add(FormatNumber(dt.Rows(r)("cantidad")))
                .Items(r).SubItems.Add(dt.Rows(r)("concepto"))
                .Items(r).SubItems.Add(FormatNumber(dt.Rows(r)("precio")))
                .Items(r).SubItems.Add(FormatNumber(dt.Rows(r)("total")))
            End With
        Next
        sumar()
    End Sub

    Private Sub lvNota_Click(sender As Object, e As EventArgs) Handles lvNota.Click
        ' Values are parsed back from the text that FormatNumber displayed, so every quantity and
        ' price goes through a string-to-Double conversion.
        Dim r As Integer = lvNota.SelectedIndices(0)
        Dim id As Integer = lvNota.Items(r).Text
        ' The amount moved is 1, or the whole quantity when the row holds less than one: 3 gives
        ' 1, and 0.5 gives 0.5.
        Dim cantidad As Double = Math.Min(1, CDbl(lvNota.Items(r).SubItems(1).Text()))
        Dim producto As String = lvNota.Items(r).SubItems(2).Text()
        Dim precio As Double = lvNota.Items(r).SubItems(3).Text()
        Dim cant1 As Double = lvNota.Items(r).SubItems(1).Text()

        ' One unit moves per click, or all a row of less than one unit has (a half portion). The row
        ' stays with its total recomputed from the unit price (3 at 12.50 becomes 2 at 25.00), or
        ' is removed when its last unit leaves.
        Dim c1 As Double = cant1 - cantidad
        If c1 > 0 Then
            Dim t1 As Double = c1 * precio
            lvNota.Items(r).SubItems(1).Text = FormatNumber(c1)
            lvNota.Items(r).SubItems(4).Text = FormatNumber(t1)
        Else
            lvNota.Items.RemoveAt(r)
            lvNota.Refresh()
        End If

        ' When the line id is already on the charge side, the moved amount is added to that row
        ' and its total is recomputed. Each line therefore keeps at most one row per list.
        For r2 As Integer = 0 To lvDevolucion.Items.Count - 1
            If id = CDbl(lvDevolucion.Items(r2).Text) Then
                Dim c2 As Double = lvDevolucion.Items(r2).SubItems(1).Text()
                c2 = c2 + cantidad
                Dim t2 As Double = c2 * precio
                lvDevolucion.Items(r2).SubItems(1).Text = FormatNumber(c2)
                lvDevolucion.Items(r2).SubItems(4).Text = FormatNumber(t2)

                sumar()
                Exit Sub
            End If
        Next
        ' The count taken before Add is the index of the item about to be added, which the subitem
        ' calls need.
        Dim s As Integer = lvDevolucion.Items.Count
        With Me.lvDevolucion
            .Items.Add(id)
            .Items(s).SubItems.Add(FormatNumber(cantidad))
            .Items(s).SubItems.Add(producto)
            .Items(s).SubItems.Add(FormatNumber(precio))
            .Items(s).SubItems.Add(FormatNumber(cantidad * precio))
        End With
        sumar()
    End Sub

    Private Sub lvDevolucion_Click(sender As Object, e As EventArgs) Handles lvDevolucion.Click
        Dim r As Integer = lvDevolucion.SelectedIndices(0)
        Dim id As Integer = lvDevolucion.Items(r).Text
        Dim cantidad As Double = Math.Min(1, CDbl(lvDevolucion.Items(r).SubItems(1).Text()))
        Dim producto As String = lvDevolucion.Items(r).SubItems(2).Text()
        Dim precio As Double = lvDevolucion.Items(r).SubItems(3).Text()
        Dim t3 As Double = lvDevolucion.Items(r).SubItems(4).Text()
        Dim cant1 As Double = lvDevolucion.Items(r).SubItems(1).Text()

        ' Mirror of lvNota_Click: one unit (or less, as there) goes back from the charge side to
        ' the account side.
        Dim c1 As Double = cant1 - cantidad
        If c1 > 0 Then
            Dim t1 As Double = c1 * precio
            lvDevolucion.Items(r).SubItems(1).Text = FormatNumber(c1)
            lvDevolucion.Items(r).SubItems(4).Text = FormatNumber(t1)
        Else
            lvDevolucion.Items.RemoveAt(r)
            lvDevolucion.Refresh()
        End If

        ' When the line is already on the account side, the amount merges into that row. Otherwise
        ' the line is appended as a new row.
        For r2 As Integer = 0 To lvNota.Items.Count - 1
            If id = CDbl(lvNota.Items(r2).Text) Then
                Dim c2 As Double = lvNota.Items(r2).SubItems(1).Text()
                c2 = c2 + cantidad
                Dim t2 As Double = c2 * precio
                lvNota.Items(r2).SubItems(1).Text = FormatNumber(c2)
                lvNota.Items(r2).SubItems(4).Text = FormatNumber(t2)

                sumar()
                Exit Sub
            End If
        Next
        Dim s As Integer = lvNota.Items.Count
        With Me.lvNota
            .Items.Add(id)
            .Items(s).SubItems.Add(FormatNumber(cantidad))
            .Items(s).SubItems.Add(producto)
            .Items(s).SubItems.Add(FormatNumber(precio))
            .Items(s).SubItems.Add(FormatNumber(cantidad * precio))
        End With
        sumar()
    End Sub

    ''' <summary>
    ''' Reloads from the database and discards any moves. Every pending line goes to the charge
    ''' side, so the whole remaining bill is charged. Both lists are cleared first so that index r
    ''' matches each new item.
    ''' </summary>
    Private Sub btnTodoTiket_Click(sender As Object, e As EventArgs) Handles btnTodoTiket.Click
        lvNota.Items.Clear()
        lvDevolucion.Items.Clear()
        Dim dt As DataTable
        dt = consultar("SELECT ing_facturaspartidas.id, (ing_facturaspartidas.cantidad-ing_facturaspartidas.cobrados) cantidad, alm_productos.concepto, ing_facturaspartidas.precio, (ing_facturaspartidas.cantidad-ing_facturaspartidas.cobrados)*ing_facturaspartidas.precio total FROM ing_facturaspartidas JOIN alm_productos ON ing_facturaspartidas.idProducto=alm_productos.id WHERE ing_facturaspartidas.idfactura=" & lbIdFactura.Text & " And (ing_facturaspartidas.cantidad-ing_facturaspartidas.cobrados)>0", bdEmpresaServer)
        For r = 0 To dt.Rows.Count - 1
            Dim id As Integer = dt.Rows(r)("id")
            Dim producto As String = dt.Rows(r)("concepto")
            Dim cantidad As Double = dt.Rows(r)("cantidad")
            Dim precio As Double = dt.Rows(r)("precio")
            Dim total As Double = dt.Rows(r)("total")
            With lvDevolucion
                .Items.Add(id)
                .Items(r).SubItems.Add(FormatNumber(cantidad))
                .Items(r).SubItems.Add(producto)
                .Items(r).SubItems.Add(FormatNumber(precio))
                .Items(r).SubItems.Add(FormatNumber(total))
            End With
        Next
        sumar()
    End Sub

    ''' <summary>
    ''' The reverse reset: every pending line goes back to the account side and nothing is left to
    ''' charge.
    ''' </summary>
    Private Sub btnTodoDevolucion_Click(sender As Object, e As EventArgs) Handles btnTodoDevolucion.Click
        lvNota.Items.Clear()
        lvDevolucion.Items.Clear()
        Dim dt As DataTable
        dt = consultar("SELECT ing_facturaspartidas.id, (ing_facturaspartidas.cantidad-ing_facturaspartidas.cobrados) cantidad, alm_productos.concepto, ing_facturaspartidas.precio, (ing_facturaspartidas.cantidad-ing_facturaspartidas.cobrados)*ing_facturaspartidas.precio total FROM ing_facturaspartidas JOIN alm_productos ON ing_facturaspartidas.idProducto=alm_productos.id WHERE ing_facturaspartidas.idfactura=" & lbIdFactura.Text & " And (ing_facturaspartidas.cantidad-ing_facturaspartidas.cobrados)>0", bdEmpresaServer)
        For r = 0 To dt.Rows.Count - 1
            Dim id As Integer = dt.Rows(r)("id")
            Dim producto As String = dt.Rows(r)("concepto")
            Dim cantidad As Double = dt.Rows(r)("cantidad")
            Dim precio As Double = dt.Rows(r)("precio")
            Dim total As Double = dt.Rows(r)("total")
            With lvNota
                .Items.Add(id)
                .Items(r).SubItems.Add(FormatNumber(cantidad))
                .Items(r).SubItems.Add(producto)
                .Items(r).SubItems.Add(FormatNumber(precio))
                .Items(r).SubItems.Add(FormatNumber(total))
            End With
        Next
        sumar()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Dispose()
    End Sub

    Private Sub btnDevolver_Click(sender As Object, e As EventArgs) Handles btnDevolver.Click
        ' The receipt is built from lvDevolucion before the payment dialog opens, and only when
        ' the company setting reciboEnFraccionado is true.
        If RWEMPRESA("reciboEnFraccionado") Then recibo()
        With frmCobrar
            .lbDestino.Text = "fraccionado"
            Dim total As Double
            ' total stays at 0 when the charge total reads zero. Otherwise it takes lbCobro's
            ' formatted text converted to Double.
            If lbCobro.Text <> 0 Then
                total = lbCobro.Text
            End If
            ' The invoice id and amount are set on frmCobrar before carcularDevolucion runs.
            ' ShowDialog is modal, so the code after it waits until the dialog closes.
            .lbIdFactura.Text = lbIdFactura.Text
            .txtTotal.Text = FormatNumber(total)
            .carcularDevolucion()
            .ShowDialog()
        End With
        ' Once the last part is charged the bill is closed and so is this form, after the payment
        ' dialog on top of it has gone.
        If lvNota.Items.Count = 0 AndAlso lvDevolucion.Items.Count = 0 Then Dispose()
    End Sub

    ''' <summary>
    ''' Builds a table whose columns match lvDevolucion: an Int32 id, a String concept and Decimal
    ''' columns for quantity, price and total. Each cell gets the displayed text, and the DataRow
    ''' converts it to the column type on assignment.
    ''' </summary>
    Private Sub recibo()
        Dim dt = New DataTable("recibo")

        'Create new DataColumn, set DataType, 
        'ColumnName and add to DataTable.    
        Dim id As New DataColumn("Id")
        id.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(id)

        'Create second column.
        Dim cantidad As New DataColumn("cantidad")
        cantidad.DataType = System.Type.GetType("System.Decimal")
        dt.Columns.Add(cantidad)

        'Create third column.
        Dim concepto As New DataColumn("concepto")
        concepto.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(concepto)

        Dim precio As New DataColumn("precio")
        precio.DataType = System.Type.GetType("System.Decimal")
        dt.Columns.Add(precio)

        Dim total As New DataColumn("total")
        total.DataType = System.Type.GetType("System.Decimal")
        dt.Columns.Add(total)

        ''Create Row to populate the DataTable.
        Dim dRow As DataRow
        dRow = dt.NewRow()

        Dim k As Integer
        With Me.lvDevolucion
            For k = 0 To .Items.Count - 1
                dRow = dt.NewRow()
                ' DataTable column lookup ignores case when the name is unambiguous, so "id"
                ' reaches the column created as "Id".
                dRow("id") = .Items(k).Text
                dRow("cantidad") = .Items(k).SubItems(1).Text
                dRow("concepto") = .Items(k).SubItems(2).Text
                dRow("precio") = .Items(k).SubItems(3).Text
                dRow("total") = .Items(k).SubItems(4).Text
                dt.Rows.Add(dRow)
            Next
        End With


        ' The invoice id and the finished table are passed to imprimirRecibo.
        imprimirRecibo(CInt(lbIdFactura.Text), dt)

    End Sub

    ''' <summary>
    ''' When the account side still has rows, each charge-side line adds its shown quantity to
    ''' cobrados. For example, cobrados 2 plus 1 moved gives 3, so the next query shows cantidad
    ''' minus 3 as pending.
    ''' </summary>
    Friend Sub cobrarSeleccionados()
        ' With nothing left on the account side, the whole invoice is settled. It is marked
        ' COBRADO, its table is freed, every line gets cobrados set to cantidad whatever was
        ' selected, and the charge side is cleared so btnDevolver_Click closes the form.
        If lvNota.Items.Count = 0 Then
            execSql("UPDATE ing_facturas SET estado='COBRADO' WHERE id=" & lbIdFactura.Text & "", bdEmpresaServer)
            execSql("UPDATE lcl_mesas SET estado = '', idFactura=0 WHERE idFactura =" & lbIdFactura.Text & "", bdEmpresaServer)
            consultar("UPDATE ing_facturaspartidas SET cobrados=cantidad WHERE idfactura=" & lbIdFactura.Text & "", bdEmpresaServer)
            lvDevolucion.Items.Clear()
        Else
            Dim r As Integer
            With Me.lvDevolucion
                For r = 0 To .Items.Count - 1
                    Dim idPartida As Integer = .Items(r).Text
                    ' The displayed quantity goes through formatoDecimalDb before it is placed,
                    ' quoted, in the UPDATE.
                    Dim cantidad As String = formatoDecimalDb(.Items(r).SubItems(1).Text)
                    execSql("UPDATE ing_facturaspartidas SET cobrados=cobrados+'" & cantidad & "' WHERE id=" & idPartida & "", bdEmpresaServer)
                Next
                ' Clearing the charge side keeps the same quantities from being added twice.
                ' lvNota keeps what is still owed, and sumar then sets lbCobro back to zero.
                .Items.Clear()
            End With
            sumar()

        End If
    End Sub
    ''' <summary>
    ''' Adds up column 4 of each list, putting lvNota's sum in lbCuenta and lvDevolucion's sum in
    ''' lbCobro. For example, rows of 25.00 and 12.50 give 37.50. btnDevolver_Click reads lbCobro,
    ''' so this must run after every change to either list.
    ''' </summary>
    Private Sub sumar()
        Dim tCuenta As Double = 0
        Dim tCobro As Double

        For x As Integer = 0 To lvNota.Items.Count - 1
            Dim t As Double = lvNota.Items(x).SubItems(4).Text
            tCuenta = tCuenta + t
        Next
        lbCuenta.Text = FormatNumber(tCuenta)

        tCobro = 0
        For x As Integer = 0 To lvDevolucion.Items.Count - 1
            Dim t As Double = lvDevolucion.Items(x).SubItems(4).Text
            tCobro = tCobro + t
        Next
        lbCobro.Text = FormatNumber(tCobro)
    End Sub

    Private Sub frmFraccionarCobro_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub lvNota_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvNota.SelectedIndexChanged

    End Sub
End Class
