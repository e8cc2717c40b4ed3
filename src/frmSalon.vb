''' <summary>
''' Shows one salon's floor plan with its tables, and lets the user pick a table either to open it
''' or to move another table's bill onto it. cargarsalon fills in the title and the plan image, then
''' cargarMesas adds one PictureBox per table row, sized, placed and coloured by state, with a
''' full-size label on top whose Tag holds the table id. ClickPbMesa branches on lbDestino.Text, and
''' for a transfer lbIdMesaTraspaso must already hold the origin table id. A free target takes over
''' the origin's state and invoice, while a pending target goes through frmMensaje before
''' traspasarMesaProductos merges the invoice lines. All reads and writes go to bdEmpresaServer
''' through consultar and execSql.
''' </summary>
Public Class frmSalon
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub
    Friend Sub cargarsalon(idSalon As Integer)
        ' Rows(0) expects the id to exist, so an unknown id throws before anything on the form
        ' changes.
        Dim rwSalon As DataRow = consultar("SELECT * FROM lcl_salones WHERE id=" & idSalon & "", bdEmpresaServer).Rows(0)
        lbTitulo.Text = "  " & rwSalon.Item("nombre") & "  "
        ' The plan file has no extension. It comes from the local web folder (the same path as in
        ' modTaberdic.importarSalones), or from the server share when the server is not localhost.
        Dim rutaPlano As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "C:" & IO.Path.DirectorySeparatorChar, "wamp64", "www", NOMBREAPP, "archivo", "emp_" & RWEMPRESA.Item("id"), "planos", "plano_" & idSalon)
        If RWCONTROL.Item("servidor") <> "localhost" Then
            rutaPlano = "\\" & RWCONTROL.Item("servidor") & "\archivo\emp_" & RWEMPRESA.Item("id") & "\planos\plano_" & idSalon
        End If
        If IO.File.Exists(rutaPlano) Then
            ' Copying into a new Bitmap and then disposing the loaded image releases the file, so
            ' it is not held open while the plan is shown.
            Using imgPlano As Image = Image.FromFile(rutaPlano)
                pbPlano.Image = New Bitmap(imgPlano)
            End Using
        Else
            pbPlano.Image = Nothing
        End If
        ' The tables are added even when there is no plan image, as child controls of pbPlano.
        cargarMesas(idSalon)
    End Sub
    Private Sub cargarMesas(idSalon As Integer)
        Dim dtMesas As DataTable = consultar("SELECT * FROM lcl_mesas WHERE idsalon=" & idSalon & "", bdEmpresaServer)
        For i = 0 To dtMesas.Rows.Count - 1
            Dim rutaImagenMesa As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "mesas", dtMesas.Rows(i).Item("idmesa"))

            ' The width is 50 px per unit of tamaño, and the height keeps the image's aspect
            ' ratio: tamaño 2 with a 200×100 image gives 100 wide by 50 high.
            Dim mesaTamaño As Double = 50 * dtMesas.Rows(i).Item("tamaño")
            Dim mesasTamañoHeight As Double
            ' The table image is named by idmesa under the application's mesas folder, and
            ' FromFile throws if it is missing.
            Using imgTamaño As Image = Image.FromFile(rutaImagenMesa)
                mesasTamañoHeight = imgTamaño.Height / imgTamaño.Width * mesaTamaño
            End Using

            Dim mesaPX As Integer = dtMesas.Rows(i).Item("x")
            Dim mesaPY As Integer = dtMesas.Rows(i).Item("y")
            Dim mesaPorceX As Double = mesaPX / mesaPY
            ' The stored coordinates are scaled by 1.34 and converted back to Integer, so x=100
            ' lands at 134.
            mesaPX *= 1.34
            mesaPY *= 1.34

            Dim newPb As New PictureBox
            With newPb
                .Name = dtMesas.Rows(i).Item("id")
                ' A rotated table swaps width and height here, and its bitmap is turned 90 degrees
                ' below, so a 100×50 table becomes 50×100.
                If dtMesas.Rows(i).Item("rotar") Then
                    .Size = New Size(mesasTamañoHeight, mesaTamaño)
                Else
                    .Size = New Size(mesaTamaño, mesasTamañoHeight)
                End If
                .Location = New Point(mesaPX, mesaPY)
                .SizeMode = PictureBoxSizeMode.Zoom
                ' The state colour shows through the transparent parts of the table image.
                Select Case dtMesas.Rows(i).Item("estado")
                    Case "PENDIENTE"
                        .BackColor = Color.Red
                    Case "CUENTA"
                        .BackColor = Color.Yellow
                    Case "OCUPADO"
                        .BackColor = Color.Blue
                    Case Else
                        .BackColor = Color.Transparent
                End Select
                Using imgMesa As Image = Image.FromFile(rutaImagenMesa)
                    .Image = New Bitmap(imgMesa)
                End Using
                AddHandler newPb.Click, AddressOf ClickPbMesa
            End With
            Dim newImage As Image = newPb.Image

            ' newImage is the same Bitmap object the PictureBox holds, so RotateFlip turns it in
            ' place.
            If dtMesas.Rows(i).Item("rotar") Then
                newImage.RotateFlip(RotateFlipType.Rotate90FlipNone)
            End If

            Dim lbMesa As New Label
            With lbMesa
                ' The label's Tag carries the table id that ClickPbMesa reads, and the label
                ' covers the whole PictureBox.
                .Tag = dtMesas.Rows(i).Item("id")
                .Name = "lbMesa" & dtMesas.Rows(i).Item("nombre")
                .Text = dtMesas.Rows(i).Item("nombre")
                .Font = New Font("Times New Roman", 8, FontStyle.Bold)
                .ForeColor = Color.White
                .Width = newPb.Width
                .Height = newPb.Height
                .Parent = newPb
                .TextAlign = ContentAlignment.MiddleCenter
                .BackColor = Color.Transparent
                AddHandler lbMesa.Click, AddressOf ClickPbMesa
            End With
            newPb.Controls.Add(lbMesa)
            pbPlano.Controls.Add(newPb)
        Next
    End Sub

    Private Sub ClickPbMesa(sender As Object, e As EventArgs)
        ' sender is cast to Label, and the table id comes from its Tag.
        Dim idMesa As Integer = CType(sender, Label).Tag
        ' "traspaso" moves the table named in lbIdMesaTraspaso onto the clicked table, while ""
        ' opens the clicked table in frmPrincipal.
        Select Case lbDestino.Text
            Case "traspaso"
                Dim rwMesa As DataRow = consultar("SELECT * FROM lcl_mesas WHERE id=" & idMesa & "", bdEmpresaServer).Rows(0)
                Select Case rwMesa.Item("estado")
                    ' Only free ("") and PENDIENTE targets do anything; any other state leaves the
                    ' data unchanged and keeps the plan open.
                    Case ""
                        Dim idMesaOrigen As Integer = lbIdMesaTraspaso.Text
                        ' The origin row is read before it is cleared, so its estado and idFactura
                        ' can be copied to the target.
                        Dim rwMesaOrigen As DataRow = consultar("SELECT * FROM lcl_mesas WHERE id=" & idMesaOrigen & "", bdEmpresaServer).Rows(0)
                        execSql("UPDATE lcl_mesas SET estado='', idFactura=0 WHERE id=" & idMesaOrigen & "", bdEmpresaServer)
                        execSql("UPDATE lcl_mesas SET estado='" & rwMesaOrigen.Item("estado") & "', idFactura=" & rwMesaOrigen.Item("idFactura") & " WHERE id=" & idMesa & "", bdEmpresaServer)
                        Me.Dispose()
                    Case "PENDIENTE"
                        With frmMensaje
                            .lbMensaje.Text = "Esta mesa esta pendiente, ¿desea añadir los productos de la mesa de origen?"
                            .pnSiNo.Visible = True
                            .btnAceptar.Visible = False
                            ' The part after the $ passes the target table id to frmMensaje.
                            .lbDestino.Text = "salones_traspasarProductos$" & idMesa
                            .ShowDialog()
                            ' After a yes the products have been moved and the plan closes, once
                            ' the message on top of it has gone.
                            If .respuesta Then Me.Dispose()
                        End With
                End Select
            Case ""
                frmPrincipal.cargarMesaSalon(idMesa)
                Me.Dispose()
        End Select
    End Sub
    Friend Sub traspasarMesaProductos(idMesaDestino As Integer)
        ' The origin comes from lbIdMesaTraspaso, which must hold an integer table id.
        Dim idMesaOrigen As Integer = lbIdMesaTraspaso.Text
        Dim dtPartidasOrigen As DataTable = consultar("SELECT ing_facturaspartidas.* FROM lcl_mesas JOIN ing_facturaspartidas ON lcl_mesas.idFactura=ing_facturaspartidas.idfactura WHERE lcl_mesas.id=" & idMesaOrigen, bdEmpresaServer)
        Dim idFacturaOrigen As Integer = consultar("SELECT idFactura FROM lcl_mesas WHERE id=" & idMesaOrigen, bdEmpresaServer).Rows(0).Item("idFactura")
        ' The destination lines are read only once, so lines inserted by this loop are not matched
        ' by later origin lines of the same product.
        Dim dtPartidasDestino As DataTable = consultar("SELECT ing_facturaspartidas.* FROM lcl_mesas JOIN ing_facturaspartidas ON lcl_mesas.idFactura=ing_facturaspartidas.idfactura WHERE lcl_mesas.id=" & idMesaDestino, bdEmpresaServer)
        Dim idFacturaDestino As Integer = consultar("SELECT idFactura FROM lcl_mesas WHERE id=" & idMesaDestino, bdEmpresaServer).Rows(0).Item("idFactura")
        For i = 0 To dtPartidasOrigen.Rows.Count - 1
            Dim idProducto As Integer = dtPartidasOrigen.Rows(i).Item("idProducto")
            Dim cantidad As Decimal = dtPartidasOrigen.Rows(i).Item("cantidad")
            Dim cobrados As Decimal = dtPartidasOrigen.Rows(i).Item("cobrados")
            Dim precio As Decimal = dtPartidasOrigen.Rows(i).Item("precio")
            Dim iva As Decimal = dtPartidasOrigen.Rows(i).Item("iva")
            Dim sw As Boolean = False
            For e = 0 To dtPartidasDestino.Rows.Count - 1
                ' Only the first destination line with the same product is updated, priced with
                ' the origin price: origin 2 at 1.50 onto destination 3 gives cantidad and
                ' impresos 5 and a total of 7.50.
                If idProducto = dtPartidasDestino.Rows(e).Item("idProducto") Then
                    Dim idPartida As Integer = dtPartidasDestino.Rows(e).Item("id")
                    Dim cantidadDestino As Decimal = dtPartidasDestino.Rows(e).Item("cantidad")
                    Dim cobradosDestino As Decimal = dtPartidasDestino.Rows(e).Item("cobrados")
                    Dim cantidadNueva As Decimal = cantidadDestino + cantidad
                    Dim cobradosNuevo As Decimal = cobradosDestino + cobrados
                    Dim totalNuevo As Decimal = cantidadNueva * precio
                    Dim cantidadSQL As String = formatoDecimalDb(cantidadNueva)
                    Dim cobradosSQL As String = formatoDecimalDb(cobradosNuevo)
                    Dim totalSQL As String = formatoDecimalDb(totalNuevo)
                    execSql("UPDATE ing_facturaspartidas SET cantidad=" & cantidadSQL & ", impresos=" & cantidadSQL & ", cobrados='" & cobradosSQL & "', total='" & totalSQL & "' WHERE id=" & idPartida, bdEmpresaServer)
                    sw = True
                    Exit For
                End If
            Next
            ' With no match, the origin line is copied onto the destination invoice, with impresos
            ' equal to cantidad and empty comentarios.
            If sw = False Then
                Dim cantidadSQL As String = formatoDecimalDb(cantidad)
                Dim cobradosSQL As String = formatoDecimalDb(cobrados)
                Dim precioSQL As String = formatoDecimalDb(precio)
                Dim totalSQL As String = formatoDecimalDb(cantidad * precio)
                Dim ivaSQL As String = formatoDecimalDb(iva)
                execSql("INSERT INTO ing_facturaspartidas (idfactura, idProducto, cantidad, impresos, cobrados, precio, total, iva, comentarios) VALUES (" & idFacturaDestino & ", " & idProducto & ", '" & cantidadSQL & "', '" & cantidadSQL & "', '" & cobradosSQL & "', '" & precioSQL & "', '" & totalSQL & "', '" & ivaSQL & "', '')", bdEmpresaServer)
            End If

        Next
        ' After the merge, every table still pointing at the origin invoice is freed, then that
        ' invoice and its lines are deleted.
        execSql("UPDATE lcl_mesas  SET lcl_mesas.estado = '', idFactura=0 WHERE idFactura=" & idFacturaOrigen & "", bdEmpresaServer)
        execSql("DELETE FROM ing_facturas WHERE id=" & idFacturaOrigen & "", bdEmpresaServer)
        execSql("DELETE FROM ing_facturaspartidas WHERE idfactura=" & idFacturaOrigen & "", bdEmpresaServer)
    End Sub
End Class
