' Una venta de mostrador cobrada desde la pantalla principal, como la haría el usuario, para las
' pruebas que parten de una factura cobrada (envío por email, Haddock). La carta mínima que pulsa
' (grupo Bebidas, producto Caña a 2,50 con IVA general y el camarero Luis) se da de alta si falta.
Public Module VentaMostrador
    Public ReadOnly Datos As String = If(Environment.GetEnvironmentVariable("MILALIA_DATOS"), "/tmp/milalia-pruebas")

    Public Function BaseEmpresa() As String
        Return "gtd_emp" & Valor("SELECT id FROM empresas", "gtd_comun")
    End Function

    ''' <summary>
    ''' Pulsa Bebidas, Caña tantas veces como unidades, Luis y Cobrar; en el cobro, 20 € y Aceptar.
    ''' Devuelve la factura cobrada.
    ''' </summary>
    Public Function CobrarCañas(f As frmPrincipal, unidades As Integer) As DataRow
        Dim bd = BaseEmpresa()
        Consulta("INSERT INTO alm_grupos (concepto, impresora, visible) SELECT 'Bebidas', '', True FROM DUAL WHERE NOT EXISTS (SELECT id FROM alm_grupos WHERE concepto='Bebidas')", bd)
        Consulta("INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta, tipoiva) SELECT id, 'Caña', 'Caña', 2.50, 'GENERAL' FROM alm_grupos WHERE concepto='Bebidas' AND NOT EXISTS (SELECT id FROM alm_productos WHERE concepto='Caña')", bd)
        Consulta("INSERT INTO rrhh_personal (nombre) SELECT 'Luis' FROM DUAL WHERE NOT EXISTS (SELECT id FROM rrhh_personal WHERE nombre='Luis')", bd)
        f.limpiarTodo()
        Libre(f)
        Boton(f.pnProductos, "Bebidas").PerformClick()
        For i = 1 To unidades
            Boton(f.pnProductos, "Caña").PerformClick()
        Next
        Boton(f.pnPersonal, "Luis").PerformClick()
        Pantalla.AlAbrir(Of frmCobrar)(
            Sub(c)
                c.btn20e.PerformClick()
                c.btnAceptar.PerformClick()
            End Sub)
        Boton(f.pnPersonal, "Cobrar").PerformClick()
        Return Consulta("SELECT * FROM ing_facturas ORDER BY id DESC LIMIT 1", bd).Rows(0)
    End Function

    ''' <summary>
    ''' Espera a que la pantalla principal quede libre, como el usuario antes de pulsar: sin avisos
    ''' abiertos (el de la búsqueda de actualizaciones sale desde otro hilo) y con el reloj marcando la
    ''' hora (HH:mm:ss), que gravarFactura lleva a la factura.
    ''' </summary>
    Public Sub Libre(f As frmPrincipal)
        Esperar(Function() f.lbHora.Text.Length = 8 AndAlso Not Application.OpenForms.Cast(Of Form).Any(Function(v) v.GetType().Name = "MessageBoxForm"))
        Reposo()
    End Sub

    ''' <summary>
    ''' Lo que hace el bucle de mensajes del programa al quedar libre: lanza Application.Idle, con el
    ''' que modEjecuciones.rehabilitarVentanas vuelve a habilitar las ventanas que un diálogo modal
    ''' cerrado con Dispose deja deshabilitadas bajo Mono. Las pruebas corren fuera de ese bucle.
    ''' </summary>
    Public Sub Reposo()
        Application.DoEvents()
        Application.RaiseIdle(EventArgs.Empty)
    End Sub

    Private Function Boton(panel As Panel, texto As String) As Button
        Return panel.Controls.OfType(Of Button)().First(Function(b) b.Text = texto)
    End Function
End Module
