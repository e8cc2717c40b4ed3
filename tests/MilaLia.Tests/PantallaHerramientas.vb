' Configuración > Herramientas desde la pantalla principal, como lo abre el usuario (con su clave si
' el personal tiene claves). Lo usan las pruebas de copias de seguridad y de la asesoría.
Public Module PantallaHerramientas

    ''' <summary>
    ''' Pulsa Configuración y, en ella, Herramientas; aplica accion a la pantalla de herramientas y
    ''' la cierra (si la acción no lo hizo), y luego Configuración. Vuelve con la pantalla principal
    ''' recargada, como tras cerrar Configuración.
    ''' </summary>
    Public Sub EnHerramientas(accion As Action(Of frmHerramientas))
        Dim principal = Programa.Principal()
        ' Tras un diálogo cerrado con Dispose, la ventana de debajo sigue deshabilitada hasta que la
        ' cola queda libre y rehabilitarVentanas la habilita, como pasa entre dos clics del usuario:
        ' aquí y al volver de Herramientas a Configuración.
        Application.RaiseIdle(EventArgs.Empty)
        If CInt(Valor("SELECT COUNT(*) FROM rrhh_personal WHERE clave<>'' AND papelera=False", bdEmpresaServer)) > 0 Then
            Pantalla.AlAbrir(Of frmLogin)(
                Sub(f)
                    f.txtClave.Text = Valor("SELECT clave FROM rrhh_personal WHERE id=" & CInt(f.txtPersonal.SelectedValue), bdEmpresaServer)
                    f.btnAceptar.PerformClick()
                End Sub)
        End If
        Pantalla.AlAbrir(Of frmConfiguracion)(
            Sub(f)
                f.btnConfiguracion.PerformClick()
                Application.RaiseIdle(EventArgs.Empty)
                f.btnCerrar.PerformClick()
            End Sub)
        Pantalla.AlAbrir(Of frmHerramientas)(
            Sub(f)
                Try
                    accion(f)
                Finally
                    If Not f.IsDisposed AndAlso f.Visible Then f.btnCerrar.PerformClick()
                End Try
            End Sub)
        principal.btnConfiguracion.PerformClick()
    End Sub
End Module
