''' <summary>
''' An on-screen keyboard form. Each key button passes its character to enviar, which inserts it at
''' the caret of txtTexto, or deletes the character before the caret for the backspace key.
''' txtTexto's TextChanged handler then copies the whole text into the externally supplied txt box.
''' The mayusculas flag, toggled by btnMayus, decides the letter case. When the gbDestino caption
''' reads "Buscar Producto", each edit also calls frmPrincipal.buscarProductos with the new text.
''' </summary>
Public Class frmTecladoAlfabetico
    ''' <summary>
    ''' Target text box that mirrors txtTexto; it is assigned from outside this form and only
    ''' written to, never read.
    ''' </summary>
    Public Property txt As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Starts True, so keys type their labels as written in uppercase; when False, enviar
    ''' lowercases every character before using it.
    ''' </summary>
    Friend mayusculas As Boolean = True

    '*****************************************FUNCIONES BOTONES********************************************

    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click
        ' Disposing closes the form; txt already holds the typed text because TextChanged copies
        ' it on every edit.
        Me.Dispose()
    End Sub
    Private Sub btn1_Click(sender As Object, e As EventArgs) Handles btn1.Click
        enviar("1")

    End Sub
    Private Sub btn2_Click(sender As Object, e As EventArgs) Handles btn2.Click
        enviar("2")

    End Sub

    Private Sub btn3_Click(sender As Object, e As EventArgs) Handles btn3.Click
        enviar("3")

    End Sub

    Private Sub btn4_Click(sender As Object, e As EventArgs) Handles btn4.Click
        enviar("4")

    End Sub

    Private Sub btn5_Click(sender As Object, e As EventArgs) Handles btn5.Click
        enviar("5")

    End Sub

    Private Sub btn6_Click(sender As Object, e As EventArgs) Handles btn6.Click
        enviar("6")

    End Sub

    Private Sub btn7_Click(sender As Object, e As EventArgs) Handles btn7.Click
        enviar("7")

    End Sub

    Private Sub btn8_Click(sender As Object, e As EventArgs) Handles btn8.Click
        enviar("8")

    End Sub

    Private Sub btn9_Click(sender As Object, e As EventArgs) Handles btn9.Click
        enviar("9")

    End Sub

    Private Sub btn0_Click(sender As Object, e As EventArgs) Handles btn0.Click
        enviar("0")

    End Sub

    Private Sub btnQ_Click(sender As Object, e As EventArgs) Handles btnQ.Click
        enviar("Q")

    End Sub

    Private Sub btnW_Click(sender As Object, e As EventArgs) Handles btnW.Click
        enviar("W")

    End Sub

    Private Sub btnE_Click(sender As Object, e As EventArgs) Handles btnE.Click
        enviar("E")

    End Sub

    Private Sub btnR_Click(sender As Object, e As EventArgs) Handles btnR.Click
        enviar("R")

    End Sub

    Private Sub btnT_Click(sender As Object, e As EventArgs) Handles btnT.Click
        enviar("T")

    End Sub

    Private Sub btnY_Click(sender As Object, e As EventArgs) Handles btnY.Click
        enviar("Y")

    End Sub

    Private Sub btnU_Click(sender As Object, e As EventArgs) Handles btnU.Click
        enviar("U")

    End Sub

    Private Sub btnI_Click(sender As Object, e As EventArgs) Handles btnI.Click
        enviar("I")

    End Sub

    Private Sub btnO_Click(sender As Object, e As EventArgs) Handles btnO.Click
        enviar("O")

    End Sub

    Private Sub btnP_Click(sender As Object, e As EventArgs) Handles btnP.Click
        enviar("P")

    End Sub

    Private Sub btnA_Click(sender As Object, e As EventArgs) Handles btnA.Click
        enviar("A")

    End Sub

    Private Sub btnS_Click(sender As Object, e As EventArgs) Handles btnS.Click
        enviar("S")

    End Sub

    Private Sub btnD_Click(sender As Object, e As EventArgs) Handles btnD.Click
        enviar("D")

    End Sub

    Private Sub btnF_Click(sender As Object, e As EventArgs) Handles btnF.Click
        enviar("F")

    End Sub

    Private Sub btnG_Click(sender As Object, e As EventArgs) Handles btnG.Click
        enviar("G")

    End Sub

    Private Sub btnH_Click(sender As Object, e As EventArgs) Handles btnH.Click
        enviar("H")

    End Sub

    Private Sub btnJ_Click(sender As Object, e As EventArgs) Handles btnJ.Click
        enviar("J")

    End Sub

    Private Sub btnK_Click(sender As Object, e As EventArgs) Handles btnK.Click
        enviar("K")

    End Sub

    Private Sub btnL_Click(sender As Object, e As EventArgs) Handles btnL.Click
        enviar("L")

    End Sub

    Private Sub btnÑ_Click(sender As Object, e As EventArgs) Handles btnÑ.Click
        enviar("Ñ")

    End Sub

    Private Sub btnZ_Click(sender As Object, e As EventArgs) Handles btnZ.Click
        enviar("Z")

    End Sub

    Private Sub btnX_Click(sender As Object, e As EventArgs) Handles btnX.Click
        enviar("X")

    End Sub

    Private Sub btnC_Click(sender As Object, e As EventArgs) Handles btnC.Click
        enviar("C")

    End Sub

    Private Sub btnV_Click(sender As Object, e As EventArgs) Handles btnV.Click
        enviar("V")

    End Sub

    Private Sub btnB_Click(sender As Object, e As EventArgs) Handles btnB.Click
        enviar("B")

    End Sub

    Private Sub btnN_Click(sender As Object, e As EventArgs) Handles btnN.Click
        enviar("N")

    End Sub

    Private Sub btnM_Click(sender As Object, e As EventArgs) Handles btnM.Click
        enviar("M")

    End Sub

    Private Sub btnComa_Click(sender As Object, e As EventArgs) Handles btnComa.Click
        enviar(",")

    End Sub

    Private Sub btnPunto_Click(sender As Object, e As EventArgs) Handles btnPunto.Click
        enviar(".")

    End Sub

    Private Sub btnGuion_Click(sender As Object, e As EventArgs) Handles btnGuion.Click
        enviar("-")

    End Sub
    Private Sub btnMas_Click(sender As Object, e As EventArgs) Handles btnMas.Click
        enviar("+")

    End Sub
    Private Sub btnBarra_Click(sender As Object, e As EventArgs) Handles btnBarra.Click
        enviar("/")

    End Sub

    Private Sub btnEspacio_Click(sender As Object, e As EventArgs) Handles btnEspacio.Click
        enviar(" ")

    End Sub

    Private Sub btnRetroceso_Click(sender As Object, e As EventArgs) Handles btnRetroceso.Click
        ' Sends the word "retroceso" as a marker that enviar treats as backspace rather than
        ' literal text; it is already lowercase, so it still matches after enviar's lowercasing.
        enviar("retroceso")

    End Sub

    Private Sub btnArroba_Click(sender As Object, e As EventArgs) Handles btnArroba.Click
        enviar("@")
    End Sub

    '**********************************Envio del carácter al textbox correspondiente******************************************

    Public Sub enviar(caracter As String)


        Dim tmp As String = ""
        ' Lowercasing runs before the backspace check, which is why the marker must be lowercase;
        ' digits and symbols are unchanged, while "Ñ" becomes "ñ".
        If Not mayusculas Then caracter = caracter.ToLower()
        With txtTexto
            ' Insertion and deletion act at the caret, not at the end of the text.
            Dim pos As Integer = .SelectionStart
            tmp = .Text 'Texto completo

            ' Text only matches here when the backspace key sent the marker; typed characters are
            ' single characters and cannot equal it.
            If caracter = "retroceso" Then
                ' At caret 0 there is nothing to delete, and Substring(0, -1) would throw, so the
                ' text is left as is.
                If pos > 0 Then
                    ' Drops the character just before the caret, e.g. "ABC" with caret 2 gives "A"
                    ' & "C" = "AC".
                    tmp = tmp.Substring(0, pos - 1) & tmp.Substring(pos, tmp.Length - pos)
                    .Text = tmp
                    ' Assigning Text moves the caret, so it is put back one place left, e.g. from
                    ' 2 to 1 in the example above.
                    .SelectionStart = pos - 1
                End If
            Else
                ' Splits at the caret and inserts, e.g. "AC" with caret 1 and "B" gives "ABC", and
                ' the caret becomes 2. Adding 1 fits because each key sends one character.
                tmp = tmp.Substring(0, pos) & caracter & tmp.Substring(pos, tmp.Length - pos)
                .Text = tmp
                .SelectionStart = pos + 1
            End If
        End With
        'Filtra por texto
        Select Case gbDestino.Text
            ' Only this caption starts a live search; any other caption just edits the text. tmp
            ' holds the updated text, or the unchanged text after a backspace at position 0.
            Case "Buscar Producto"
                frmPrincipal.buscarProductos(tmp)
        End Select
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ' Clearing raises TextChanged, so txt is emptied too; the search is then reset with an
        ' empty filter.
        txtTexto.Text = ""
        If gbDestino.Text = "Buscar Producto" Then frmPrincipal.buscarProductos("")
    End Sub

    Private Sub txtTexto_TextChanged(sender As Object, e As EventArgs) Handles txtTexto.TextChanged
        ' Any exception from the copy, for example when txt was never assigned, is discarded, so
        ' typing continues inside the form.
        Try
            txt.Text = txtTexto.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnMayus_Click(sender As Object, e As EventArgs) Handles btnMayus.Click
        ' The toggle affects only keys pressed afterwards; text already typed keeps its case.
        ' Light sky blue marks uppercase mode, and the default control colour marks lowercase.
        mayusculas = Not mayusculas

        If mayusculas Then
            btnMayus.BackColor = Color.LightSkyBlue
        Else
            btnMayus.BackColor = SystemColors.Control
        End If
    End Sub

 
End Class
