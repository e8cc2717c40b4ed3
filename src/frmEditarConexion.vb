''' <summary>
''' Lets the user view and edit the server settings stored in the local control table. Loading fills
''' each text box from the first row, skipping null values and a zero port. Accepting runs
''' gravarConexion, which requires server, port and user, writes all five fields with one UPDATE,
''' and only then disposes the form. The restore handler saves first, asks for a folder starting at
''' the application directory, and passes it to RestaurarCopiaSeguridad. That call rereads the
''' control table through conectar, so the restore uses the saved values whenever validation passed.
''' </summary>
Public Class frmEditarConexion
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Not gravarConexion() Then Exit Sub

        Me.Dispose()
    End Sub

    Private Function gravarConexion() As Boolean

        If txtServidor.Text = "" Then
            MsgBox("Debe poner el servidor", vbInformation, "Aviso")
            txtServidor.Focus()
            Return False
        End If

        If txtPuerto.Text = "" Then
            MsgBox("Debe poner el puerto", vbInformation, "Aviso")
            txtPuerto.Focus()
            Return False
        End If

        If txtUsuario.Text = "" Then
            MsgBox("Debe poner el usuario", vbInformation, "Aviso")
            txtUsuario.Focus()
            Return False
        End If

        modConexionApp.execSql("UPDATE control SET servidor=?, usuarioservidor=?, contrasenaservidor=?, puertoservidor=?, webservice=?", Me.txtServidor.Text, Me.txtUsuario.Text, Me.txtContraseña.Text, Me.txtPuerto.Text, Me.txtWebService.Text)
        Return True
    End Function

    Private Sub frmEditarConexion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable = modConexionApp.consultar("SELECT * FROM control")

        If dt.Rows.Count > 0 Then
            If Not IsDBNull(dt.Rows(0).Item("servidor")) Then
                Me.txtServidor.Text = dt.Rows(0).Item("servidor")
            End If

            If Not IsDBNull(dt.Rows(0).Item("usuarioservidor")) Then
                Me.txtUsuario.Text = dt.Rows(0).Item("usuarioservidor")
            End If

            If Not IsDBNull(dt.Rows(0).Item("contrasenaservidor")) Then
                Me.txtContraseña.Text = dt.Rows(0).Item("contrasenaservidor")
            End If

            If dt.Rows(0).Item("puertoservidor") <> 0 Then
                Me.txtPuerto.Text = dt.Rows(0).Item("puertoservidor")
            End If

            If Not IsDBNull(dt.Rows(0).Item("webservice")) Then
                Me.txtWebService.Text = dt.Rows(0).Item("webservice")
            End If
        End If
    End Sub

    Private Sub btnRestaurarCopia_Click(sender As Object, e As EventArgs)
        gravarConexion()

        Dim o As New FolderBrowserDialog
        o.SelectedPath = Application.StartupPath

        If DialogResult.OK = o.ShowDialog() Then
            modConexionServer.RestaurarCopiaSeguridad(o.SelectedPath)
        End If

        Me.Dispose()
    End Sub
End Class
