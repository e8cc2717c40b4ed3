''' <summary>
''' Shows one button per salon from lcl_salones and, when one is clicked, opens frmSalon in transfer
''' mode for the table id in lbIdMesa, then disposes itself. cargarSalones must run first to build
''' the buttons.
''' </summary>
Public Class frmTraspasoMesa
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub
    Friend Sub cargarSalones()
        ' Clearing first keeps a repeated load from stacking duplicate buttons.
        Me.pnSalones.Controls.Clear()

        Dim tabla As DataTable
        Dim query As String = "SELECT * FROM  lcl_salones ORDER BY orden"
        tabla = consultar(query, bdEmpresaServer)

        Dim xPos As Double = 5
        Dim yPos As Double = 5
        Dim xWidth As Double = 80
        Dim xHeight As Double = 61


        For i As Integer = 0 To tabla.Rows.Count - 1


            Dim boton As New Button
            With boton
                ' The salon id is kept in the button Name and read back as an Integer by
                ' clicBtnSalon.
                .Name = tabla.Rows(i)("id")


                .Size = New Size(xWidth, xHeight)
                .Location = New Point(xPos, yPos)

                If Not IsDBNull(tabla.Rows(i)("color")) Then
                    .BackColor = Color.FromArgb(tabla.Rows(i)("color"))
                Else
                    ' The string "-1" converts to Integer -1, all ARGB bits set, which is opaque
                    ' white.
                    .BackColor = Color.FromArgb("-1")
                End If
                .Text = (tabla.Rows(i)("nombre"))

                .Font = frmPrincipal.fuente
                AddHandler .Click, AddressOf clicBtnSalon

            End With

            pnSalones.Controls.Add(boton)
            ' Only x advances, so buttons form one row: 5, 90, 175.
            xPos = xPos + xWidth + 5

        Next
    End Sub
    Private Sub clicBtnSalon(sender As Object, e As EventArgs)
        Dim idSalon As Integer = CType(sender, Button).Name

        With frmSalon
            .cargarsalon(idSalon)
            .lbDestino.Text = "traspaso"
            .lbIdMesaTraspaso.Text = lbIdMesa.Text
            ' ShowDialog blocks until frmSalon closes, and only then is this form disposed.
            .ShowDialog()
        End With
        Me.Dispose()

    End Sub

    Private Sub pnSalones_Paint(sender As Object, e As PaintEventArgs) Handles pnSalones.Paint

    End Sub
End Class
