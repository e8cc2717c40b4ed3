' Builds a PDF of a stored document and emails it using the sender settings held in RWEMPRESA. The
' caller sets lbOrigen.Text to choose the document type and lbId.Text to give its record id; only
' "facturaSimplificada" produces a send, and any other value makes btnAceptar return without doing
' anything. btnAceptar first checks the settings and the destination, then empties a tmp folder
' under the application directory, writes the PDF there and passes its path to enviar. The
' destination address can be typed in, or entered through frmTecladoAlfabetico when
' TECLADOALFABETICO is on.
Option Explicit On


Imports System.Windows.Forms
Imports System.IO


Public Class frmEnviarEmail

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click

        Dispose()

    End Sub

    Private Sub txtEmail_Click(sender As Object, e As EventArgs) Handles txtEmail.Click


        ' The keyboard opens only when the on-screen keyboard option is on; otherwise a click is
        ' an ordinary text box click.
        If TECLADOALFABETICO Then

            Dim myTextBox As TextBox = CType(sender, TextBox)

            With frmTecladoAlfabetico
                .txtTexto.Text = myTextBox.Text

                ' The keyboard form gets the TextBox itself, so it can write the finished text
                ' straight back into this field.
                .txt = myTextBox
                .gbDestino.Text = "Email"
                ' Shows the @ key and resets the shift state to lowercase, because the text being
                ' entered is an email address.
                .btnArroba.Visible = True
                .mayusculas = False
                .btnMayus.BackColor = SystemColors.Control
                .ShowDialog()
            End With

            ' Runs after the modal keyboard closes and moves focus on to the next control.
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtEmail_TextChanged(sender As Object, e As EventArgs) Handles txtEmail.TextChanged


    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        With frmListadoClientes
            ' Writes the caller tag "enviarEmail" into the list form before it opens as a modal
            ' dialog.
            .lbDestino.Text = "enviarEmail"

            .ShowDialog()

        End With

    End Sub

    ''' <summary>
    ''' Envia el email
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        ' The sender address, server and password must all be filled in. The IMAP server and the
        ' SSL flag are read later without being checked here.
        If RWEMPRESA.Item("email") = "" OrElse RWEMPRESA.Item("emailservidor") = "" OrElse RWEMPRESA.Item("emailclave") = "" Then

            MsgBox("La empresa no tiene configurado correctamente email", MsgBoxStyle.Information, "Aviso")

            Exit Sub


        End If

        If txtEmail.Text = "" Then
            MsgBox("Debe poner el email de destino", MsgBoxStyle.Information, "Abiso")
            Exit Sub
        End If


        Dim email As String = txtEmail.Text.Trim


        '---------------------Creamos el archivo------------- 

        Dim carpetaOrigen As String = My.Application.Info.DirectoryPath & "\tmp"
        Dim archivo As String
        Dim asunto As String
        Dim mensaje As String

        'si existe borramos el directorio
        Try
            ' Removes files left over from earlier sends. Any exception is swallowed, so a folder
            ' that does not exist yet, such as on the first run, does not stop the send.
            My.Computer.FileSystem.DeleteDirectory(carpetaOrigen, FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch ex As Exception

        End Try
        'Si no existe el directorio lo creamos
        If Not Directory.Exists(carpetaOrigen) Then

            ' The folder is recreated empty so the PDF written below has an existing parent
            ' directory.
            MkDir(carpetaOrigen)

        End If

        Select Case lbOrigen.Text
            Case "facturaSimplificada"

                ' Val followed by CLng turns non-numeric id text into 0. If no invoice matches,
                ' Rows(0) raises an exception.
                Dim ds As DataRow = consultar("SELECT ing_facturas.*, (rrhh_personal.nombre) usuario FROM ing_facturas JOIN rrhh_personal ON ing_facturas.idpersonal=rrhh_personal.id WHERE ing_facturas.id=" & CLng(Val(lbId.Text)) & "", bdEmpresaServer).Rows(0)
                ' The leading backslash joins the name to carpetaOrigen. For example, invoice
                ' number 125 gives tmp\Fact. simplificada 125.pdf.
                archivo = "\Fact. simplificada " & ds.Item("numero") & ".pdf"
                pdfTiketVenta(ds, carpetaOrigen & archivo)

                asunto = "Factura simplificada numero " & ds.Item("numero") & " de " & RWEMPRESA.Item("nombrecomercial")
                mensaje = "Adjunto se le remite la factura simplificada numero " & ds.Item("numero") & " de la empresa " & RWEMPRESA.Item("nombrecomercial")


            Case Else
                Exit Sub

        End Select


        ' Receives the sender, subject, recipient, body, attachment path, SMTP server, IMAP
        ' server, password and SSL flag, and returns a Boolean that is treated as the result of
        ' the send.
        Dim enviado As Boolean = enviar(CStr(RWEMPRESA.Item("email")), asunto, email, mensaje, carpetaOrigen & archivo, CStr(RWEMPRESA.Item("emailservidor")), CStr(RWEMPRESA.Item("emailservidorImap")), CStr(RWEMPRESA.Item("emailclave")), CBool(RWEMPRESA.Item("emailSsl")))
        If enviado = True Then
            MsgBox("Email enviado correctamente", MsgBoxStyle.Information, "Aviso")
            ' The form closes only after a successful send. On failure it stays open with the
            ' address kept, so the user can try again.
            Dispose()
        Else
            MsgBox("Error el enviar el email", MsgBoxStyle.Information, "Aviso")
        End If

    End Sub

End Class
