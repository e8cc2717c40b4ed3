''' <summary>
''' This is the on-screen numeric keypad. It edits txtTexto at the caret and mirrors the result into
''' txt, the same way frmTecladoAlfabetico does.
''' </summary>
Public Class frmTecladoNumerico
    Public Property txt As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The text txt had when the keypad opened; Cancelar puts it back.
    ''' </summary>
    Dim textoInicial As String = ""

    Private Sub frmTecladoNumerico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Callers set txt before ShowDialog, so its text is still the original one here.
        textoInicial = txt.Text
        btnDecimal.Text = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
    End Sub

    '*****************************************FUNCIONES BOTONES********************************************

    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click
        ' No copy is needed on Enter because TextChanged has already kept txt up to date.
        Me.Dispose()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        txt.Text = textoInicial
        Me.Dispose()
    End Sub

    Private Sub btnNumero_Click(sender As Object, e As EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click,
                                                                           btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click,
                                                                           btnDecimal.Click
        enviar(CType(sender, Button).Text)
    End Sub

    Private Sub btnRetroceso_Click(sender As Object, e As EventArgs) Handles btnRetroceso.Click
        enviar("retroceso")
    End Sub

    '**********************************Envio del carácter al textbox correspondiente******************************************

    Private Sub enviar(caracter As String)
        With txtTexto
            Dim pos As Integer = .SelectionStart
            Dim tmp As String = .Text 'Texto completo

            If caracter = "retroceso" Then
                ' Backspace removes the character left of the caret; at position 0 nothing changes.
                If pos > 0 Then
                    tmp = tmp.Substring(0, pos - 1) & tmp.Substring(pos, tmp.Length - pos)
                    .Text = tmp
                    .SelectionStart = pos - 1
                End If
            Else
                tmp = tmp.Substring(0, pos) & caracter & tmp.Substring(pos, tmp.Length - pos)
                .Text = tmp
                .SelectionStart = pos + caracter.Length
            End If
        End With
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ' Setting Text raises TextChanged, which also clears the linked text box.
        txtTexto.Text = ""
    End Sub

    Private Sub txtTexto_TextChanged(sender As Object, e As EventArgs) Handles txtTexto.TextChanged
        Try
            ' Every change is copied into the linked text box. Callers set txtTexto before txt, so
            ' the first change finds txt unset and the exception is swallowed.
            txt.Text = txtTexto.Text
        Catch ex As Exception

        End Try
    End Sub

End Class
