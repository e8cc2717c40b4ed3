Imports System.IO
Imports Renci.SshNet
Imports System.ComponentModel
Imports System.Globalization

Module modActualizaciones

    ''' <summary>
    ''' These are read from the application settings when the module is first used, and both SFTP
    ''' routines and the host-key check share them.
    ''' </summary>
    Dim servidor As String = My.Settings.servidorActualizaciones
    Dim puerto As Integer = My.Settings.puertoActualizaciones
    Dim usuario As String = My.Settings.usuarioActualizaciones
    Dim contraseña As String = My.Settings.contraseñaActualizaciones
    Dim directorio As String = My.Settings.directorioActualizaciones
    Dim huellaServidor As String = My.Settings.huellaServidorActualizaciones

    ''' <summary>
    ''' Returns the name of the newest server file for fichero whose version is above versionActual,
    ''' or an empty string when no file is newer.
    ''' </summary>
    Function BuscarNuevaActualizacion(versionActual As String, fichero As String) As String
        Dim archivoActualiza As String = ""
        Dim cliente As New SftpClient(servidor, puerto, usuario, contraseña)
        ' Attached before Connect, because the host key arrives while connecting.
        AddHandler cliente.HostKeyReceived, AddressOf comprobarServidor
        Try
            cliente.Connect()
            ' "Version: 1.2" becomes 1.2, and the invariant culture keeps the dot as the decimal
            ' separator.
            Dim versionMayor As Double = Double.Parse(versionActual.Replace("Version: ", ""), CultureInfo.InvariantCulture)
            For Each nombreFichero As Renci.SshNet.Sftp.SftpFile In
                cliente.ListDirectory(directorio)
                Dim camposFichero() As String = nombreFichero.Name.Split("_"c)
                ' Names take the form name_version, so for "setup_1.5" the last field is "1.5" and
                ' the bare name is "setup".
                Dim nombreFicheroExacto As String = nombreFichero.Name.Replace("_" & camposFichero(camposFichero.Length - 1), "")

                If nombreFicheroExacto.Trim = fichero.Trim Then
                    Dim versionFichero As Double = Double.Parse(camposFichero(camposFichero.Length - 1), CultureInfo.InvariantCulture)
                    ' Versions compare as numbers: with a current 1.2, files 1.5 and 1.3 leave 1.5
                    ' chosen in either listing order, and an equal version is never taken.
                    If versionMayor < versionFichero Then
                        versionMayor = versionFichero
                        archivoActualiza = nombreFichero.Name
                    End If
                End If
            Next
            cliente.Disconnect()
        Catch ex As Exception
            ' On any failure the message is shown and the name found so far, possibly empty, is
            ' returned.
            MsgBox(ex.Message)
        Finally
            cliente.Dispose()
        End Try

        Return archivoActualiza
    End Function

    Sub descargarActualizacion(archivoActualizacion As String)
        ' This is the same fixed temp path that ejecutarActualizacion starts, and an old copy is
        ' deleted first.
        Dim rutaFichero As String = My.Computer.FileSystem.SpecialDirectories.Temp + "\actualizacion_MilaLia.msi"
        If My.Computer.FileSystem.FileExists(rutaFichero) Then
            My.Computer.FileSystem.DeleteFile(rutaFichero)
        End If

        Dim cliente As New SftpClient(servidor, puerto, usuario, contraseña)
        AddHandler cliente.HostKeyReceived, AddressOf comprobarServidor
        Try
            cliente.Connect()

            ' Open a file to save the downloaded data
            Using fs As FileStream = New FileStream(rutaFichero, FileMode.Create)
                cliente.DownloadFile(directorio & "/" & archivoActualizacion, fs)
            End Using
            cliente.Disconnect()

        Catch ex As Exception
            ' A partial download is removed so that no broken installer is left at the path that
            ' ejecutarActualizacion runs.
            If My.Computer.FileSystem.FileExists(rutaFichero) Then
                My.Computer.FileSystem.DeleteFile(rutaFichero)
            End If
            MsgBox(ex.Message)
        Finally
            cliente.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Only a server whose host key has the SHA256 fingerprint of the settings (as ssh-keygen -l
    ''' shows it) is trusted; with any other the connection ends before the login is sent.
    ''' </summary>
    Private Sub comprobarServidor(sender As Object, e As Renci.SshNet.Common.HostKeyEventArgs)
        Using sha256 = System.Security.Cryptography.SHA256.Create()
            e.CanTrust = ("SHA256:" & Convert.ToBase64String(sha256.ComputeHash(e.HostKey)).TrimEnd("="c) = huellaServidor)
        End Using
    End Sub

    Sub FileDownloadComplete(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        ' Only sets the main form's notification label, and the event arguments are not read.
        frmPrincipal.lbNotificaDescargaActualizacion.Text = "La descargar ha finalizado, ya puede ejecutar la actualización"
    End Sub

    Sub ejecutarActualizacion()
        ' Process.Start does not wait for the installer, and End then stops the application at
        ' once.
        System.Diagnostics.Process.Start(My.Computer.FileSystem.SpecialDirectories.Temp + "\actualizacion_MilaLia.msi")
        End
    End Sub

End Module
