<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVentaVista
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lbId = New System.Windows.Forms.Label()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.lbNombreComercial = New System.Windows.Forms.Label()
        Me.lbNombreEmpresa = New System.Windows.Forms.Label()
        Me.lbDireccionEmpresa = New System.Windows.Forms.Label()
        Me.lbPoblacionEmpresa = New System.Windows.Forms.Label()
        Me.lbConceptoEmpresa = New System.Windows.Forms.Label()
        Me.lbCifEmpresa = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbNumeroFactura = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbBaseImponible = New System.Windows.Forms.Label()
        Me.lbEntregado = New System.Windows.Forms.Label()
        Me.lbLeAtencio = New System.Windows.Forms.Label()
        Me.lbMesa = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbTotal = New System.Windows.Forms.Label()
        Me.lbCuotaIva = New System.Windows.Forms.Label()
        Me.lbFechaHora = New System.Windows.Forms.Label()
        Me.lbCifCliente = New System.Windows.Forms.Label()
        Me.lbPoblacionCliente = New System.Windows.Forms.Label()
        Me.lbDireccionCliente = New System.Windows.Forms.Label()
        Me.lbNombreCliente = New System.Windows.Forms.Label()
        Me.lvListado = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnDevolucion = New System.Windows.Forms.Button()
        Me.btnFactura = New System.Windows.Forms.Button()
        Me.btnTicketRegalo = New System.Windows.Forms.Button()
        Me.btnEmail = New System.Windows.Forms.Button()
        Me.btnRecuperar = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.btnVerifactu = New System.Windows.Forms.Button()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.Controls.Add(Me.lbId)
        Me.Panel4.Controls.Add(Me.btnCerrar)
        Me.Panel4.Controls.Add(Me.lbTitulo)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(518, 37)
        Me.Panel4.TabIndex = 16
        '
        'lbId
        '
        Me.lbId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbId.Location = New System.Drawing.Point(191, 9)
        Me.lbId.Name = "lbId"
        Me.lbId.Size = New System.Drawing.Size(51, 23)
        Me.lbId.TabIndex = 17
        Me.lbId.Visible = False
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrar.Image = My.Resources.Resources.window_close_4
        Me.btnCerrar.Location = New System.Drawing.Point(482, 2)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(34, 34)
        Me.btnCerrar.TabIndex = 15
        Me.btnCerrar.UseVisualStyleBackColor = False
        '
        'lbTitulo
        '
        Me.lbTitulo.AutoSize = True
        Me.lbTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitulo.Location = New System.Drawing.Point(7, 8)
        Me.lbTitulo.Name = "lbTitulo"
        Me.lbTitulo.Size = New System.Drawing.Size(0, 20)
        Me.lbTitulo.TabIndex = 51
        '
        'lbNombreComercial
        '
        Me.lbNombreComercial.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNombreComercial.Location = New System.Drawing.Point(26, 97)
        Me.lbNombreComercial.Name = "lbNombreComercial"
        Me.lbNombreComercial.Size = New System.Drawing.Size(292, 21)
        Me.lbNombreComercial.TabIndex = 18
        Me.lbNombreComercial.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbNombreEmpresa
        '
        Me.lbNombreEmpresa.Location = New System.Drawing.Point(26, 118)
        Me.lbNombreEmpresa.Name = "lbNombreEmpresa"
        Me.lbNombreEmpresa.Size = New System.Drawing.Size(292, 15)
        Me.lbNombreEmpresa.TabIndex = 18
        Me.lbNombreEmpresa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbDireccionEmpresa
        '
        Me.lbDireccionEmpresa.Location = New System.Drawing.Point(26, 133)
        Me.lbDireccionEmpresa.Name = "lbDireccionEmpresa"
        Me.lbDireccionEmpresa.Size = New System.Drawing.Size(292, 15)
        Me.lbDireccionEmpresa.TabIndex = 18
        Me.lbDireccionEmpresa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbPoblacionEmpresa
        '
        Me.lbPoblacionEmpresa.Location = New System.Drawing.Point(26, 148)
        Me.lbPoblacionEmpresa.Name = "lbPoblacionEmpresa"
        Me.lbPoblacionEmpresa.Size = New System.Drawing.Size(292, 15)
        Me.lbPoblacionEmpresa.TabIndex = 18
        Me.lbPoblacionEmpresa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbConceptoEmpresa
        '
        Me.lbConceptoEmpresa.Location = New System.Drawing.Point(26, 163)
        Me.lbConceptoEmpresa.Name = "lbConceptoEmpresa"
        Me.lbConceptoEmpresa.Size = New System.Drawing.Size(292, 15)
        Me.lbConceptoEmpresa.TabIndex = 18
        Me.lbConceptoEmpresa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbCifEmpresa
        '
        Me.lbCifEmpresa.Location = New System.Drawing.Point(26, 178)
        Me.lbCifEmpresa.Name = "lbCifEmpresa"
        Me.lbCifEmpresa.Size = New System.Drawing.Size(292, 15)
        Me.lbCifEmpresa.TabIndex = 18
        Me.lbCifEmpresa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(26, 193)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(291, 2)
        Me.Panel1.TabIndex = 19
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(27, 232)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(291, 2)
        Me.Panel2.TabIndex = 19
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Location = New System.Drawing.Point(27, 589)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(291, 2)
        Me.Panel3.TabIndex = 19
        '
        'lbNumeroFactura
        '
        Me.lbNumeroFactura.Location = New System.Drawing.Point(26, 200)
        Me.lbNumeroFactura.Name = "lbNumeroFactura"
        Me.lbNumeroFactura.Size = New System.Drawing.Size(145, 15)
        Me.lbNumeroFactura.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 594)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(191, 15)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Base Imponible:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbBaseImponible
        '
        Me.lbBaseImponible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBaseImponible.Location = New System.Drawing.Point(224, 594)
        Me.lbBaseImponible.Name = "lbBaseImponible"
        Me.lbBaseImponible.Size = New System.Drawing.Size(93, 15)
        Me.lbBaseImponible.TabIndex = 18
        Me.lbBaseImponible.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbEntregado
        '
        Me.lbEntregado.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEntregado.Location = New System.Drawing.Point(27, 616)
        Me.lbEntregado.Name = "lbEntregado"
        Me.lbEntregado.Size = New System.Drawing.Size(113, 15)
        Me.lbEntregado.TabIndex = 18
        '
        'lbLeAtencio
        '
        Me.lbLeAtencio.Location = New System.Drawing.Point(27, 654)
        Me.lbLeAtencio.Name = "lbLeAtencio"
        Me.lbLeAtencio.Size = New System.Drawing.Size(292, 15)
        Me.lbLeAtencio.TabIndex = 18
        Me.lbLeAtencio.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbMesa
        '
        Me.lbMesa.Location = New System.Drawing.Point(26, 215)
        Me.lbMesa.Name = "lbMesa"
        Me.lbMesa.Size = New System.Drawing.Size(292, 15)
        Me.lbMesa.TabIndex = 18
        Me.lbMesa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 673)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(292, 15)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Gracias por su visita"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pbLogo)
        Me.GroupBox1.Controls.Add(Me.lbNombreComercial)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.lbNombreEmpresa)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.lbDireccionEmpresa)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.lbPoblacionEmpresa)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbConceptoEmpresa)
        Me.GroupBox1.Controls.Add(Me.lbTotal)
        Me.GroupBox1.Controls.Add(Me.lbCuotaIva)
        Me.GroupBox1.Controls.Add(Me.lbBaseImponible)
        Me.GroupBox1.Controls.Add(Me.lbCifEmpresa)
        Me.GroupBox1.Controls.Add(Me.lbFechaHora)
        Me.GroupBox1.Controls.Add(Me.lbNumeroFactura)
        Me.GroupBox1.Controls.Add(Me.lbEntregado)
        Me.GroupBox1.Controls.Add(Me.lbCifCliente)
        Me.GroupBox1.Controls.Add(Me.lbPoblacionCliente)
        Me.GroupBox1.Controls.Add(Me.lbDireccionCliente)
        Me.GroupBox1.Controls.Add(Me.lbNombreCliente)
        Me.GroupBox1.Controls.Add(Me.lbMesa)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lbLeAtencio)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(358, 704)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        '
        'pbLogo
        '
        Me.pbLogo.Location = New System.Drawing.Point(26, 13)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(292, 81)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbLogo.TabIndex = 17
        Me.pbLogo.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 624)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(191, 15)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Total:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(27, 609)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(191, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "IVA 10,00%:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbTotal
        '
        Me.lbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotal.Location = New System.Drawing.Point(224, 623)
        Me.lbTotal.Name = "lbTotal"
        Me.lbTotal.Size = New System.Drawing.Size(93, 15)
        Me.lbTotal.TabIndex = 18
        Me.lbTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbCuotaIva
        '
        Me.lbCuotaIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCuotaIva.Location = New System.Drawing.Point(224, 609)
        Me.lbCuotaIva.Name = "lbCuotaIva"
        Me.lbCuotaIva.Size = New System.Drawing.Size(93, 15)
        Me.lbCuotaIva.TabIndex = 18
        Me.lbCuotaIva.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbFechaHora
        '
        Me.lbFechaHora.Location = New System.Drawing.Point(173, 200)
        Me.lbFechaHora.Name = "lbFechaHora"
        Me.lbFechaHora.Size = New System.Drawing.Size(145, 15)
        Me.lbFechaHora.TabIndex = 18
        Me.lbFechaHora.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbCifCliente
        '
        Me.lbCifCliente.Location = New System.Drawing.Point(27, 278)
        Me.lbCifCliente.Name = "lbCifCliente"
        Me.lbCifCliente.Size = New System.Drawing.Size(292, 15)
        Me.lbCifCliente.TabIndex = 18
        Me.lbCifCliente.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbPoblacionCliente
        '
        Me.lbPoblacionCliente.Location = New System.Drawing.Point(27, 264)
        Me.lbPoblacionCliente.Name = "lbPoblacionCliente"
        Me.lbPoblacionCliente.Size = New System.Drawing.Size(292, 15)
        Me.lbPoblacionCliente.TabIndex = 18
        Me.lbPoblacionCliente.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbDireccionCliente
        '
        Me.lbDireccionCliente.Location = New System.Drawing.Point(27, 249)
        Me.lbDireccionCliente.Name = "lbDireccionCliente"
        Me.lbDireccionCliente.Size = New System.Drawing.Size(292, 15)
        Me.lbDireccionCliente.TabIndex = 18
        Me.lbDireccionCliente.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbNombreCliente
        '
        Me.lbNombreCliente.Location = New System.Drawing.Point(27, 234)
        Me.lbNombreCliente.Name = "lbNombreCliente"
        Me.lbNombreCliente.Size = New System.Drawing.Size(292, 15)
        Me.lbNombreCliente.TabIndex = 18
        Me.lbNombreCliente.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lvListado
        '
        Me.lvListado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvListado.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lvListado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvListado.FullRowSelect = True
        Me.lvListado.HideSelection = False
        Me.lvListado.Location = New System.Drawing.Point(34, 275)
        Me.lvListado.Name = "lvListado"
        Me.lvListado.Size = New System.Drawing.Size(314, 349)
        Me.lvListado.TabIndex = 63
        Me.lvListado.UseCompatibleStateImageBehavior = False
        Me.lvListado.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Uds."
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 40
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Cocepto"
        Me.ColumnHeader3.Width = 130
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Precio"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Total"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnDevolucion
        '
        Me.btnDevolucion.Image = My.Resources.Resources.devolucion_24
        Me.btnDevolucion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDevolucion.Location = New System.Drawing.Point(371, 166)
        Me.btnDevolucion.Name = "btnDevolucion"
        Me.btnDevolucion.Padding = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me.btnDevolucion.Size = New System.Drawing.Size(135, 53)
        Me.btnDevolucion.TabIndex = 22
        Me.btnDevolucion.Text = "Devolución"
        Me.btnDevolucion.UseVisualStyleBackColor = True
        '
        'btnFactura
        '
        Me.btnFactura.Image = My.Resources.Resources.factura_24
        Me.btnFactura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFactura.Location = New System.Drawing.Point(371, 107)
        Me.btnFactura.Name = "btnFactura"
        Me.btnFactura.Padding = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me.btnFactura.Size = New System.Drawing.Size(135, 53)
        Me.btnFactura.TabIndex = 22
        Me.btnFactura.Text = "Factura"
        Me.btnFactura.UseVisualStyleBackColor = True
        '
        'btnTicketRegalo
        '
        Me.btnTicketRegalo.Image = My.Resources.Resources.regalo_24
        Me.btnTicketRegalo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTicketRegalo.Location = New System.Drawing.Point(372, 281)
        Me.btnTicketRegalo.Name = "btnTicketRegalo"
        Me.btnTicketRegalo.Padding = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me.btnTicketRegalo.Size = New System.Drawing.Size(134, 53)
        Me.btnTicketRegalo.TabIndex = 22
        Me.btnTicketRegalo.Text = "Ticket regalo"
        Me.btnTicketRegalo.UseVisualStyleBackColor = True
        Me.btnTicketRegalo.Visible = False
        '
        'btnEmail
        '
        Me.btnEmail.Image = My.Resources.Resources.document_send
        Me.btnEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEmail.Location = New System.Drawing.Point(372, 225)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.Padding = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me.btnEmail.Size = New System.Drawing.Size(134, 53)
        Me.btnEmail.TabIndex = 22
        Me.btnEmail.Text = "Email"
        Me.btnEmail.UseVisualStyleBackColor = True
        '
        'btnRecuperar
        '
        Me.btnRecuperar.Image = My.Resources.Resources.document_quick_restart
        Me.btnRecuperar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRecuperar.Location = New System.Drawing.Point(372, 340)
        Me.btnRecuperar.Name = "btnRecuperar"
        Me.btnRecuperar.Padding = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me.btnRecuperar.Size = New System.Drawing.Size(134, 53)
        Me.btnRecuperar.TabIndex = 22
        Me.btnRecuperar.Text = "Recuperar"
        Me.btnRecuperar.UseVisualStyleBackColor = True
        Me.btnRecuperar.Visible = False
        '
        'btnImprimir
        '
        Me.btnImprimir.Image = My.Resources.Resources.document_print_4
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimir.Location = New System.Drawing.Point(372, 48)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Padding = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me.btnImprimir.Size = New System.Drawing.Size(135, 53)
        Me.btnImprimir.TabIndex = 22
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'btnVerifactu
        '
        Me.btnVerifactu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVerifactu.Location = New System.Drawing.Point(372, 685)
        Me.btnVerifactu.Name = "btnVerifactu"
        Me.btnVerifactu.Padding = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me.btnVerifactu.Size = New System.Drawing.Size(134, 53)
        Me.btnVerifactu.TabIndex = 22
        Me.btnVerifactu.Text = "VERIFACTU"
        Me.btnVerifactu.UseVisualStyleBackColor = True
        '
        'frmVentaVista
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(518, 750)
        Me.Controls.Add(Me.lvListado)
        Me.Controls.Add(Me.btnDevolucion)
        Me.Controls.Add(Me.btnFactura)
        Me.Controls.Add(Me.btnTicketRegalo)
        Me.Controls.Add(Me.btnEmail)
        Me.Controls.Add(Me.btnVerifactu)
        Me.Controls.Add(Me.btnRecuperar)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmVentaVista"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnCerrar As Button
    Friend WithEvents lbTitulo As Label
    Friend WithEvents lbId As Label
    Friend WithEvents pbLogo As PictureBox
    Friend WithEvents lbNombreComercial As Label
    Friend WithEvents lbNombreEmpresa As Label
    Friend WithEvents lbDireccionEmpresa As Label
    Friend WithEvents lbPoblacionEmpresa As Label
    Friend WithEvents lbConceptoEmpresa As Label
    Friend WithEvents lbCifEmpresa As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents lbNumeroFactura As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lbBaseImponible As Label
    Friend WithEvents lbEntregado As Label
    Friend WithEvents lbLeAtencio As Label
    Friend WithEvents lbMesa As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnImprimir As Button
    Friend WithEvents btnRecuperar As Button
    Friend WithEvents btnTicketRegalo As Button
    Friend WithEvents btnDevolucion As Button
    Friend WithEvents btnFactura As Button
    Friend WithEvents lvListado As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lbTotal As Label
    Friend WithEvents lbCuotaIva As Label
    Friend WithEvents lbFechaHora As Label
    Friend WithEvents lbCifCliente As Label
    Friend WithEvents lbPoblacionCliente As Label
    Friend WithEvents lbDireccionCliente As Label
    Friend WithEvents lbNombreCliente As Label
    Friend WithEvents btnEmail As Button
    Friend WithEvents btnVerifactu As Button
End Class
