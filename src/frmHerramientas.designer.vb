<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmHerramientas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnProbarPortamonedas = New System.Windows.Forms.Button()
        Me.txtSecuenciaCajon = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.udTamañoLetra = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.udNumeroDecimales = New System.Windows.Forms.NumericUpDown()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.udTiempoCobro = New System.Windows.Forms.NumericUpDown()
        Me.chTecladoAlfanumerico = New System.Windows.Forms.CheckBox()
        Me.chTecladoNumerico = New System.Windows.Forms.CheckBox()
        Me.cbIniciarWindows = New System.Windows.Forms.CheckBox()
        Me.chSincronizarDespacho = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtUsuarios = New System.Windows.Forms.ComboBox()
        Me.txtActividades = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnCopiaSeguridad = New System.Windows.Forms.Button()
        Me.btnRestauraCopia = New System.Windows.Forms.Button()
        Me.chPedidosMostrador = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbIp = New System.Windows.Forms.Label()
        Me.chImprimirMostardor = New System.Windows.Forms.CheckBox()
        Me.chIdentificacionInformes = New System.Windows.Forms.CheckBox()
        Me.chPedidosLlevar = New System.Windows.Forms.CheckBox()
        Me.chMaestro = New System.Windows.Forms.CheckBox()
        Me.chAccesoProductos = New System.Windows.Forms.CheckBox()
        Me.chImprimirPagoFraccionado = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtResolucionPantalla = New System.Windows.Forms.ComboBox()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.udTamañoLetra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udNumeroDecimales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTiempoCobro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.Controls.Add(Me.btnCerrar)
        Me.Panel4.Controls.Add(Me.lbTitulo)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1023, 37)
        Me.Panel4.TabIndex = 16
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrar.Image = My.Resources.Resources.window_close_4
        Me.btnCerrar.Location = New System.Drawing.Point(987, 2)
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
        Me.lbTitulo.Size = New System.Drawing.Size(243, 20)
        Me.lbTitulo.TabIndex = 51
        Me.lbTitulo.Text = "Configuración y herramientas"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnProbarPortamonedas)
        Me.GroupBox1.Controls.Add(Me.txtSecuenciaCajon)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1001, 78)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cajón Portamonedas"
        '
        'btnProbarPortamonedas
        '
        Me.btnProbarPortamonedas.ForeColor = System.Drawing.Color.Green
        Me.btnProbarPortamonedas.Location = New System.Drawing.Point(916, 30)
        Me.btnProbarPortamonedas.Name = "btnProbarPortamonedas"
        Me.btnProbarPortamonedas.Size = New System.Drawing.Size(75, 33)
        Me.btnProbarPortamonedas.TabIndex = 27
        Me.btnProbarPortamonedas.Text = "Probar"
        Me.btnProbarPortamonedas.UseVisualStyleBackColor = True
        '
        'txtSecuenciaCajon
        '
        Me.txtSecuenciaCajon.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecuenciaCajon.Location = New System.Drawing.Point(191, 32)
        Me.txtSecuenciaCajon.Name = "txtSecuenciaCajon"
        Me.txtSecuenciaCajon.Size = New System.Drawing.Size(723, 29)
        Me.txtSecuenciaCajon.TabIndex = 26
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(179, 24)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Secuencia apertura:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(318, 134)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 20)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "segundos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 134)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 20)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Pantalla de cobro activa durante "
        '
        'udTamañoLetra
        '
        Me.udTamañoLetra.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udTamañoLetra.Location = New System.Drawing.Point(954, 178)
        Me.udTamañoLetra.Name = "udTamañoLetra"
        Me.udTamañoLetra.Size = New System.Drawing.Size(58, 26)
        Me.udTamañoLetra.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(828, 180)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 20)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Tamaño de letra"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(812, 223)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 20)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Numero decimales"
        '
        'udNumeroDecimales
        '
        Me.udNumeroDecimales.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udNumeroDecimales.Location = New System.Drawing.Point(954, 221)
        Me.udNumeroDecimales.Name = "udNumeroDecimales"
        Me.udNumeroDecimales.Size = New System.Drawing.Size(58, 26)
        Me.udNumeroDecimales.TabIndex = 34
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.Image = My.Resources.Resources.dialog_accept
        Me.btnAceptar.Location = New System.Drawing.Point(971, 712)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(40, 42)
        Me.btnAceptar.TabIndex = 62
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'udTiempoCobro
        '
        Me.udTiempoCobro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udTiempoCobro.Location = New System.Drawing.Point(260, 134)
        Me.udTiempoCobro.Name = "udTiempoCobro"
        Me.udTiempoCobro.Size = New System.Drawing.Size(58, 26)
        Me.udTiempoCobro.TabIndex = 34
        '
        'chTecladoAlfanumerico
        '
        Me.chTecladoAlfanumerico.AutoSize = True
        Me.chTecladoAlfanumerico.Checked = True
        Me.chTecladoAlfanumerico.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chTecladoAlfanumerico.Location = New System.Drawing.Point(609, 179)
        Me.chTecladoAlfanumerico.Name = "chTecladoAlfanumerico"
        Me.chTecladoAlfanumerico.Size = New System.Drawing.Size(181, 24)
        Me.chTecladoAlfanumerico.TabIndex = 63
        Me.chTecladoAlfanumerico.Text = "Teclado Alfanumerico"
        Me.chTecladoAlfanumerico.UseVisualStyleBackColor = True
        '
        'chTecladoNumerico
        '
        Me.chTecladoNumerico.AutoSize = True
        Me.chTecladoNumerico.Checked = True
        Me.chTecladoNumerico.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chTecladoNumerico.Location = New System.Drawing.Point(609, 217)
        Me.chTecladoNumerico.Name = "chTecladoNumerico"
        Me.chTecladoNumerico.Size = New System.Drawing.Size(155, 24)
        Me.chTecladoNumerico.TabIndex = 63
        Me.chTecladoNumerico.Text = "Teclado Numerico"
        Me.chTecladoNumerico.UseVisualStyleBackColor = True
        '
        'cbIniciarWindows
        '
        Me.cbIniciarWindows.AutoSize = True
        Me.cbIniciarWindows.Checked = True
        Me.cbIniciarWindows.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbIniciarWindows.Location = New System.Drawing.Point(838, 473)
        Me.cbIniciarWindows.Name = "cbIniciarWindows"
        Me.cbIniciarWindows.Size = New System.Drawing.Size(164, 24)
        Me.cbIniciarWindows.TabIndex = 63
        Me.cbIniciarWindows.Text = "Iniciar con windows"
        Me.cbIniciarWindows.UseVisualStyleBackColor = True
        '
        'chSincronizarDespacho
        '
        Me.chSincronizarDespacho.AutoSize = True
        Me.chSincronizarDespacho.Location = New System.Drawing.Point(16, 46)
        Me.chSincronizarDespacho.Name = "chSincronizarDespacho"
        Me.chSincronizarDespacho.Size = New System.Drawing.Size(235, 24)
        Me.chSincronizarDespacho.TabIndex = 63
        Me.chSincronizarDespacho.Text = "Sincronizacion con despacho"
        Me.chSincronizarDespacho.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chSincronizarDespacho)
        Me.GroupBox2.Controls.Add(Me.txtUsuarios)
        Me.GroupBox2.Controls.Add(Me.txtActividades)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 381)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(991, 86)
        Me.GroupBox2.TabIndex = 65
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Despacho"
        '
        'txtUsuarios
        '
        Me.txtUsuarios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtUsuarios.FormattingEnabled = True
        Me.txtUsuarios.Location = New System.Drawing.Point(746, 44)
        Me.txtUsuarios.Name = "txtUsuarios"
        Me.txtUsuarios.Size = New System.Drawing.Size(229, 28)
        Me.txtUsuarios.TabIndex = 64
        Me.txtUsuarios.Visible = False
        '
        'txtActividades
        '
        Me.txtActividades.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtActividades.FormattingEnabled = True
        Me.txtActividades.Location = New System.Drawing.Point(269, 44)
        Me.txtActividades.Name = "txtActividades"
        Me.txtActividades.Size = New System.Drawing.Size(471, 28)
        Me.txtActividades.TabIndex = 64
        Me.txtActividades.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(742, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 20)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Usuario"
        Me.Label8.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(268, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 20)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Actividad"
        Me.Label7.Visible = False
        '
        'btnCopiaSeguridad
        '
        Me.btnCopiaSeguridad.Location = New System.Drawing.Point(20, 170)
        Me.btnCopiaSeguridad.Name = "btnCopiaSeguridad"
        Me.btnCopiaSeguridad.Size = New System.Drawing.Size(226, 29)
        Me.btnCopiaSeguridad.TabIndex = 66
        Me.btnCopiaSeguridad.Text = "Copia de seguridad"
        Me.btnCopiaSeguridad.UseVisualStyleBackColor = True
        '
        'btnRestauraCopia
        '
        Me.btnRestauraCopia.Location = New System.Drawing.Point(252, 170)
        Me.btnRestauraCopia.Name = "btnRestauraCopia"
        Me.btnRestauraCopia.Size = New System.Drawing.Size(226, 29)
        Me.btnRestauraCopia.TabIndex = 66
        Me.btnRestauraCopia.Text = "Restaurar C. seguridad"
        Me.btnRestauraCopia.UseVisualStyleBackColor = True
        '
        'chPedidosMostrador
        '
        Me.chPedidosMostrador.AutoSize = True
        Me.chPedidosMostrador.Checked = True
        Me.chPedidosMostrador.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chPedidosMostrador.Location = New System.Drawing.Point(20, 214)
        Me.chPedidosMostrador.Name = "chPedidosMostrador"
        Me.chPedidosMostrador.Size = New System.Drawing.Size(271, 24)
        Me.chPedidosMostrador.TabIndex = 63
        Me.chPedidosMostrador.Text = "Hacer pedidos desde el mostrador"
        Me.chPedidosMostrador.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 739)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 20)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = "IP Terminal:"
        '
        'lbIp
        '
        Me.lbIp.AutoSize = True
        Me.lbIp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIp.ForeColor = System.Drawing.Color.Blue
        Me.lbIp.Location = New System.Drawing.Point(105, 739)
        Me.lbIp.Name = "lbIp"
        Me.lbIp.Size = New System.Drawing.Size(0, 20)
        Me.lbIp.TabIndex = 67
        '
        'chImprimirMostardor
        '
        Me.chImprimirMostardor.AutoSize = True
        Me.chImprimirMostardor.Location = New System.Drawing.Point(609, 257)
        Me.chImprimirMostardor.Name = "chImprimirMostardor"
        Me.chImprimirMostardor.Size = New System.Drawing.Size(260, 24)
        Me.chImprimirMostardor.TabIndex = 63
        Me.chImprimirMostardor.Text = "Imprimir facturas en el mostrador"
        Me.chImprimirMostardor.UseVisualStyleBackColor = True
        '
        'chIdentificacionInformes
        '
        Me.chIdentificacionInformes.AutoSize = True
        Me.chIdentificacionInformes.Location = New System.Drawing.Point(21, 299)
        Me.chIdentificacionInformes.Name = "chIdentificacionInformes"
        Me.chIdentificacionInformes.Size = New System.Drawing.Size(241, 24)
        Me.chIdentificacionInformes.TabIndex = 63
        Me.chIdentificacionInformes.Text = "Identificarse para ver informes"
        Me.chIdentificacionInformes.UseVisualStyleBackColor = True
        '
        'chPedidosLlevar
        '
        Me.chPedidosLlevar.AutoSize = True
        Me.chPedidosLlevar.Location = New System.Drawing.Point(21, 257)
        Me.chPedidosLlevar.Name = "chPedidosLlevar"
        Me.chPedidosLlevar.Size = New System.Drawing.Size(161, 24)
        Me.chPedidosLlevar.TabIndex = 63
        Me.chPedidosLlevar.Text = "Pedidos para llevar"
        Me.chPedidosLlevar.UseVisualStyleBackColor = True
        '
        'chMaestro
        '
        Me.chMaestro.AutoSize = True
        Me.chMaestro.Checked = True
        Me.chMaestro.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chMaestro.Location = New System.Drawing.Point(609, 133)
        Me.chMaestro.Name = "chMaestro"
        Me.chMaestro.Size = New System.Drawing.Size(198, 24)
        Me.chMaestro.TabIndex = 63
        Me.chMaestro.Text = "Receptor de comandas "
        Me.chMaestro.UseVisualStyleBackColor = True
        '
        'chAccesoProductos
        '
        Me.chAccesoProductos.AutoSize = True
        Me.chAccesoProductos.Location = New System.Drawing.Point(609, 342)
        Me.chAccesoProductos.Name = "chAccesoProductos"
        Me.chAccesoProductos.Size = New System.Drawing.Size(221, 24)
        Me.chAccesoProductos.TabIndex = 63
        Me.chAccesoProductos.Text = "Acceso directo a productos"
        Me.chAccesoProductos.UseVisualStyleBackColor = True
        '
        'chImprimirPagoFraccionado
        '
        Me.chImprimirPagoFraccionado.AutoSize = True
        Me.chImprimirPagoFraccionado.Location = New System.Drawing.Point(609, 299)
        Me.chImprimirPagoFraccionado.Name = "chImprimirPagoFraccionado"
        Me.chImprimirPagoFraccionado.Size = New System.Drawing.Size(280, 24)
        Me.chImprimirPagoFraccionado.TabIndex = 63
        Me.chImprimirPagoFraccionado.Text = "Imprimir recibo en pago fraccionado"
        Me.chImprimirPagoFraccionado.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(17, 342)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(152, 20)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Resolución pantalla:"
        '
        'txtResolucionPantalla
        '
        Me.txtResolucionPantalla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtResolucionPantalla.FormattingEnabled = True
        Me.txtResolucionPantalla.Items.AddRange(New Object() {"1024 x 768", "1365 x 768"})
        Me.txtResolucionPantalla.Location = New System.Drawing.Point(175, 338)
        Me.txtResolucionPantalla.Name = "txtResolucionPantalla"
        Me.txtResolucionPantalla.Size = New System.Drawing.Size(188, 28)
        Me.txtResolucionPantalla.TabIndex = 64
        Me.txtResolucionPantalla.Visible = False
        '
        'frmHerramientas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.lbIp)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtResolucionPantalla)
        Me.Controls.Add(Me.btnRestauraCopia)
        Me.Controls.Add(Me.btnCopiaSeguridad)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cbIniciarWindows)
        Me.Controls.Add(Me.chPedidosLlevar)
        Me.Controls.Add(Me.chIdentificacionInformes)
        Me.Controls.Add(Me.chMaestro)
        Me.Controls.Add(Me.chAccesoProductos)
        Me.Controls.Add(Me.chImprimirPagoFraccionado)
        Me.Controls.Add(Me.chImprimirMostardor)
        Me.Controls.Add(Me.chPedidosMostrador)
        Me.Controls.Add(Me.chTecladoNumerico)
        Me.Controls.Add(Me.chTecladoAlfanumerico)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.udNumeroDecimales)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.udTiempoCobro)
        Me.Controls.Add(Me.udTamañoLetra)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel4)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmHerramientas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Herramientas"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.udTamañoLetra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udNumeroDecimales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTiempoCobro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnCerrar As Button
    Friend WithEvents lbTitulo As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtSecuenciaCajon As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents udTamañoLetra As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents udNumeroDecimales As NumericUpDown
    Friend WithEvents btnAceptar As Button
    Friend WithEvents udTiempoCobro As NumericUpDown
    Friend WithEvents btnProbarPortamonedas As Button
    Friend WithEvents chTecladoAlfanumerico As CheckBox
    Friend WithEvents chTecladoNumerico As CheckBox
    Friend WithEvents cbIniciarWindows As CheckBox
    Friend WithEvents chSincronizarDespacho As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents txtUsuarios As ComboBox
    Friend WithEvents txtActividades As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents btnCopiaSeguridad As Button
    Friend WithEvents btnRestauraCopia As Button
    Friend WithEvents chPedidosMostrador As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents lbIp As Label
    Friend WithEvents chImprimirMostardor As CheckBox
    Friend WithEvents chIdentificacionInformes As CheckBox
    Friend WithEvents chPedidosLlevar As CheckBox
    Friend WithEvents chMaestro As CheckBox
    Friend WithEvents chAccesoProductos As CheckBox
    Friend WithEvents chImprimirPagoFraccionado As CheckBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtResolucionPantalla As ComboBox
End Class
