<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.pnProductos = New System.Windows.Forms.Panel()
        Me.pnActualizacion = New System.Windows.Forms.Panel()
        Me.pnEjecutaActualizacion = New System.Windows.Forms.Panel()
        Me.lbNotificaDescargaActualizacion = New System.Windows.Forms.Label()
        Me.btnEjecutarActualizacion = New System.Windows.Forms.Button()
        Me.pnDescargaActualizacion = New System.Windows.Forms.Panel()
        Me.lbNotificaActualizacion = New System.Windows.Forms.Label()
        Me.lbFicheroActualizacion = New System.Windows.Forms.Label()
        Me.btnDescargarActualizacion = New System.Windows.Forms.Button()
        Me.lbVersion = New System.Windows.Forms.Label()
        Me.pnControles = New System.Windows.Forms.Panel()
        Me.separador2 = New System.Windows.Forms.Panel()
        Me.lbNumPedidos = New System.Windows.Forms.Label()
        Me.btnPedidos = New System.Windows.Forms.Button()
        Me.btnProductos = New System.Windows.Forms.Button()
        Me.btnInformes = New System.Windows.Forms.Button()
        Me.btnCajon = New System.Windows.Forms.Button()
        Me.lbHora = New System.Windows.Forms.Label()
        Me.btnConfiguracion = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbFecha = New System.Windows.Forms.Label()
        Me.lbIdPedido = New System.Windows.Forms.Label()
        Me.lbIdMesa = New System.Windows.Forms.Label()
        Me.lbIdPersonal = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pnPersonal = New System.Windows.Forms.Panel()
        Me.lbTituloProductos = New System.Windows.Forms.Label()
        Me.lbPersonal = New System.Windows.Forms.Label()
        Me.lvNota = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lbTotal = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbMesa = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnTraspasoMesa = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.tmReloj = New System.Windows.Forms.Timer(Me.components)
        Me.bgwSincronizarDespacho = New System.ComponentModel.BackgroundWorker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnSalones = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnPersonalAtras = New System.Windows.Forms.Button()
        Me.pnActualizacion.SuspendLayout()
        Me.pnEjecutaActualizacion.SuspendLayout()
        Me.pnDescargaActualizacion.SuspendLayout()
        Me.pnControles.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnSalones.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnProductos
        '
        Me.pnProductos.AutoScroll = True
        Me.pnProductos.BackColor = System.Drawing.Color.White
        Me.pnProductos.Location = New System.Drawing.Point(0, 77)
        Me.pnProductos.Name = "pnProductos"
        Me.pnProductos.Size = New System.Drawing.Size(279, 595)
        Me.pnProductos.TabIndex = 0
        '
        'pnActualizacion
        '
        Me.pnActualizacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnActualizacion.Controls.Add(Me.pnEjecutaActualizacion)
        Me.pnActualizacion.Controls.Add(Me.pnDescargaActualizacion)
        Me.pnActualizacion.Location = New System.Drawing.Point(281, 641)
        Me.pnActualizacion.Name = "pnActualizacion"
        Me.pnActualizacion.Size = New System.Drawing.Size(504, 31)
        Me.pnActualizacion.TabIndex = 48
        '
        'pnEjecutaActualizacion
        '
        Me.pnEjecutaActualizacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnEjecutaActualizacion.Controls.Add(Me.lbNotificaDescargaActualizacion)
        Me.pnEjecutaActualizacion.Controls.Add(Me.btnEjecutarActualizacion)
        Me.pnEjecutaActualizacion.Location = New System.Drawing.Point(0, 39)
        Me.pnEjecutaActualizacion.Name = "pnEjecutaActualizacion"
        Me.pnEjecutaActualizacion.Size = New System.Drawing.Size(504, 30)
        Me.pnEjecutaActualizacion.TabIndex = 3
        Me.pnEjecutaActualizacion.Visible = False
        '
        'lbNotificaDescargaActualizacion
        '
        Me.lbNotificaDescargaActualizacion.BackColor = System.Drawing.Color.SpringGreen
        Me.lbNotificaDescargaActualizacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNotificaDescargaActualizacion.ForeColor = System.Drawing.Color.Green
        Me.lbNotificaDescargaActualizacion.Location = New System.Drawing.Point(5, 9)
        Me.lbNotificaDescargaActualizacion.Name = "lbNotificaDescargaActualizacion"
        Me.lbNotificaDescargaActualizacion.Size = New System.Drawing.Size(379, 13)
        Me.lbNotificaDescargaActualizacion.TabIndex = 0
        Me.lbNotificaDescargaActualizacion.Text = "Descargando la actualización"
        '
        'btnEjecutarActualizacion
        '
        Me.btnEjecutarActualizacion.BackColor = System.Drawing.SystemColors.Control
        Me.btnEjecutarActualizacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEjecutarActualizacion.Location = New System.Drawing.Point(390, 3)
        Me.btnEjecutarActualizacion.Name = "btnEjecutarActualizacion"
        Me.btnEjecutarActualizacion.Size = New System.Drawing.Size(105, 25)
        Me.btnEjecutarActualizacion.TabIndex = 1
        Me.btnEjecutarActualizacion.Text = "Ejecutar"
        Me.btnEjecutarActualizacion.UseVisualStyleBackColor = False
        '
        'pnDescargaActualizacion
        '
        Me.pnDescargaActualizacion.BackColor = System.Drawing.Color.SpringGreen
        Me.pnDescargaActualizacion.Controls.Add(Me.lbNotificaActualizacion)
        Me.pnDescargaActualizacion.Controls.Add(Me.lbFicheroActualizacion)
        Me.pnDescargaActualizacion.Controls.Add(Me.btnDescargarActualizacion)
        Me.pnDescargaActualizacion.Location = New System.Drawing.Point(0, 0)
        Me.pnDescargaActualizacion.Name = "pnDescargaActualizacion"
        Me.pnDescargaActualizacion.Size = New System.Drawing.Size(504, 30)
        Me.pnDescargaActualizacion.TabIndex = 3
        '
        'lbNotificaActualizacion
        '
        Me.lbNotificaActualizacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNotificaActualizacion.ForeColor = System.Drawing.Color.Green
        Me.lbNotificaActualizacion.Location = New System.Drawing.Point(5, 9)
        Me.lbNotificaActualizacion.Name = "lbNotificaActualizacion"
        Me.lbNotificaActualizacion.Size = New System.Drawing.Size(380, 13)
        Me.lbNotificaActualizacion.TabIndex = 0
        '
        'lbFicheroActualizacion
        '
        Me.lbFicheroActualizacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbFicheroActualizacion.Location = New System.Drawing.Point(4, -3)
        Me.lbFicheroActualizacion.Name = "lbFicheroActualizacion"
        Me.lbFicheroActualizacion.Size = New System.Drawing.Size(248, 15)
        Me.lbFicheroActualizacion.TabIndex = 2
        Me.lbFicheroActualizacion.Visible = False
        '
        'btnDescargarActualizacion
        '
        Me.btnDescargarActualizacion.BackColor = System.Drawing.SystemColors.Control
        Me.btnDescargarActualizacion.Image = My.Resources.Resources.download_3
        Me.btnDescargarActualizacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDescargarActualizacion.Location = New System.Drawing.Point(391, 3)
        Me.btnDescargarActualizacion.Name = "btnDescargarActualizacion"
        Me.btnDescargarActualizacion.Size = New System.Drawing.Size(104, 25)
        Me.btnDescargarActualizacion.TabIndex = 1
        Me.btnDescargarActualizacion.Text = "Descagar"
        Me.btnDescargarActualizacion.UseVisualStyleBackColor = False
        '
        'lbVersion
        '
        Me.lbVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVersion.Location = New System.Drawing.Point(0, 536)
        Me.lbVersion.Name = "lbVersion"
        Me.lbVersion.Size = New System.Drawing.Size(56, 10)
        Me.lbVersion.TabIndex = 49
        Me.lbVersion.Text = "Version: 2.24"
        '
        'pnControles
        '
        Me.pnControles.BackColor = System.Drawing.Color.White
        Me.pnControles.Controls.Add(Me.separador2)
        Me.pnControles.Controls.Add(Me.lbNumPedidos)
        Me.pnControles.Controls.Add(Me.btnPedidos)
        Me.pnControles.Controls.Add(Me.btnProductos)
        Me.pnControles.Controls.Add(Me.btnInformes)
        Me.pnControles.Controls.Add(Me.btnCajon)
        Me.pnControles.Controls.Add(Me.lbHora)
        Me.pnControles.Controls.Add(Me.btnConfiguracion)
        Me.pnControles.Controls.Add(Me.btnCerrar)
        Me.pnControles.Controls.Add(Me.lbFecha)
        Me.pnControles.Controls.Add(Me.lbIdPedido)
        Me.pnControles.Controls.Add(Me.lbIdMesa)
        Me.pnControles.Controls.Add(Me.lbIdPersonal)
        Me.pnControles.Location = New System.Drawing.Point(0, 0)
        Me.pnControles.Name = "pnControles"
        Me.pnControles.Size = New System.Drawing.Size(1024, 50)
        Me.pnControles.TabIndex = 50
        '
        'separador2
        '
        Me.separador2.BackColor = System.Drawing.Color.Blue
        Me.separador2.Location = New System.Drawing.Point(209, 3)
        Me.separador2.Name = "separador2"
        Me.separador2.Size = New System.Drawing.Size(2, 43)
        Me.separador2.TabIndex = 18
        '
        'lbNumPedidos
        '
        Me.lbNumPedidos.BackColor = System.Drawing.Color.Transparent
        Me.lbNumPedidos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNumPedidos.ForeColor = System.Drawing.Color.Red
        Me.lbNumPedidos.Location = New System.Drawing.Point(166, 7)
        Me.lbNumPedidos.Name = "lbNumPedidos"
        Me.lbNumPedidos.Size = New System.Drawing.Size(33, 14)
        Me.lbNumPedidos.TabIndex = 17
        Me.lbNumPedidos.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbNumPedidos.Visible = False
        '
        'btnPedidos
        '
        Me.btnPedidos.BackColor = System.Drawing.SystemColors.Control
        Me.btnPedidos.Image = My.Resources.Resources.carrito_compra_32
        Me.btnPedidos.Location = New System.Drawing.Point(159, 2)
        Me.btnPedidos.Name = "btnPedidos"
        Me.btnPedidos.Size = New System.Drawing.Size(45, 45)
        Me.btnPedidos.TabIndex = 15
        Me.btnPedidos.UseVisualStyleBackColor = False
        Me.btnPedidos.Visible = False
        '
        'btnProductos
        '
        Me.btnProductos.BackColor = System.Drawing.SystemColors.Control
        Me.btnProductos.Image = My.Resources.Resources.applications_science
        Me.btnProductos.Location = New System.Drawing.Point(266, 2)
        Me.btnProductos.Name = "btnProductos"
        Me.btnProductos.Size = New System.Drawing.Size(45, 45)
        Me.btnProductos.TabIndex = 15
        Me.btnProductos.UseVisualStyleBackColor = False
        Me.btnProductos.Visible = False
        '
        'btnInformes
        '
        Me.btnInformes.BackColor = System.Drawing.SystemColors.Control
        Me.btnInformes.Image = My.Resources.Resources.bookmarks_organize
        Me.btnInformes.Location = New System.Drawing.Point(218, 2)
        Me.btnInformes.Name = "btnInformes"
        Me.btnInformes.Size = New System.Drawing.Size(45, 45)
        Me.btnInformes.TabIndex = 15
        Me.btnInformes.UseVisualStyleBackColor = False
        '
        'btnCajon
        '
        Me.btnCajon.BackColor = System.Drawing.SystemColors.Control
        Me.btnCajon.Image = My.Resources.Resources.cajafuerte_32
        Me.btnCajon.Location = New System.Drawing.Point(108, 2)
        Me.btnCajon.Name = "btnCajon"
        Me.btnCajon.Size = New System.Drawing.Size(45, 45)
        Me.btnCajon.TabIndex = 15
        Me.btnCajon.UseVisualStyleBackColor = False
        '
        'lbHora
        '
        Me.lbHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbHora.ForeColor = System.Drawing.Color.Blue
        Me.lbHora.Location = New System.Drawing.Point(924, 27)
        Me.lbHora.Name = "lbHora"
        Me.lbHora.Size = New System.Drawing.Size(91, 20)
        Me.lbHora.TabIndex = 16
        Me.lbHora.Text = "14:30"
        Me.lbHora.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnConfiguracion
        '
        Me.btnConfiguracion.BackColor = System.Drawing.SystemColors.Control
        Me.btnConfiguracion.Image = My.Resources.Resources.run_build_2
        Me.btnConfiguracion.Location = New System.Drawing.Point(57, 2)
        Me.btnConfiguracion.Name = "btnConfiguracion"
        Me.btnConfiguracion.Size = New System.Drawing.Size(45, 45)
        Me.btnConfiguracion.TabIndex = 15
        Me.btnConfiguracion.UseVisualStyleBackColor = False
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrar.Image = My.Resources.Resources.application_exit_5
        Me.btnCerrar.Location = New System.Drawing.Point(3, 2)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(45, 45)
        Me.btnCerrar.TabIndex = 15
        Me.btnCerrar.UseVisualStyleBackColor = False
        '
        'lbFecha
        '
        Me.lbFecha.AutoSize = True
        Me.lbFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFecha.ForeColor = System.Drawing.Color.Blue
        Me.lbFecha.Location = New System.Drawing.Point(920, 5)
        Me.lbFecha.Name = "lbFecha"
        Me.lbFecha.Size = New System.Drawing.Size(99, 20)
        Me.lbFecha.TabIndex = 16
        Me.lbFecha.Text = "31/12/2021"
        '
        'lbIdPedido
        '
        Me.lbIdPedido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIdPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIdPedido.ForeColor = System.Drawing.Color.Blue
        Me.lbIdPedido.Location = New System.Drawing.Point(705, 12)
        Me.lbIdPedido.Name = "lbIdPedido"
        Me.lbIdPedido.Size = New System.Drawing.Size(39, 20)
        Me.lbIdPedido.TabIndex = 16
        Me.lbIdPedido.Text = "0"
        Me.lbIdPedido.Visible = False
        '
        'lbIdMesa
        '
        Me.lbIdMesa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIdMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIdMesa.ForeColor = System.Drawing.Color.Blue
        Me.lbIdMesa.Location = New System.Drawing.Point(660, 12)
        Me.lbIdMesa.Name = "lbIdMesa"
        Me.lbIdMesa.Size = New System.Drawing.Size(39, 20)
        Me.lbIdMesa.TabIndex = 16
        Me.lbIdMesa.Text = "0"
        Me.lbIdMesa.Visible = False
        '
        'lbIdPersonal
        '
        Me.lbIdPersonal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIdPersonal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIdPersonal.ForeColor = System.Drawing.Color.Blue
        Me.lbIdPersonal.Location = New System.Drawing.Point(615, 12)
        Me.lbIdPersonal.Name = "lbIdPersonal"
        Me.lbIdPersonal.Size = New System.Drawing.Size(39, 20)
        Me.lbIdPersonal.TabIndex = 16
        Me.lbIdPersonal.Text = "0"
        Me.lbIdPersonal.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Blue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Location = New System.Drawing.Point(0, 49)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1024, 2)
        Me.Panel3.TabIndex = 52
        '
        'pnPersonal
        '
        Me.pnPersonal.BackColor = System.Drawing.Color.White
        Me.pnPersonal.Location = New System.Drawing.Point(787, 77)
        Me.pnPersonal.Name = "pnPersonal"
        Me.pnPersonal.Size = New System.Drawing.Size(237, 690)
        Me.pnPersonal.TabIndex = 0
        '
        'lbTituloProductos
        '
        Me.lbTituloProductos.BackColor = System.Drawing.Color.Blue
        Me.lbTituloProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTituloProductos.ForeColor = System.Drawing.Color.White
        Me.lbTituloProductos.Location = New System.Drawing.Point(0, 54)
        Me.lbTituloProductos.Name = "lbTituloProductos"
        Me.lbTituloProductos.Size = New System.Drawing.Size(279, 23)
        Me.lbTituloProductos.TabIndex = 53
        Me.lbTituloProductos.Text = "Productos"
        Me.lbTituloProductos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbPersonal
        '
        Me.lbPersonal.BackColor = System.Drawing.Color.Fuchsia
        Me.lbPersonal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPersonal.ForeColor = System.Drawing.Color.White
        Me.lbPersonal.Location = New System.Drawing.Point(787, 54)
        Me.lbPersonal.Name = "lbPersonal"
        Me.lbPersonal.Size = New System.Drawing.Size(235, 23)
        Me.lbPersonal.TabIndex = 53
        Me.lbPersonal.Text = "Cobrar"
        Me.lbPersonal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvNota
        '
        Me.lvNota.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.lvNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvNota.FullRowSelect = True
        Me.lvNota.GridLines = True
        Me.lvNota.HideSelection = False
        Me.lvNota.Location = New System.Drawing.Point(0, 26)
        Me.lvNota.Name = "lvNota"
        Me.lvNota.Size = New System.Drawing.Size(504, 522)
        Me.lvNota.TabIndex = 15
        Me.lvNota.UseCompatibleStateImageBehavior = False
        Me.lvNota.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "idProducto"
        Me.ColumnHeader3.Width = 0
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Cant."
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 55
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Concepto"
        Me.ColumnHeader5.Width = 275
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Precio"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader1.Width = 75
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Total"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 75
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Impresos"
        Me.ColumnHeader6.Width = 0
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "cobrados"
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "comentarios"
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "ordenTiempo"
        Me.ColumnHeader9.Width = 0
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "IVA"
        Me.ColumnHeader10.Width = 0
        '
        'lbTotal
        '
        Me.lbTotal.BackColor = System.Drawing.Color.White
        Me.lbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotal.Location = New System.Drawing.Point(381, 554)
        Me.lbTotal.Name = "lbTotal"
        Me.lbTotal.Size = New System.Drawing.Size(96, 22)
        Me.lbTotal.TabIndex = 17
        Me.lbTotal.Text = "0,00"
        Me.lbTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbMesa)
        Me.Panel1.Controls.Add(Me.lbVersion)
        Me.Panel1.Controls.Add(Me.btnReset)
        Me.Panel1.Controls.Add(Me.btnTraspasoMesa)
        Me.Panel1.Controls.Add(Me.btnEliminar)
        Me.Panel1.Controls.Add(Me.lbTotal)
        Me.Panel1.Controls.Add(Me.lvNota)
        Me.Panel1.Location = New System.Drawing.Point(281, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 584)
        Me.Panel1.TabIndex = 0
        '
        'lbMesa
        '
        Me.lbMesa.BackColor = System.Drawing.Color.Green
        Me.lbMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMesa.ForeColor = System.Drawing.Color.White
        Me.lbMesa.Location = New System.Drawing.Point(0, 0)
        Me.lbMesa.Name = "lbMesa"
        Me.lbMesa.Size = New System.Drawing.Size(501, 23)
        Me.lbMesa.TabIndex = 50
        Me.lbMesa.Text = "Cuenta"
        Me.lbMesa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.SystemColors.Control
        Me.btnReset.Image = My.Resources.Resources.system_log_out_2
        Me.btnReset.Location = New System.Drawing.Point(2, 552)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(32, 32)
        Me.btnReset.TabIndex = 19
        Me.btnReset.UseVisualStyleBackColor = False
        '
        'btnTraspasoMesa
        '
        Me.btnTraspasoMesa.BackColor = System.Drawing.SystemColors.Control
        Me.btnTraspasoMesa.Image = My.Resources.Resources.view_refresh_2
        Me.btnTraspasoMesa.Location = New System.Drawing.Point(40, 552)
        Me.btnTraspasoMesa.Name = "btnTraspasoMesa"
        Me.btnTraspasoMesa.Size = New System.Drawing.Size(32, 32)
        Me.btnTraspasoMesa.TabIndex = 21
        Me.btnTraspasoMesa.UseVisualStyleBackColor = False
        Me.btnTraspasoMesa.Visible = False
        '
        'btnEliminar
        '
        Me.btnEliminar.BackColor = System.Drawing.SystemColors.Control
        Me.btnEliminar.Image = My.Resources.Resources.edit_delete_2
        Me.btnEliminar.Location = New System.Drawing.Point(78, 552)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(32, 32)
        Me.btnEliminar.TabIndex = 21
        Me.btnEliminar.UseVisualStyleBackColor = False
        Me.btnEliminar.Visible = False
        '
        'tmReloj
        '
        '
        'bgwSincronizarDespacho
        '
        Me.bgwSincronizarDespacho.WorkerReportsProgress = True
        Me.bgwSincronizarDespacho.WorkerSupportsCancellation = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(-1, 673)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(786, 23)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "Salones"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnSalones
        '
        Me.pnSalones.BackColor = System.Drawing.Color.White
        Me.pnSalones.Controls.Add(Me.Label3)
        Me.pnSalones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnSalones.Location = New System.Drawing.Point(0, 696)
        Me.pnSalones.Name = "pnSalones"
        Me.pnSalones.Size = New System.Drawing.Size(785, 71)
        Me.pnSalones.TabIndex = 57
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(1, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 13)
        Me.Label3.TabIndex = 0
        '
        'btnPersonalAtras
        '
        Me.btnPersonalAtras.Image = My.Resources.Resources.edit_undo_82
        Me.btnPersonalAtras.Location = New System.Drawing.Point(789, 56)
        Me.btnPersonalAtras.Name = "btnPersonalAtras"
        Me.btnPersonalAtras.Size = New System.Drawing.Size(20, 20)
        Me.btnPersonalAtras.TabIndex = 59
        Me.btnPersonalAtras.UseVisualStyleBackColor = True
        Me.btnPersonalAtras.Visible = False
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.pnActualizacion)
        Me.Controls.Add(Me.btnPersonalAtras)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnSalones)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbPersonal)
        Me.Controls.Add(Me.lbTituloProductos)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.pnControles)
        Me.Controls.Add(Me.pnPersonal)
        Me.Controls.Add(Me.pnProductos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnActualizacion.ResumeLayout(False)
        Me.pnEjecutaActualizacion.ResumeLayout(False)
        Me.pnDescargaActualizacion.ResumeLayout(False)
        Me.pnControles.ResumeLayout(False)
        Me.pnControles.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pnSalones.ResumeLayout(False)
        Me.pnSalones.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnProductos As Panel
    Friend WithEvents pnActualizacion As Panel
    Friend WithEvents pnEjecutaActualizacion As Panel
    Friend WithEvents lbNotificaDescargaActualizacion As Label
    Friend WithEvents btnEjecutarActualizacion As Button
    Friend WithEvents pnDescargaActualizacion As Panel
    Friend WithEvents lbNotificaActualizacion As Label
    Friend WithEvents lbFicheroActualizacion As Label
    Friend WithEvents btnDescargarActualizacion As Button
    Friend WithEvents lbVersion As Label
    Friend WithEvents pnControles As Panel
    Friend WithEvents btnCerrar As Button
    Friend WithEvents btnConfiguracion As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents pnPersonal As Panel
    Friend WithEvents lbTituloProductos As Label
    Friend WithEvents lbPersonal As Label
    Friend WithEvents lvNota As ListView
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents lbFecha As Label
    Friend WithEvents lbTotal As Label
    Friend WithEvents btnEliminar As Button
    Friend WithEvents btnReset As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lbIdPersonal As Label
    Friend WithEvents lbHora As Label
    Friend WithEvents tmReloj As Timer
    Friend WithEvents btnCajon As Button
    Friend WithEvents bgwSincronizarDespacho As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label1 As Label
    Friend WithEvents pnSalones As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents lbIdMesa As Label
    Friend WithEvents lbMesa As Label
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents btnTraspasoMesa As Button
    Friend WithEvents btnInformes As Button
    Friend WithEvents btnPersonalAtras As Button
    Friend WithEvents ColumnHeader7 As ColumnHeader
    Friend WithEvents ColumnHeader8 As ColumnHeader
    Friend WithEvents lbIdPedido As Label
    Friend WithEvents btnPedidos As Button
    Friend WithEvents lbNumPedidos As Label
    Friend WithEvents separador2 As Panel
    Friend WithEvents ColumnHeader9 As ColumnHeader
    Friend WithEvents btnProductos As Button
    Friend WithEvents ColumnHeader10 As ColumnHeader
End Class
