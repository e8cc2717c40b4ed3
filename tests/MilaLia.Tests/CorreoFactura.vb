Imports MimeKit

' Envío de una factura por email: frmVentaVista → frmEnviarEmail → Aceptar exporta la
' factura en PDF y la manda por SMTP a los servidores de correo que arranca stubs/servicios.sh
' (dovecot con el buzón bar@laplaza.test, clave milalia; aiosmtpd guarda lo recibido en
' $DATOS/correo/recibidos), con copia en la carpeta Sent del buzón IMAP.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class CorreoFactura
    Private ReadOnly recibidos As String = Path.Combine(Datos, "correo", "recibidos", "new")
    Private ReadOnly enviados As String = Path.Combine(Datos, "correo", "buzones", "bar@laplaza.test", "Maildir", ".Sent", "cur")

    <Test>
    Public Sub LaFacturaLlegaConSuPdfYQuedaCopiaEnEnviados()
        Dim factura = Enviar("milalia")
        Dim nuevos = Correos(recibidos).Except(antes).ToList()

        Assert.AreEqual(1, nuevos.Count)
        Dim correo = MimeMessage.Load(nuevos(0))
        Assert.AreEqual("cliente@ejemplo.test", correo.To.Mailboxes.Single().Address)
        Assert.AreEqual("bar@laplaza.test", correo.From.Mailboxes.Single().Address)
        Assert.AreEqual("Factura simplificada numero " & factura("numero") & " de Bar La Plaza", correo.Subject)
        Dim adjunto = CType(correo.Attachments.Single(), MimePart)
        Assert.AreEqual("Fact. simplificada " & factura("numero") & ".pdf", adjunto.FileName)
        Using texto As New MemoryStream
            adjunto.Content.DecodeTo(texto)
            StringAssert.Contains("prmNumero = " & factura("numero"), System.Text.Encoding.UTF8.GetString(texto.ToArray()))
        End Using
        Assert.IsTrue(Correos(enviados).Any(Function(c) MimeMessage.Load(c).MessageId = correo.MessageId))
        CollectionAssert.Contains(Pantalla.Mensajes, "Email enviado correctamente")
    End Sub

    <Test>
    Public Sub ConLaClaveMalNoSeEnviaYSeAvisa()
        Enviar("otra")

        CollectionAssert.IsEmpty(Correos(recibidos).Except(antes))
        CollectionAssert.AreEqual({"Error el enviar el email"}, Pantalla.Mensajes)
        Assert.IsTrue(seguiaAbierto)
    End Sub

    Private antes As List(Of String)
    Private seguiaAbierto As Boolean

    ' Da a la empresa el buzón de servicios.sh con la clave dada, cobra una venta y, desde su vista
    ' (como al abrirla en el listado de ventas), la envía a cliente@ejemplo.test.
    Private Function Enviar(clave As String) As DataRow
        Dim f = Principal()
        Consulta("UPDATE empresas SET email='bar@laplaza.test', emailservidor='127.0.0.1:" & If(Environment.GetEnvironmentVariable("MILALIA_PUERTO_SUBMISSION"), "2587") &
                 "', emailservidorImap='127.0.0.1:" & If(Environment.GetEnvironmentVariable("MILALIA_PUERTO_IMAP"), "2143") & "', emailclave='" & clave & "', emailSsl=False", "gtd_comun")
        f.cargarEmpresa()
        Dim factura = CobrarCañas(f, 1)
        antes = Correos(recibidos)
        Pantalla.Vaciar()
        Pantalla.AlAbrir(Of frmVentaVista)(
            Sub(v)
                Pulsar(v.btnEmail)
                Pulsar(v.btnCerrar)
            End Sub)
        Pantalla.AlAbrir(Of frmEnviarEmail)(
            Sub(e)
                e.txtEmail.Text = "cliente@ejemplo.test"
                e.btnAceptar.PerformClick()
                seguiaAbierto = Not e.IsDisposed
                If seguiaAbierto Then Pulsar(e.btnCerrar)
            End Sub)
        With Formularios.frmVentaVista
            .lbId.Text = factura("id")
            .cargarDatos()
            .ShowDialog()
        End With
        Return factura
    End Function

    Private Function Correos(carpeta As String) As List(Of String)
        Return If(Directory.Exists(carpeta), Directory.GetFiles(carpeta).ToList(), New List(Of String))
    End Function
End Class
