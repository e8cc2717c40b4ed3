Option Explicit On

Imports MySql.Data.MySqlClient

Public Class frmListaGrupos

    ''' <summary>
    '''  Carga el listado de grupos
    ''' </summary>
    Friend Sub cargarListado(lvCombinaciones As ListView)
        Dim tabla As DataTable = consultar("SELECT * FROM alm_grupos ORDER BY orden", bdEmpresaServer)

        ' Clearing first keeps list item i aligned with table row i, which the loop below
        ' addresses by position.
        lvListado.Items.Clear()
        ' CARGAMOS EL LISTADO CON TODOS LOS GRUPOS ORDENADOS
        For i = 0 To tabla.Rows.Count - 1
            ' The id is padded with four spaces; this padded text is what later comparisons
            ' convert and what gets copied into the combination list.
            lvListado.Items.Add("    " & tabla.Rows(i)("id"))
            With tabla.Rows(i)
                lvListado.Items(i).SubItems.Add(.Item("concepto"))
            End With
            ' The stored colour is read as one packed ARGB integer.
            lvListado.Items(i).BackColor = System.Drawing.Color.FromArgb(CInt(tabla.Rows(i)("color")))
        Next

        ' COMPROBAMOS CUAL ESTA EN EL LISTA DE COMBINADOS
        For l = 0 To lvCombinaciones.Items.Count - 1
            Dim idItem As Integer = lvCombinaciones.Items(l).Text

            ' Miramos si el IdItem está en la lista
            For i = 0 To lvListado.Items.Count - 1
                ' Comparing an Integer with the text converts it numerically, so the leading
                ' spaces do not matter.
                If idItem = lvListado.Items(i).Text Then
                    lvListado.Items(i).Checked = True
                    Exit For
                End If
            Next
        Next
        lvListado.HideSelection = True

    End Sub
    ''' <summary>
    ''' Cerramos el formulario
    ''' </summary>
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Añadimos el registro seleccionado
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click


        ' COMPROBAMOS CUAL ESTA CHECKED Y LO CARGAMOS EN EL LISTADO
        frmEditarGrupo.lvCombinaciones.Items.Clear()
        For i = 0 To lvListado.Items.Count - 1
            If lvListado.Items(i).Checked Then
                With frmEditarGrupo.lvCombinaciones
                    ' Count is taken before Add so it indexes the item just added.
                    Dim num As Integer = .Items.Count
                    .Items.Add((lvListado.Items(i).Text))
                    .Items(num).SubItems.Add(lvListado.Items(i).SubItems(1).Text)
                End With
            End If
        Next

        Me.Dispose()
    End Sub


End Class
