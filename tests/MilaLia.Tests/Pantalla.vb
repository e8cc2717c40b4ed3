' Maneja los diálogos modales del programa durante las pruebas, como lo haría el usuario: un
' temporizador en el hilo de la interfaz da a cada diálogo que se abre la acción que le toca en la
' cola, y contesta los MsgBox (guardando su texto) con RespuestaMensaje o Aceptar. Si una acción
' falla (una comprobación), el diálogo se cierra y el fallo sale en el Pulsar que lo abrió, en lugar
' de dejar la prueba parada.
Public Module Pantalla
    Private ReadOnly acciones As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Public ReadOnly Mensajes As New List(Of String)
    Public RespuestaMensaje As DialogResult = DialogResult.Yes
    Private WithEvents reloj As Timer
    Private fallo As Exception

    ''' <summary>La próxima vez que se abra un diálogo de tipo T se le aplica accion.</summary>
    Public Sub AlAbrir(Of T As Form)(accion As Action(Of T))
        acciones.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) accion(CType(f, T))))
        If reloj Is Nothing Then
            reloj = New Timer With {.Interval = 150}
            reloj.Start()
        End If
    End Sub

    ' Cierra la pantalla en cuanto termine de cargarse (un Close durante Load se pierde).
    Public Sub Cerrar(f As Form)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               If f.IsDisposed OrElse Not f.Visible Then
                                   t.Stop()
                               Else
                                   f.Close()
                               End If
                           End Sub
        t.Start()
    End Sub

    Public Sub Vaciar()
        acciones.Clear()
        Mensajes.Clear()
        RespuestaMensaje = DialogResult.Yes
        fallo = Nothing
    End Sub

    Public Sub RelanzarFallo()
        Dim ex = fallo
        fallo = Nothing
        If ex IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex).Throw()
    End Sub

    Public ReadOnly Property Pendientes As Integer
        Get
            Return acciones.Count
        End Get
    End Property

    ''' <summary>Deja correr la interfaz hasta que se cumpla la condición (o pase el tiempo).</summary>
    Public Function Esperar(condicion As Func(Of Boolean), Optional segundos As Integer = 20) As Boolean
        Dim limite = Now.AddSeconds(segundos)
        Do Until condicion()
            If Now > limite Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Private ReadOnly vistos As New HashSet(Of Form)

    ' Registro de las pantallas vistas y de los fallos de las acciones, para ver dónde se para una prueba.
    Private Sub Anotar(texto As String)
        File.AppendAllText(Path.Combine(Carpeta, "pantalla.log"), Now.ToString("HH:mm:ss ") & texto & vbLf)
    End Sub

    Private Sub reloj_Tick(sender As Object, e As EventArgs) Handles reloj.Tick
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If f.Visible AndAlso vistos.Add(f) Then Anotar(f.GetType().Name & " «" & f.Text & "»" & If(f.Modal, " (modal)", ""))
            If Not f.Visible OrElse f.IsDisposed Then Continue For
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Tag Is Nothing Then
                Dim texto = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)
                Mensajes.Add(If(texto, f.Text))
                Anotar("MsgBox: " & If(texto, f.Text))
                Dim botones = f.Controls.OfType(Of Button)().ToList()
                Dim boton = If(botones.FirstOrDefault(Function(b) b.DialogResult = RespuestaMensaje OrElse b.Text = RespuestaMensaje.ToString()), botones.FirstOrDefault())
                f.Tag = "respondido"
                f.BeginInvoke(Sub() If boton IsNot Nothing Then boton.PerformClick() Else f.Close())
                Continue For
            End If
            ' Solo la pantalla de arriba (la última abierta) recibe su acción, como la vería el usuario.
            If f IsNot Application.OpenForms.Cast(Of Form).LastOrDefault(Function(o) o.Visible AndAlso Not o.IsDisposed) Then Continue For
            Dim i = acciones.FindIndex(Function(a) a.Key.IsInstanceOfType(f))
            If i >= 0 Then
                Dim accion = acciones(i).Value
                acciones.RemoveAt(i)
                ' Fuera del tick: si la acción abre otro diálogo, el temporizador debe seguir.
                f.BeginInvoke(Sub()
                                  Try
                                      Anotar("acción: " & f.GetType().Name)
                                      accion(f)
                                  Catch ex As Exception
                                      Anotar(f.GetType().Name & ": " & ex.ToString())
                                      If fallo Is Nothing Then fallo = ex
                                      If Not f.IsDisposed Then f.Dispose()
                                  End Try
                              End Sub)
            End If
        Next
    End Sub
End Module
