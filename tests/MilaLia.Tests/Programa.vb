Imports MySql.Data.MySqlClient

' Lo que las pruebas necesitan del entorno en que corre el programa: su carpeta (la del ejecutor,
' copiado junto a MilaLia.exe) y el MariaDB de las pruebas que arranca stubs/servicios.sh.
Public Module Programa
    Public ReadOnly Carpeta As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly PuertoDb As String = If(Environment.GetEnvironmentVariable("MILALIA_PUERTO_DB"), "3306")
    Public Const UsuarioDb As String = "milalia"

    Friend ReadOnly Property Formularios As Global.MilaLia.My.MyProject.MyForms
        Get
            Return Global.MilaLia.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Primer arranque desde Sub main sobre una carpeta y un servidor vacíos, contestando como el
    ''' usuario: conexión al MariaDB de las pruebas con el servidor que ofrece la ventana ("localhost",
    ''' la caja) y una primera empresa. Cierra la pantalla principal al mostrarse; devuelve cuántos
    ''' salones y grupos mostraba.
    ''' </summary>
    Public Function PrimerArranque() As Integer()
        File.Delete(Path.Combine(Carpeta, "base_app"))
        For Each fila As DataRow In Consulta("SHOW DATABASES LIKE 'gtd\_%'").Rows
            Consulta("DROP DATABASE `" & fila(0) & "`")
        Next
        BorrarImpresos()
        Pantalla.Vaciar()
        Pantalla.AlAbrir(Of frmEditarConexion)(
            Sub(f)
                f.txtPuerto.Text = PuertoDb
                f.txtUsuario.Text = UsuarioDb
                f.txtContraseña.Text = UsuarioDb
                f.btnAceptar.PerformClick()
            End Sub)
        Pantalla.AlAbrir(Of frmEditarEmpresa)(
            Sub(f)
                f.txtNombreComercial.Text = "Bar La Plaza"
                f.txtNombre.Text = "Ana"
                f.txtApellido1.Text = "Pérez"
                f.txtCif.Text = "12345678Z"
                f.txtMunicipio.Text = "Madrid"
                f.btnAceptar.PerformClick()
            End Sub)
        Dim vistos(1) As Integer
        Pantalla.AlAbrir(Of frmPrincipal)(
            Sub(f)
                vistos(0) = f.pnSalones.Controls.Count
                vistos(1) = f.pnProductos.Controls.Count
                Pantalla.Cerrar(f)
            End Sub)
        modEjecuciones.main()
        Return vistos
    End Function

    ''' <summary>
    ''' La pantalla principal del programa ya arrancado (con el primer arranque hecho si hace falta).
    ''' Una pantalla nueva no arranca otra escucha de comandas: la del primer arranque sigue viva.
    ''' </summary>
    Public Function Principal() As frmPrincipal
        If modComunes.RWEMPRESA Is Nothing Then PrimerArranque()
        Dim f = Formularios.frmPrincipal
        If Not f.Visible Then
            f.tareaComandas = True
            f.Show()
            Esperar(Function() f.Visible)
        End If
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Deja la carta, la sala y el personal de la empresa vacíos, para que una prueba que busca
    ''' botones por su texto no encuentre los de otra.
    ''' </summary>
    Public Sub VaciarCarta(baseDatos As String)
        Consulta("DELETE FROM lcl_mesas; DELETE FROM lcl_salones; DELETE FROM alm_grupos_combinaciones;
DELETE FROM alm_productos; DELETE FROM alm_grupos; DELETE FROM rrhh_personal", baseDatos)
    End Sub

    ''' <summary>Consulta directa al servidor, para comprobar lo que el programa dejó escrito.</summary>
    Public Function Consulta(sql As String, Optional baseDatos As String = "") As DataTable
        Dim tabla As New DataTable
        Using conexion As New MySqlConnection($"Server=127.0.0.1;Port={PuertoDb};Uid={UsuarioDb};Pwd={UsuarioDb};Database={baseDatos};OldGuids=true")
            conexion.Open()
            Using adaptador As New MySqlDataAdapter(sql, conexion)
                adaptador.Fill(tabla)
            End Using
        End Using
        Return tabla
    End Function

    Public Function Valor(sql As String, Optional baseDatos As String = "") As Object
        Dim tabla = Consulta(sql, baseDatos)
        Return If(tabla.Rows.Count = 0, Nothing, tabla.Rows(0)(0))
    End Function

    ''' <summary>Trabajos que el sustituto de Crystal Reports dejó en la impresora predeterminada.</summary>
    Public Function Impresos(Optional impresora As String = "predeterminada") As List(Of String)
        Dim dir = Path.Combine(Carpeta, "impresoras", impresora)
        If Not Directory.Exists(dir) Then Return New List(Of String)
        Return Directory.GetFiles(dir).OrderBy(Function(f) f).Select(Function(f) File.ReadAllText(f)).ToList()
    End Function

    Public Sub BorrarImpresos()
        If Directory.Exists(Path.Combine(Carpeta, "impresoras")) Then Directory.Delete(Path.Combine(Carpeta, "impresoras"), True)
    End Sub
End Module
