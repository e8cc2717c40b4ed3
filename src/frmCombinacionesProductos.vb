''' <summary>
''' Shows the combinations available for one product as a grid of toggle buttons, keeps a label of
''' the chosen names and a running price in step with them, and adds the result to
''' frmPrincipal.lvNota. cargarCombinaciones must run first, because it fills tbCombinaciones and
''' rwProductoCombinacion, which the click and add handlers read later. Each toggle rebuilds the
''' whole selection from button colours, so the colour blue is the only record of what is selected.
''' Adding either bumps the quantity of a matching order line or appends a new line.
''' </summary>
Public Class frmCombinacionesProductos

    Dim rwProductoCombinacion As DataRow
    Dim tbCombinaciones As DataTable
    Friend Sub cargarCombinaciones(rwProducto As DataRow)

        rwProductoCombinacion = rwProducto
        ' Loads the product rows whose idgrupo is a combination linked to the given product's
        ' group; each row becomes one button.
        tbCombinaciones = modConexionServer.consultar("SELECT alm_productos.*  
FROM alm_grupos_combinaciones
JOIN alm_productos ON alm_grupos_combinaciones.idCombinacion=alm_productos.idgrupo
WHERE alm_grupos_combinaciones.idGrupo =" & rwProducto.Item("idgrupo") & "", modConexionServer.bdEmpresaServer)

        Dim horizontal As Double = 5
        Dim vertical As Double = 5
        Dim ancho As Double = 80
        Dim alto As Double = 50
        ' Counts down from 8 per button so rows wrap after eight buttons: button 1 sits at (5,5),
        ' button 2 at (90,5), button 8 at (600,5) and button 9 at (5,60).
        Dim columna As Integer = 8
        Dim Btn As System.Windows.Forms.Button
        For fi As Integer = 0 To tbCombinaciones.Rows.Count - 1
            columna -= 1
            Btn = New System.Windows.Forms.Button
            With Btn
                ' The row id is stored in Name so escribirCombinaciones can find the row again in
                ' tbCombinaciones.
                .Name = tbCombinaciones.Rows(fi).Item("id")
                .Size = New Size(ancho, alto)
                .Location = New Point(horizontal, vertical)
                .BackColor = SystemColors.Control
                .Text = tbCombinaciones.Rows(fi).Item("concepto")
                .Font = New Font("Times New Roman", RWCONTROL.Item("tamañoLetra"), FontStyle.Bold)
                AddHandler Btn.Click, AddressOf clicBtnCombinacion
            End With
            pnCombinacion.Controls.Add(Btn)
            If columna = 0 Then
                vertical = vertical + alto + 5
                horizontal = 5
                columna = 8
            Else
                horizontal = horizontal + ancho + 5
            End If
        Next
    End Sub
    Private Sub clicBtnCombinacion(sender As Object, e As System.EventArgs)
        Dim BtnCombinacion = CType(sender, Button)
        With BtnCombinacion
            ' Blue marks a selected combination, and a second click returns the button to the
            ' default colours.
            If .BackColor = Color.Blue Then
                .BackColor = SystemColors.Control
                .ForeColor = Color.Black
            Else
                .BackColor = Color.Blue
                .ForeColor = Color.White
            End If
        End With

        escribirCombinaciones()
    End Sub

    Private Sub escribirCombinaciones()

        ' Rebuilt from zero on every toggle by scanning all buttons, so selections and price never
        ' drift apart.
        Dim cntPreciosCombinaciones As Decimal = 0
        Dim listaCombinaciones As New List(Of String)
        For Each ctrl As Control In pnCombinacion.Controls
            If TypeOf ctrl Is Button Then
                Dim btn As Button = DirectCast(ctrl, Button)
                If btn.BackColor = Color.Blue Then
                    ' Name holds the row id set in cargarCombinaciones and is converted back to a
                    ' number here.
                    Dim idCombinacion As Integer = btn.Name
                    Dim rw() As DataRow = tbCombinaciones.Select("id = " & idCombinacion & "")
                    cntPreciosCombinaciones += rw(0).Item("incremento_combinacion")
                    listaCombinaciones.Add(btn.Text)
                End If
            End If
        Next
        Dim textoCombinado As String = String.Join(", ", listaCombinaciones)
        lbCombinaciones.Text = textoCombinado

        ' Base price plus the summed increments, e.g. 10 with increments 1.5 and 2 gives 13.5;
        ' FormatNumber with -1 uses the regional default decimals.
        lbPrecio.Text = FormatNumber(CType(lbPrecioOriginal.Text, Double) + cntPreciosCombinaciones, -1)

    End Sub

    Private Sub btnAñadirProducto_Click(sender As Object, e As EventArgs) Handles btnAñadirProducto.Click

        ' Combinations and comments are joined as one text, e.g. "Cheese, Bacon; no salt", and
        ' this text decides whether an existing line matches.
        Dim textoCombinacionesComentarios As String = lbCombinaciones.Text.Trim
        If txtComentarios.Text <> "" Then
            If textoCombinacionesComentarios <> "" Then
                textoCombinacionesComentarios &= "; "
            End If
            textoCombinacionesComentarios &= txtComentarios.Text
        End If


        ' A line matches only when both the product id (item text) and subitem 7 (the combination
        ' and comment text) are equal; otherwise a new line is added.
        For fi As Integer = 0 To frmPrincipal.lvNota.Items.Count - 1
            If frmPrincipal.lvNota.Items(fi).Text = lbIdProducto.Text Then
                If frmPrincipal.lvNota.Items(fi).SubItems(7).Text = textoCombinacionesComentarios Then
                    With frmPrincipal.lvNota
                        Dim cantidad As Double = .Items(fi).SubItems(1).Text
                        cantidad += 1
                        ' The amount is recomputed from the stored unit price, e.g. quantity 2 at
                        ' 4.50 gives 9.00.
                        Dim precioBase As Double = .Items(fi).SubItems(3).Text
                        Dim importeBase As Double = cantidad * precioBase
                        .Items(fi).SubItems(1).Text = FormatNumber(cantidad, -1)
                        .Items(fi).SubItems(4).Text = FormatNumber(importeBase, -1)
                        'Si no esta seleccionado el control de pedidos en el mostrador , escribimos la cantidad que va a pedir en el caso de que sea a domicilio
                        If RWCONTROL.Item("pedidosMostrador") = False Then
                            .Items(fi).SubItems(5).Text = FormatNumber(cantidad, -1)
                        End If
                    End With
                    Exit Sub
                End If
            End If
        Next
        With frmPrincipal.lvNota

            Dim cantidad As Double = 1
            ' Uses the adjusted price from lbPrecio, so combination increments are part of the
            ' unit price of the new line.
            Dim precioBase As Double = lbPrecio.Text
            Dim importeBase As Double = cantidad * precioBase

            Dim itemAñadido = .Items.Add(lbIdProducto.Text)
            Dim indice As Integer = itemAñadido.Index
            ' Subitems are appended in column order: quantity, concept, unit price, amount, sent,
            ' served, combinations text, time order, IVA.
            itemAñadido.SubItems.Add(FormatNumber(cantidad, -1))
            itemAñadido.SubItems.Add(rwProductoCombinacion!concepto)
            itemAñadido.SubItems.Add(FormatNumber(precioBase, -1))
            itemAñadido.SubItems.Add(FormatNumber(importeBase, -1))
            If RWCONTROL.Item("pedidosMostrador") = False Then
                itemAñadido.SubItems.Add(FormatNumber(cantidad, -1))
            Else
                itemAñadido.SubItems.Add(FormatNumber(0, -1)) ' ENVIADO
            End If
            itemAñadido.SubItems.Add(FormatNumber(0, -1)) 'SERVIDO
            itemAñadido.SubItems.Add(textoCombinacionesComentarios)
            itemAñadido.SubItems.Add(lbOrdenTiempo.Text)
            itemAñadido.SubItems.Add(lbIva.Text)
            Dim ordenTiempo As Integer = lbOrdenTiempo.Text
            ' Subitem 8 also keeps the time order as an Integer in its Tag.
            itemAñadido.SubItems(8).Tag = ordenTiempo

            ' A zero-price line is painted red instead of receiving the colour that colorPlato
            ' gives.
            If precioBase = 0 Then
                itemAñadido.BackColor = Color.Red
            Else
                frmPrincipal.colorPlato(lbOrdenTiempo.Text, indice)
            End If
            ' Reordering by time only runs when the line has a positive time order.
            If ordenTiempo > 0 Then
                frmPrincipal.ReordenarTiempo()
            End If
        End With

    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub

    Private Sub txtComentarios_Click(sender As Object, e As EventArgs) Handles txtComentarios.Click
        ' The on-screen keyboard opens only when TECLADOALFABETICO is set; otherwise normal typing
        ' applies.
        If TECLADOALFABETICO = False Then Exit Sub
        Dim ctrl As TextBox = sender
        With frmTecladoAlfabetico
            .txtTexto.Text = ctrl.Text
            .txt = ctrl
            .gbDestino.Text = "Comentarios"
            .ShowDialog()
        End With

        ' Runs only after the modal keyboard dialog closes, moving focus on from the comments box.
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtComentarios_TextChanged(sender As Object, e As EventArgs) Handles txtComentarios.TextChanged

    End Sub

    Private Sub frmCombinacionesProductos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
