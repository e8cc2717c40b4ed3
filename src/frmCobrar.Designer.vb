<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCobrar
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
        Me.components = New System.ComponentModel.Container()
        Me.lbTiempo = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnBorrarCobrado = New System.Windows.Forms.Button()
        Me.txtCobro = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDevolucion = New System.Windows.Forms.Label()
        Me.lbDevolucion = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.Label()
        Me.tm = New System.Windows.Forms.Timer(Me.components)
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.lbIdFactura = New System.Windows.Forms.Label()
        Me.lbFormaCobro = New System.Windows.Forms.Label()
        Me.lbIdPersonal = New System.Windows.Forms.Label()
        Me.chCerrar = New System.Windows.Forms.CheckBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Btn1c = New System.Windows.Forms.Button()
        Me.btn50e = New System.Windows.Forms.Button()
        Me.btn2c = New System.Windows.Forms.Button()
        Me.btn20e = New System.Windows.Forms.Button()
        Me.btn5c = New System.Windows.Forms.Button()
        Me.btn10e = New System.Windows.Forms.Button()
        Me.btn10c = New System.Windows.Forms.Button()
        Me.btn500e = New System.Windows.Forms.Button()
        Me.btn20c = New System.Windows.Forms.Button()
        Me.btn200e = New System.Windows.Forms.Button()
        Me.btn50c = New System.Windows.Forms.Button()
        Me.btn100e = New System.Windows.Forms.Button()
        Me.btn1e = New System.Windows.Forms.Button()
        Me.btn5e = New System.Windows.Forms.Button()
        Me.btn2e = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnTicketRegalo = New System.Windows.Forms.Button()
        Me.pnTarjeta = New System.Windows.Forms.Panel()
        Me.btnTarjeta = New System.Windows.Forms.Button()
        Me.lbDestino = New System.Windows.Forms.Label()
        Me.lbIdPedido = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnTarjeta.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbTiempo
        '
        Me.lbTiempo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbTiempo.Location = New System.Drawing.Point(371, 413)
        Me.lbTiempo.Name = "lbTiempo"
        Me.lbTiempo.Size = New System.Drawing.Size(28, 18)
        Me.lbTiempo.TabIndex = 26
        Me.lbTiempo.Text = "0"
        Me.lbTiempo.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.btnBorrarCobrado)
        Me.Panel2.Controls.Add(Me.txtCobro)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtDevolucion)
        Me.Panel2.Controls.Add(Me.lbDevolucion)
        Me.Panel2.Controls.Add(Me.txtTotal)
        Me.Panel2.Location = New System.Drawing.Point(409, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(221, 137)
        Me.Panel2.TabIndex = 0
        '
        'btnBorrarCobrado
        '
        Me.btnBorrarCobrado.Image = My.Resources.Resources.draw_eraser_2
        Me.btnBorrarCobrado.Location = New System.Drawing.Point(82, 49)
        Me.btnBorrarCobrado.Name = "btnBorrarCobrado"
        Me.btnBorrarCobrado.Size = New System.Drawing.Size(35, 29)
        Me.btnBorrarCobrado.TabIndex = 2
        Me.btnBorrarCobrado.UseVisualStyleBackColor = True
        '
        'txtCobro
        '
        Me.txtCobro.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobro.Location = New System.Drawing.Point(117, 49)
        Me.txtCobro.Name = "txtCobro"
        Me.txtCobro.Size = New System.Drawing.Size(100, 29)
        Me.txtCobro.TabIndex = 0
        Me.txtCobro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Blue
        Me.Panel3.Location = New System.Drawing.Point(4, 79)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(213, 2)
        Me.Panel3.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Total:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cobro:"
        '
        'txtDevolucion
        '
        Me.txtDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevolucion.Location = New System.Drawing.Point(119, 84)
        Me.txtDevolucion.Name = "txtDevolucion"
        Me.txtDevolucion.Size = New System.Drawing.Size(98, 24)
        Me.txtDevolucion.TabIndex = 0
        Me.txtDevolucion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDevolucion
        '
        Me.lbDevolucion.AutoSize = True
        Me.lbDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDevolucion.Location = New System.Drawing.Point(3, 84)
        Me.lbDevolucion.Name = "lbDevolucion"
        Me.lbDevolucion.Size = New System.Drawing.Size(110, 24)
        Me.lbDevolucion.TabIndex = 0
        Me.lbDevolucion.Text = "Devolucion:"
        '
        'txtTotal
        '
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(119, 25)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(98, 24)
        Me.txtTotal.TabIndex = 0
        Me.txtTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tm
        '
        Me.tm.Interval = 1000
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.Controls.Add(Me.btnCerrar)
        Me.Panel4.Controls.Add(Me.lbTitulo)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(641, 37)
        Me.Panel4.TabIndex = 51
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrar.Image = My.Resources.Resources.window_close_4
        Me.btnCerrar.Location = New System.Drawing.Point(602, 2)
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
        Me.lbTitulo.Size = New System.Drawing.Size(63, 20)
        Me.lbTitulo.TabIndex = 51
        Me.lbTitulo.Text = "Cobrar"
        '
        'lbIdFactura
        '
        Me.lbIdFactura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIdFactura.Location = New System.Drawing.Point(154, 413)
        Me.lbIdFactura.Name = "lbIdFactura"
        Me.lbIdFactura.Size = New System.Drawing.Size(38, 18)
        Me.lbIdFactura.TabIndex = 26
        Me.lbIdFactura.Text = "0"
        Me.lbIdFactura.Visible = False
        '
        'lbFormaCobro
        '
        Me.lbFormaCobro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbFormaCobro.Location = New System.Drawing.Point(12, 413)
        Me.lbFormaCobro.Name = "lbFormaCobro"
        Me.lbFormaCobro.Size = New System.Drawing.Size(136, 18)
        Me.lbFormaCobro.TabIndex = 26
        Me.lbFormaCobro.Text = "EFECTIVO"
        Me.lbFormaCobro.Visible = False
        '
        'lbIdPersonal
        '
        Me.lbIdPersonal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIdPersonal.Location = New System.Drawing.Point(198, 413)
        Me.lbIdPersonal.Name = "lbIdPersonal"
        Me.lbIdPersonal.Size = New System.Drawing.Size(38, 18)
        Me.lbIdPersonal.TabIndex = 26
        Me.lbIdPersonal.Text = "0"
        Me.lbIdPersonal.Visible = False
        '
        'chCerrar
        '
        Me.chCerrar.AutoSize = True
        Me.chCerrar.Location = New System.Drawing.Point(426, 420)
        Me.chCerrar.Name = "chCerrar"
        Me.chCerrar.Size = New System.Drawing.Size(54, 17)
        Me.chCerrar.TabIndex = 52
        Me.chCerrar.Text = "Cerrar"
        Me.chCerrar.UseVisualStyleBackColor = True
        Me.chCerrar.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.Image = My.Resources.Resources.dialog_ok_2
        Me.btnAceptar.Location = New System.Drawing.Point(596, 400)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(40, 40)
        Me.btnAceptar.TabIndex = 25
        Me.btnAceptar.UseVisualStyleBackColor = False
        Me.btnAceptar.Visible = False
        '
        'Btn1c
        '
        Me.Btn1c.BackColor = System.Drawing.SystemColors.Control
        Me.Btn1c.Image = My.Resources.Resources._001e
        Me.Btn1c.Location = New System.Drawing.Point(12, 53)
        Me.Btn1c.Name = "Btn1c"
        Me.Btn1c.Size = New System.Drawing.Size(68, 69)
        Me.Btn1c.TabIndex = 1
        Me.Btn1c.UseVisualStyleBackColor = False
        '
        'btn50e
        '
        Me.btn50e.BackColor = System.Drawing.SystemColors.Control
        Me.btn50e.Image = My.Resources.Resources._50e
        Me.btn50e.Location = New System.Drawing.Point(479, 200)
        Me.btn50e.Name = "btn50e"
        Me.btn50e.Size = New System.Drawing.Size(150, 100)
        Me.btn50e.TabIndex = 1
        Me.btn50e.UseVisualStyleBackColor = False
        '
        'btn2c
        '
        Me.btn2c.BackColor = System.Drawing.SystemColors.Control
        Me.btn2c.Image = My.Resources.Resources._002e
        Me.btn2c.Location = New System.Drawing.Point(80, 53)
        Me.btn2c.Name = "btn2c"
        Me.btn2c.Size = New System.Drawing.Size(68, 69)
        Me.btn2c.TabIndex = 1
        Me.btn2c.UseVisualStyleBackColor = False
        '
        'btn20e
        '
        Me.btn20e.BackColor = System.Drawing.SystemColors.Control
        Me.btn20e.Image = My.Resources.Resources._20e
        Me.btn20e.Location = New System.Drawing.Point(324, 200)
        Me.btn20e.Name = "btn20e"
        Me.btn20e.Size = New System.Drawing.Size(150, 100)
        Me.btn20e.TabIndex = 1
        Me.btn20e.UseVisualStyleBackColor = False
        '
        'btn5c
        '
        Me.btn5c.BackColor = System.Drawing.SystemColors.Control
        Me.btn5c.Image = My.Resources.Resources._005e
        Me.btn5c.Location = New System.Drawing.Point(149, 53)
        Me.btn5c.Name = "btn5c"
        Me.btn5c.Size = New System.Drawing.Size(68, 69)
        Me.btn5c.TabIndex = 1
        Me.btn5c.UseVisualStyleBackColor = False
        '
        'btn10e
        '
        Me.btn10e.BackColor = System.Drawing.SystemColors.Control
        Me.btn10e.Image = My.Resources.Resources._10e
        Me.btn10e.Location = New System.Drawing.Point(168, 200)
        Me.btn10e.Name = "btn10e"
        Me.btn10e.Size = New System.Drawing.Size(150, 100)
        Me.btn10e.TabIndex = 1
        Me.btn10e.UseVisualStyleBackColor = False
        '
        'btn10c
        '
        Me.btn10c.BackColor = System.Drawing.SystemColors.Control
        Me.btn10c.Image = My.Resources.Resources._010e
        Me.btn10c.Location = New System.Drawing.Point(217, 53)
        Me.btn10c.Name = "btn10c"
        Me.btn10c.Size = New System.Drawing.Size(68, 69)
        Me.btn10c.TabIndex = 1
        Me.btn10c.UseVisualStyleBackColor = False
        '
        'btn500e
        '
        Me.btn500e.BackColor = System.Drawing.SystemColors.Control
        Me.btn500e.Image = My.Resources.Resources._500e
        Me.btn500e.Location = New System.Drawing.Point(324, 306)
        Me.btn500e.Name = "btn500e"
        Me.btn500e.Size = New System.Drawing.Size(150, 100)
        Me.btn500e.TabIndex = 1
        Me.btn500e.UseVisualStyleBackColor = False
        '
        'btn20c
        '
        Me.btn20c.BackColor = System.Drawing.SystemColors.Control
        Me.btn20c.Image = My.Resources.Resources._020e
        Me.btn20c.Location = New System.Drawing.Point(12, 125)
        Me.btn20c.Name = "btn20c"
        Me.btn20c.Size = New System.Drawing.Size(68, 69)
        Me.btn20c.TabIndex = 1
        Me.btn20c.UseVisualStyleBackColor = False
        '
        'btn200e
        '
        Me.btn200e.BackColor = System.Drawing.SystemColors.Control
        Me.btn200e.Image = My.Resources.Resources._200e
        Me.btn200e.Location = New System.Drawing.Point(168, 306)
        Me.btn200e.Name = "btn200e"
        Me.btn200e.Size = New System.Drawing.Size(150, 100)
        Me.btn200e.TabIndex = 1
        Me.btn200e.UseVisualStyleBackColor = False
        '
        'btn50c
        '
        Me.btn50c.BackColor = System.Drawing.SystemColors.Control
        Me.btn50c.Image = My.Resources.Resources._050e
        Me.btn50c.Location = New System.Drawing.Point(80, 125)
        Me.btn50c.Name = "btn50c"
        Me.btn50c.Size = New System.Drawing.Size(68, 69)
        Me.btn50c.TabIndex = 1
        Me.btn50c.UseVisualStyleBackColor = False
        '
        'btn100e
        '
        Me.btn100e.BackColor = System.Drawing.SystemColors.Control
        Me.btn100e.Image = My.Resources.Resources._100e
        Me.btn100e.Location = New System.Drawing.Point(11, 306)
        Me.btn100e.Name = "btn100e"
        Me.btn100e.Size = New System.Drawing.Size(150, 100)
        Me.btn100e.TabIndex = 1
        Me.btn100e.UseVisualStyleBackColor = False
        '
        'btn1e
        '
        Me.btn1e.BackColor = System.Drawing.SystemColors.Control
        Me.btn1e.Image = My.Resources.Resources._1e
        Me.btn1e.Location = New System.Drawing.Point(148, 125)
        Me.btn1e.Name = "btn1e"
        Me.btn1e.Size = New System.Drawing.Size(68, 69)
        Me.btn1e.TabIndex = 1
        Me.btn1e.UseVisualStyleBackColor = False
        '
        'btn5e
        '
        Me.btn5e.BackColor = System.Drawing.SystemColors.Control
        Me.btn5e.Image = My.Resources.Resources._5e
        Me.btn5e.Location = New System.Drawing.Point(12, 200)
        Me.btn5e.Name = "btn5e"
        Me.btn5e.Size = New System.Drawing.Size(150, 100)
        Me.btn5e.TabIndex = 1
        Me.btn5e.UseVisualStyleBackColor = False
        '
        'btn2e
        '
        Me.btn2e.BackColor = System.Drawing.SystemColors.Control
        Me.btn2e.Image = My.Resources.Resources._2e
        Me.btn2e.Location = New System.Drawing.Point(216, 125)
        Me.btn2e.Name = "btn2e"
        Me.btn2e.Size = New System.Drawing.Size(68, 69)
        Me.btn2e.TabIndex = 1
        Me.btn2e.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'btnTicketRegalo
        '
        Me.btnTicketRegalo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTicketRegalo.Image = My.Resources.Resources.regalo_24
        Me.btnTicketRegalo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTicketRegalo.Location = New System.Drawing.Point(291, 54)
        Me.btnTicketRegalo.Name = "btnTicketRegalo"
        Me.btnTicketRegalo.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.btnTicketRegalo.Size = New System.Drawing.Size(112, 53)
        Me.btnTicketRegalo.TabIndex = 53
        Me.btnTicketRegalo.Text = "Ticket regalo"
        Me.btnTicketRegalo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTicketRegalo.UseVisualStyleBackColor = False
        Me.btnTicketRegalo.Visible = False
        '
        'pnTarjeta
        '
        Me.pnTarjeta.Controls.Add(Me.btnTarjeta)
        Me.pnTarjeta.Location = New System.Drawing.Point(475, 303)
        Me.pnTarjeta.Name = "pnTarjeta"
        Me.pnTarjeta.Size = New System.Drawing.Size(155, 103)
        Me.pnTarjeta.TabIndex = 54
        '
        'btnTarjeta
        '
        Me.btnTarjeta.BackColor = System.Drawing.SystemColors.Control
        Me.btnTarjeta.Image = My.Resources.Resources.tarjeta
        Me.btnTarjeta.Location = New System.Drawing.Point(3, 2)
        Me.btnTarjeta.Name = "btnTarjeta"
        Me.btnTarjeta.Size = New System.Drawing.Size(149, 98)
        Me.btnTarjeta.TabIndex = 1
        Me.btnTarjeta.UseVisualStyleBackColor = False
        '
        'lbDestino
        '
        Me.lbDestino.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDestino.Location = New System.Drawing.Point(291, 413)
        Me.lbDestino.Name = "lbDestino"
        Me.lbDestino.Size = New System.Drawing.Size(74, 18)
        Me.lbDestino.TabIndex = 26
        Me.lbDestino.Visible = False
        '
        'lbIdPedido
        '
        Me.lbIdPedido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIdPedido.Location = New System.Drawing.Point(242, 413)
        Me.lbIdPedido.Name = "lbIdPedido"
        Me.lbIdPedido.Size = New System.Drawing.Size(38, 18)
        Me.lbIdPedido.TabIndex = 26
        Me.lbIdPedido.Text = "0"
        Me.lbIdPedido.Visible = False
        '
        'frmCobrar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(639, 446)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.pnTarjeta)
        Me.Controls.Add(Me.btnTicketRegalo)
        Me.Controls.Add(Me.chCerrar)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lbIdPedido)
        Me.Controls.Add(Me.lbIdPersonal)
        Me.Controls.Add(Me.lbIdFactura)
        Me.Controls.Add(Me.lbDestino)
        Me.Controls.Add(Me.lbFormaCobro)
        Me.Controls.Add(Me.lbTiempo)
        Me.Controls.Add(Me.Btn1c)
        Me.Controls.Add(Me.btn50e)
        Me.Controls.Add(Me.btn2c)
        Me.Controls.Add(Me.btn20e)
        Me.Controls.Add(Me.btn5c)
        Me.Controls.Add(Me.btn10e)
        Me.Controls.Add(Me.btn10c)
        Me.Controls.Add(Me.btn500e)
        Me.Controls.Add(Me.btn20c)
        Me.Controls.Add(Me.btn200e)
        Me.Controls.Add(Me.btn50c)
        Me.Controls.Add(Me.btn100e)
        Me.Controls.Add(Me.btn1e)
        Me.Controls.Add(Me.btn5e)
        Me.Controls.Add(Me.btn2e)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCobrar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnTarjeta.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTotal As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbDevolucion As System.Windows.Forms.Label
    Friend WithEvents txtDevolucion As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn5e As System.Windows.Forms.Button
    Friend WithEvents btn5c As System.Windows.Forms.Button
    Friend WithEvents btn2c As System.Windows.Forms.Button
    Friend WithEvents Btn1c As System.Windows.Forms.Button
    Friend WithEvents btn10c As System.Windows.Forms.Button
    Friend WithEvents btn20c As System.Windows.Forms.Button
    Friend WithEvents btn50c As System.Windows.Forms.Button
    Friend WithEvents btn1e As System.Windows.Forms.Button
    Friend WithEvents btn2e As System.Windows.Forms.Button
    Friend WithEvents btn10e As System.Windows.Forms.Button
    Friend WithEvents btn20e As System.Windows.Forms.Button
    Friend WithEvents btn50e As System.Windows.Forms.Button
    Friend WithEvents btn100e As System.Windows.Forms.Button
    Friend WithEvents btn200e As System.Windows.Forms.Button
    Friend WithEvents btn500e As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents lbTiempo As System.Windows.Forms.Label
    Friend WithEvents tm As System.Windows.Forms.Timer
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents lbTitulo As System.Windows.Forms.Label
    Friend WithEvents lbIdFactura As System.Windows.Forms.Label
    Friend WithEvents lbFormaCobro As System.Windows.Forms.Label
    Friend WithEvents lbIdPersonal As System.Windows.Forms.Label
    Friend WithEvents chCerrar As System.Windows.Forms.CheckBox
    Friend WithEvents txtCobro As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnTicketRegalo As System.Windows.Forms.Button
    Friend WithEvents pnTarjeta As System.Windows.Forms.Panel
    Friend WithEvents btnTarjeta As System.Windows.Forms.Button
    Friend WithEvents btnBorrarCobrado As System.Windows.Forms.Button
    Friend WithEvents lbDestino As Label
    Friend WithEvents lbIdPedido As Label
End Class
