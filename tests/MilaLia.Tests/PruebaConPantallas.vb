' Lo que hace el usuario en las pantallas del programa, para las pruebas de la puesta en marcha y de
' la importación de Taberdic (que heredan de esta clase): abrir la pantalla principal ya usable,
' contestar diálogos y hacer clic.
Public MustInherit Class PruebaConPantallas
    ' La pantalla principal, cuando ya se puede usar. La búsqueda de actualizaciones de una pantalla
    ' recién abierta puede avisar con un MsgBox desde su hilo, que la deshabilita mientras dura; y un
    ' diálogo cerrado con Dispose la deja deshabilitada hasta que la interfaz queda ociosa, donde el
    ' programa la habilita (rehabilitarVentanas). Sin Application.Run que lance Idle, se lanza aquí
    ' (Application.RaiseIdle, pública en Mono pero no en .NET).
    Private Shared ReadOnly ocioso As Reflection.MethodInfo = GetType(Application).GetMethod("RaiseIdle")

    Protected Shared Function Inicio() As frmPrincipal
        Dim antes = Pantalla.Mensajes.Count
        Dim nueva = modComunes.RWEMPRESA Is Nothing OrElse Not Formularios.frmPrincipal.Visible
        Dim f = Principal()
        ' El aviso llega poco después de abrirse (o no llega, si encuentra el servidor).
        If nueva Then Esperar(Function() Pantalla.Mensajes.Count > antes, 3)
        Esperar(Function()
                    ocioso.Invoke(Nothing, {EventArgs.Empty})
                    Return f.Enabled AndAlso Not Application.OpenForms.Cast(Of Form).Any(Function(x) x.Modal)
                End Function)
        Return f
    End Function

    ' Lo que hará el usuario en el próximo diálogo de tipo T. Si falla (una comprobación), el diálogo
    ' se cierra y el fallo sale en el clic que lo abrió, en lugar de dejar la prueba parada.
    Private Shared fallo As Exception

    Protected Shared Sub Dialogo(Of T As Form)(accion As Action(Of T))
        Pantalla.AlAbrir(Of T)(Sub(f)
                                   Try
                                       accion(f)
                                   Catch ex As Exception
                                       File.AppendAllText(Path.Combine(Carpeta, "pantalla.log"), Now.ToString("HH:mm:ss ") & GetType(T).Name & ": " & ex.ToString() & vbLf)
                                       If fallo Is Nothing Then fallo = ex
                                       If Not f.IsDisposed Then f.Dispose()
                                   End Try
                               End Sub)
    End Sub

    ' Un clic del usuario (también en un campo de texto, que no tiene PerformClick). Si abrió un
    ' diálogo, al volver la interfaz queda ociosa y la ventana de debajo se habilita otra vez.
    Protected Shared Sub Clic(c As Control)
        If TypeOf c Is Button Then
            CType(c, Button).PerformClick()
        Else
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        End If
        ocioso.Invoke(Nothing, {EventArgs.Empty})
        If fallo IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fallo).Throw()
    End Sub

    ' Al empezar cada prueba: sin diálogos en cola ni fallos pendientes.
    <SetUp>
    Public Sub Empezar()
        Pantalla.Vaciar()
        fallo = Nothing
    End Sub
End Class
