Partial Class frmEditarEmpresa
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.tcEmpresa = New System.Windows.Forms.TabControl()
        Me.tpIdentificacion = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtVia = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtNombreComercial = New System.Windows.Forms.TextBox()
        Me.lbTipo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtApellido2 = New System.Windows.Forms.TextBox()
        Me.txtApellido1 = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtCif = New System.Windows.Forms.TextBox()
        Me.lbAccion = New System.Windows.Forms.Label()
        Me.lbid = New System.Windows.Forms.Label()
        Me.txtTelefono2 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtWeb = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtPuerta = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPais = New System.Windows.Forms.TextBox()
        Me.txtProvincia = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtMunicipio = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCp = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPiso = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEsc = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDireccion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.btnEliminarLogo = New System.Windows.Forms.Button()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.lbRutaLogo = New System.Windows.Forms.Label()
        Me.btnBuscarLogo = New System.Windows.Forms.Button()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.pnBancos = New System.Windows.Forms.GroupBox()
        Me.pnEditarBanco = New System.Windows.Forms.GroupBox()
        Me.cbPreferente = New System.Windows.Forms.CheckBox()
        Me.txtNombreBanco = New System.Windows.Forms.TextBox()
        Me.btnCancelarCuenta = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnAceptarCuenta = New System.Windows.Forms.Button()
        Me.txtSufijo = New System.Windows.Forms.TextBox()
        Me.txtCcc6 = New System.Windows.Forms.TextBox()
        Me.txtCcc1 = New System.Windows.Forms.TextBox()
        Me.txtCcc5 = New System.Windows.Forms.TextBox()
        Me.txtCcc2 = New System.Windows.Forms.TextBox()
        Me.txtCcc4 = New System.Windows.Forms.TextBox()
        Me.txtCcc3 = New System.Windows.Forms.TextBox()
        Me.lvCuentas = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.lbAccionCuentas = New System.Windows.Forms.Label()
        Me.btnEliminarCuenta = New System.Windows.Forms.Button()
        Me.btnAñadirCuenta = New System.Windows.Forms.Button()
        Me.btnModificarCuenta = New System.Windows.Forms.Button()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtProvinciaRegistro = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtTomoRegistro = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtLibroRegistro = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtSeccionRegistro = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtFolioRegistro = New System.Windows.Forms.TextBox()
        Me.txtHojaRegistro = New System.Windows.Forms.TextBox()
        Me.txtFechaRegistro = New System.Windows.Forms.TextBox()
        Me.txtInscripcionRegistro = New System.Windows.Forms.TextBox()
        Me.tpLocales = New System.Windows.Forms.TabPage()
        Me.btnEliminarReparto = New System.Windows.Forms.Button()
        Me.lvLocal = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader39 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader40 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader41 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader42 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader43 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader44 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader45 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader46 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader47 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader48 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.btnAñadirReparto = New System.Windows.Forms.Button()
        Me.btnModificarReparto = New System.Windows.Forms.Button()
        Me.tpConfiguracion = New System.Windows.Forms.TabPage()
        Me.txtFechaVerifactu = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnImportarDatosTaberdic = New System.Windows.Forms.Button()
        Me.txtLectorCodigos = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cbRecargo = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.btnConfigurarGmail = New System.Windows.Forms.Button()
        Me.cbCertificadoSsl = New System.Windows.Forms.CheckBox()
        Me.btnVerContraseñaEmail = New System.Windows.Forms.Button()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtEmailServidorImap = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtEmailContraseña = New System.Windows.Forms.TextBox()
        Me.txtEmailServidor = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtTipoIva = New System.Windows.Forms.ComboBox()
        Me.txtRgseaa = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.ofdBuscarLogo = New System.Windows.Forms.OpenFileDialog()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tcEmpresa.SuspendLayout
        Me.tpIdentificacion.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.GroupBox7.SuspendLayout
        CType(Me.pbLogo,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabControl2.SuspendLayout
        Me.TabPage9.SuspendLayout
        Me.pnBancos.SuspendLayout
        Me.pnEditarBanco.SuspendLayout
        Me.TabPage10.SuspendLayout
        Me.tpLocales.SuspendLayout
        Me.tpConfiguracion.SuspendLayout
        Me.GroupBox9.SuspendLayout
        Me.Panel4.SuspendLayout
        Me.SuspendLayout
        '
        'tcEmpresa
        '
        Me.tcEmpresa.Controls.Add(Me.tpIdentificacion)
        Me.tcEmpresa.Controls.Add(Me.tpLocales)
        Me.tcEmpresa.Controls.Add(Me.tpConfiguracion)
        Me.tcEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tcEmpresa.Location = New System.Drawing.Point(3, 42)
        Me.tcEmpresa.Name = "tcEmpresa"
        Me.tcEmpresa.SelectedIndex = 0
        Me.tcEmpresa.Size = New System.Drawing.Size(1020, 714)
        Me.tcEmpresa.TabIndex = 1
        '
        'tpIdentificacion
        '
        Me.tpIdentificacion.BackColor = System.Drawing.Color.White
        Me.tpIdentificacion.Controls.Add(Me.GroupBox1)
        Me.tpIdentificacion.Controls.Add(Me.GroupBox7)
        Me.tpIdentificacion.Controls.Add(Me.TabControl2)
        Me.tpIdentificacion.Location = New System.Drawing.Point(4, 29)
        Me.tpIdentificacion.Name = "tpIdentificacion"
        Me.tpIdentificacion.Padding = New System.Windows.Forms.Padding(3)
        Me.tpIdentificacion.Size = New System.Drawing.Size(1012, 681)
        Me.tpIdentificacion.TabIndex = 0
        Me.tpIdentificacion.Text = "Identificación"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtVia)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.txtNombreComercial)
        Me.GroupBox1.Controls.Add(Me.lbTipo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.txtApellido2)
        Me.GroupBox1.Controls.Add(Me.txtApellido1)
        Me.GroupBox1.Controls.Add(Me.txtNombre)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.txtCif)
        Me.GroupBox1.Controls.Add(Me.lbAccion)
        Me.GroupBox1.Controls.Add(Me.lbid)
        Me.GroupBox1.Controls.Add(Me.txtTelefono2)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtFax)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtWeb)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtEmail)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtTelefono)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtPuerta)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtPais)
        Me.GroupBox1.Controls.Add(Me.txtProvincia)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtMunicipio)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtCp)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtPiso)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtEsc)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtNumero)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDireccion)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(617, 422)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Datos"
        '
        'txtVia
        '
        Me.txtVia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtVia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtVia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtVia.Location = New System.Drawing.Point(6, 153)
        Me.txtVia.MaxLength = 5
        Me.txtVia.Name = "txtVia"
        Me.txtVia.Size = New System.Drawing.Size(62, 26)
        Me.txtVia.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Blue
        Me.Panel1.Location = New System.Drawing.Point(8, 71)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(597, 2)
        Me.Panel1.TabIndex = 2
        '
        'Label35
        '
        Me.Label35.AutoSize = true
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label35.Location = New System.Drawing.Point(2, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(140, 20)
        Me.Label35.TabIndex = 51
        Me.Label35.Text = "Nombre comercial:"
        '
        'txtNombreComercial
        '
        Me.txtNombreComercial.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNombreComercial.Location = New System.Drawing.Point(6, 39)
        Me.txtNombreComercial.Name = "txtNombreComercial"
        Me.txtNombreComercial.Size = New System.Drawing.Size(599, 26)
        Me.txtNombreComercial.TabIndex = 4
        '
        'lbTipo
        '
        Me.lbTipo.AutoSize = true
        Me.lbTipo.Location = New System.Drawing.Point(468, -1)
        Me.lbTipo.Name = "lbTipo"
        Me.lbTipo.Size = New System.Drawing.Size(0, 20)
        Me.lbTipo.TabIndex = 49
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(448, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 20)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "2º apellido"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.Location = New System.Drawing.Point(283, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 20)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "1º apellido"
        '
        'Label31
        '
        Me.Label31.AutoSize = true
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label31.Location = New System.Drawing.Point(118, 78)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(69, 20)
        Me.Label31.TabIndex = 48
        Me.Label31.Text = "Nombre:"
        '
        'txtApellido2
        '
        Me.txtApellido2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtApellido2.Location = New System.Drawing.Point(452, 101)
        Me.txtApellido2.Name = "txtApellido2"
        Me.txtApellido2.Size = New System.Drawing.Size(153, 26)
        Me.txtApellido2.TabIndex = 3
        '
        'txtApellido1
        '
        Me.txtApellido1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtApellido1.Location = New System.Drawing.Point(287, 101)
        Me.txtApellido1.Name = "txtApellido1"
        Me.txtApellido1.Size = New System.Drawing.Size(159, 26)
        Me.txtApellido1.TabIndex = 2
        '
        'txtNombre
        '
        Me.txtNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNombre.Location = New System.Drawing.Point(118, 101)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(163, 26)
        Me.txtNombre.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.AutoSize = true
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label32.Location = New System.Drawing.Point(7, 78)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(51, 20)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "C.I.F.:"
        '
        'txtCif
        '
        Me.txtCif.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtCif.Location = New System.Drawing.Point(6, 101)
        Me.txtCif.Name = "txtCif"
        Me.txtCif.Size = New System.Drawing.Size(106, 26)
        Me.txtCif.TabIndex = 0
        '
        'lbAccion
        '
        Me.lbAccion.Location = New System.Drawing.Point(336, 0)
        Me.lbAccion.Name = "lbAccion"
        Me.lbAccion.Size = New System.Drawing.Size(15, 9)
        Me.lbAccion.TabIndex = 37
        '
        'lbid
        '
        Me.lbid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbid.Location = New System.Drawing.Point(434, 13)
        Me.lbid.Name = "lbid"
        Me.lbid.Size = New System.Drawing.Size(39, 16)
        Me.lbid.TabIndex = 35
        Me.lbid.Visible = false
        '
        'txtTelefono2
        '
        Me.txtTelefono2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTelefono2.Location = New System.Drawing.Point(112, 309)
        Me.txtTelefono2.MaxLength = 12
        Me.txtTelefono2.Name = "txtTelefono2"
        Me.txtTelefono2.Size = New System.Drawing.Size(100, 26)
        Me.txtTelefono2.TabIndex = 16
        '
        'Label16
        '
        Me.Label16.AutoSize = true
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label16.Location = New System.Drawing.Point(108, 287)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 20)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Telefono 2:"
        '
        'txtFax
        '
        Me.txtFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtFax.Location = New System.Drawing.Point(218, 309)
        Me.txtFax.MaxLength = 12
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(100, 26)
        Me.txtFax.TabIndex = 17
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label15.Location = New System.Drawing.Point(214, 288)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 20)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "FAX:"
        '
        'txtWeb
        '
        Me.txtWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtWeb.Location = New System.Drawing.Point(6, 361)
        Me.txtWeb.Name = "txtWeb"
        Me.txtWeb.Size = New System.Drawing.Size(599, 26)
        Me.txtWeb.TabIndex = 19
        '
        'Label21
        '
        Me.Label21.AutoSize = true
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label21.Location = New System.Drawing.Point(4, 338)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 20)
        Me.Label21.TabIndex = 30
        Me.Label21.Text = "Web:"
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtEmail.Location = New System.Drawing.Point(324, 309)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(281, 26)
        Me.txtEmail.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label14.Location = New System.Drawing.Point(320, 288)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 20)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Email:"
        '
        'txtTelefono
        '
        Me.txtTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTelefono.Location = New System.Drawing.Point(6, 309)
        Me.txtTelefono.MaxLength = 12
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(100, 26)
        Me.txtTelefono.TabIndex = 15
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label13.Location = New System.Drawing.Point(4, 287)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 20)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Telefono 1:"
        '
        'txtPuerta
        '
        Me.txtPuerta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPuerta.Location = New System.Drawing.Point(544, 153)
        Me.txtPuerta.Name = "txtPuerta"
        Me.txtPuerta.Size = New System.Drawing.Size(61, 26)
        Me.txtPuerta.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label12.Location = New System.Drawing.Point(312, 234)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 20)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Pais:"
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 234)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 20)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Provincia:"
        '
        'txtPais
        '
        Me.txtPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPais.Location = New System.Drawing.Point(316, 257)
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(289, 26)
        Me.txtPais.TabIndex = 13
        '
        'txtProvincia
        '
        Me.txtProvincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtProvincia.Location = New System.Drawing.Point(6, 257)
        Me.txtProvincia.Name = "txtProvincia"
        Me.txtProvincia.Size = New System.Drawing.Size(304, 26)
        Me.txtProvincia.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.Location = New System.Drawing.Point(81, 182)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 20)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Municipio:"
        '
        'txtMunicipio
        '
        Me.txtMunicipio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMunicipio.Location = New System.Drawing.Point(88, 205)
        Me.txtMunicipio.Name = "txtMunicipio"
        Me.txtMunicipio.Size = New System.Drawing.Size(517, 26)
        Me.txtMunicipio.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 182)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 20)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "C. Postal:"
        '
        'txtCp
        '
        Me.txtCp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtCp.Location = New System.Drawing.Point(6, 205)
        Me.txtCp.MaxLength = 5
        Me.txtCp.Name = "txtCp"
        Me.txtCp.Size = New System.Drawing.Size(76, 26)
        Me.txtCp.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.Location = New System.Drawing.Point(540, 130)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 20)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Puerta:"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.Location = New System.Drawing.Point(475, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 20)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Piso:"
        '
        'txtPiso
        '
        Me.txtPiso.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPiso.Location = New System.Drawing.Point(479, 153)
        Me.txtPiso.Name = "txtPiso"
        Me.txtPiso.Size = New System.Drawing.Size(59, 26)
        Me.txtPiso.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.Location = New System.Drawing.Point(410, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 20)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Esc.:"
        '
        'txtEsc
        '
        Me.txtEsc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtEsc.Location = New System.Drawing.Point(414, 153)
        Me.txtEsc.Name = "txtEsc"
        Me.txtEsc.Size = New System.Drawing.Size(59, 26)
        Me.txtEsc.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.Location = New System.Drawing.Point(346, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 20)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Num.:"
        '
        'txtNumero
        '
        Me.txtNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNumero.Location = New System.Drawing.Point(351, 153)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(59, 26)
        Me.txtNumero.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(74, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Dirección:"
        '
        'txtDireccion
        '
        Me.txtDireccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtDireccion.Location = New System.Drawing.Point(74, 153)
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(271, 26)
        Me.txtDireccion.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Via:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnEliminarLogo)
        Me.GroupBox7.Controls.Add(Me.pbLogo)
        Me.GroupBox7.Controls.Add(Me.lbRutaLogo)
        Me.GroupBox7.Controls.Add(Me.btnBuscarLogo)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(630, 1)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(375, 423)
        Me.GroupBox7.TabIndex = 55
        Me.GroupBox7.TabStop = false
        Me.GroupBox7.Text = "Logotipo"
        '
        'btnEliminarLogo
        '
        Me.btnEliminarLogo.BackColor = System.Drawing.SystemColors.Control
        Me.btnEliminarLogo.Image = My.Resources.Resources.dialog_close_21
        Me.btnEliminarLogo.Location = New System.Drawing.Point(295, 387)
        Me.btnEliminarLogo.Name = "btnEliminarLogo"
        Me.btnEliminarLogo.Size = New System.Drawing.Size(29, 29)
        Me.btnEliminarLogo.TabIndex = 26
        Me.btnEliminarLogo.UseVisualStyleBackColor = false
        '
        'pbLogo
        '
        Me.pbLogo.Location = New System.Drawing.Point(12, 42)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(353, 305)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbLogo.TabIndex = 29
        Me.pbLogo.TabStop = false
        '
        'lbRutaLogo
        '
        Me.lbRutaLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbRutaLogo.Location = New System.Drawing.Point(39, 401)
        Me.lbRutaLogo.Name = "lbRutaLogo"
        Me.lbRutaLogo.Size = New System.Drawing.Size(285, 13)
        Me.lbRutaLogo.TabIndex = 28
        Me.lbRutaLogo.Visible = false
        '
        'btnBuscarLogo
        '
        Me.btnBuscarLogo.BackColor = System.Drawing.SystemColors.Control
        Me.btnBuscarLogo.Image = My.Resources.Resources.edit_find_51
        Me.btnBuscarLogo.Location = New System.Drawing.Point(332, 387)
        Me.btnBuscarLogo.Name = "btnBuscarLogo"
        Me.btnBuscarLogo.Size = New System.Drawing.Size(29, 29)
        Me.btnBuscarLogo.TabIndex = 27
        Me.btnBuscarLogo.UseVisualStyleBackColor = false
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Controls.Add(Me.TabPage10)
        Me.TabControl2.Location = New System.Drawing.Point(7, 426)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1005, 249)
        Me.TabControl2.TabIndex = 54
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.White
        Me.TabPage9.Controls.Add(Me.pnBancos)
        Me.TabPage9.Location = New System.Drawing.Point(4, 29)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(997, 216)
        Me.TabPage9.TabIndex = 0
        Me.TabPage9.Text = "Cuentas bancarias"
        '
        'pnBancos
        '
        Me.pnBancos.BackColor = System.Drawing.Color.White
        Me.pnBancos.Controls.Add(Me.pnEditarBanco)
        Me.pnBancos.Controls.Add(Me.lvCuentas)
        Me.pnBancos.Controls.Add(Me.lbAccionCuentas)
        Me.pnBancos.Controls.Add(Me.btnEliminarCuenta)
        Me.pnBancos.Controls.Add(Me.btnAñadirCuenta)
        Me.pnBancos.Controls.Add(Me.btnModificarCuenta)
        Me.pnBancos.Location = New System.Drawing.Point(2, 2)
        Me.pnBancos.Name = "pnBancos"
        Me.pnBancos.Size = New System.Drawing.Size(999, 208)
        Me.pnBancos.TabIndex = 51
        Me.pnBancos.TabStop = false
        '
        'pnEditarBanco
        '
        Me.pnEditarBanco.Controls.Add(Me.cbPreferente)
        Me.pnEditarBanco.Controls.Add(Me.txtNombreBanco)
        Me.pnEditarBanco.Controls.Add(Me.btnCancelarCuenta)
        Me.pnEditarBanco.Controls.Add(Me.Label24)
        Me.pnEditarBanco.Controls.Add(Me.btnAceptarCuenta)
        Me.pnEditarBanco.Controls.Add(Me.txtSufijo)
        Me.pnEditarBanco.Controls.Add(Me.txtCcc6)
        Me.pnEditarBanco.Controls.Add(Me.txtCcc1)
        Me.pnEditarBanco.Controls.Add(Me.txtCcc5)
        Me.pnEditarBanco.Controls.Add(Me.txtCcc2)
        Me.pnEditarBanco.Controls.Add(Me.txtCcc4)
        Me.pnEditarBanco.Controls.Add(Me.txtCcc3)
        Me.pnEditarBanco.Location = New System.Drawing.Point(-9, 68)
        Me.pnEditarBanco.Name = "pnEditarBanco"
        Me.pnEditarBanco.Size = New System.Drawing.Size(1008, 44)
        Me.pnEditarBanco.TabIndex = 48
        Me.pnEditarBanco.TabStop = false
        Me.pnEditarBanco.Visible = false
        '
        'cbPreferente
        '
        Me.cbPreferente.AutoSize = true
        Me.cbPreferente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cbPreferente.Location = New System.Drawing.Point(824, 13)
        Me.cbPreferente.Name = "cbPreferente"
        Me.cbPreferente.Size = New System.Drawing.Size(103, 24)
        Me.cbPreferente.TabIndex = 53
        Me.cbPreferente.Text = "Preferente"
        Me.cbPreferente.UseVisualStyleBackColor = true
        '
        'txtNombreBanco
        '
        Me.txtNombreBanco.Enabled = false
        Me.txtNombreBanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNombreBanco.Location = New System.Drawing.Point(431, 11)
        Me.txtNombreBanco.Name = "txtNombreBanco"
        Me.txtNombreBanco.Size = New System.Drawing.Size(385, 26)
        Me.txtNombreBanco.TabIndex = 52
        '
        'btnCancelarCuenta
        '
        Me.btnCancelarCuenta.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelarCuenta.Image = My.Resources.Resources.dialog_cancel_5
        Me.btnCancelarCuenta.Location = New System.Drawing.Point(965, 11)
        Me.btnCancelarCuenta.Name = "btnCancelarCuenta"
        Me.btnCancelarCuenta.Size = New System.Drawing.Size(29, 29)
        Me.btnCancelarCuenta.TabIndex = 55
        Me.btnCancelarCuenta.UseVisualStyleBackColor = false
        '
        'Label24
        '
        Me.Label24.AutoSize = true
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label24.Location = New System.Drawing.Point(12, 14)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 20)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "IBAN:"
        '
        'btnAceptarCuenta
        '
        Me.btnAceptarCuenta.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptarCuenta.Image = My.Resources.Resources.dialog_accept1
        Me.btnAceptarCuenta.Location = New System.Drawing.Point(932, 11)
        Me.btnAceptarCuenta.Name = "btnAceptarCuenta"
        Me.btnAceptarCuenta.Size = New System.Drawing.Size(29, 29)
        Me.btnAceptarCuenta.TabIndex = 54
        Me.btnAceptarCuenta.UseVisualStyleBackColor = false
        '
        'txtSufijo
        '
        Me.txtSufijo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSufijo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSufijo.Location = New System.Drawing.Point(360, 11)
        Me.txtSufijo.MaxLength = 3
        Me.txtSufijo.Name = "txtSufijo"
        Me.txtSufijo.Size = New System.Drawing.Size(65, 26)
        Me.txtSufijo.TabIndex = 51
        Me.txtSufijo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCcc6
        '
        Me.txtCcc6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtCcc6.Location = New System.Drawing.Point(307, 11)
        Me.txtCcc6.MaxLength = 4
        Me.txtCcc6.Name = "txtCcc6"
        Me.txtCcc6.Size = New System.Drawing.Size(47, 26)
        Me.txtCcc6.TabIndex = 50
        '
        'txtCcc1
        '
        Me.txtCcc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtCcc1.Location = New System.Drawing.Point(66, 11)
        Me.txtCcc1.MaxLength = 4
        Me.txtCcc1.Name = "txtCcc1"
        Me.txtCcc1.Size = New System.Drawing.Size(47, 26)
        Me.txtCcc1.TabIndex = 45
        Me.txtCcc1.Text = "ES"
        '
        'txtCcc5
        '
        Me.txtCcc5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtCcc5.Location = New System.Drawing.Point(259, 11)
        Me.txtCcc5.MaxLength = 4
        Me.txtCcc5.Name = "txtCcc5"
        Me.txtCcc5.Size = New System.Drawing.Size(47, 26)
        Me.txtCcc5.TabIndex = 49
        '
        'txtCcc2
        '
        Me.txtCcc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtCcc2.Location = New System.Drawing.Point(114, 11)
        Me.txtCcc2.MaxLength = 4
        Me.txtCcc2.Name = "txtCcc2"
        Me.txtCcc2.Size = New System.Drawing.Size(47, 26)
        Me.txtCcc2.TabIndex = 46
        '
        'txtCcc4
        '
        Me.txtCcc4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtCcc4.Location = New System.Drawing.Point(211, 11)
        Me.txtCcc4.MaxLength = 4
        Me.txtCcc4.Name = "txtCcc4"
        Me.txtCcc4.Size = New System.Drawing.Size(47, 26)
        Me.txtCcc4.TabIndex = 48
        '
        'txtCcc3
        '
        Me.txtCcc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtCcc3.Location = New System.Drawing.Point(163, 11)
        Me.txtCcc3.MaxLength = 4
        Me.txtCcc3.Name = "txtCcc3"
        Me.txtCcc3.Size = New System.Drawing.Size(47, 26)
        Me.txtCcc3.TabIndex = 47
        '
        'lvCuentas
        '
        Me.lvCuentas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader13, Me.ColumnHeader9, Me.ColumnHeader14, Me.ColumnHeader15})
        Me.lvCuentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lvCuentas.FullRowSelect = true
        Me.lvCuentas.GridLines = true
        Me.lvCuentas.HideSelection = false
        Me.lvCuentas.Location = New System.Drawing.Point(0, 40)
        Me.lvCuentas.Name = "lvCuentas"
        Me.lvCuentas.Size = New System.Drawing.Size(993, 162)
        Me.lvCuentas.TabIndex = 49
        Me.lvCuentas.UseCompatibleStateImageBehavior = false
        Me.lvCuentas.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "id"
        Me.ColumnHeader5.Width = 0
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Codigo Iban"
        Me.ColumnHeader13.Width = 350
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Sufijo"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader9.Width = 70
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Banco"
        Me.ColumnHeader14.Width = 470
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Preferente"
        Me.ColumnHeader15.Width = 80
        '
        'lbAccionCuentas
        '
        Me.lbAccionCuentas.AutoSize = true
        Me.lbAccionCuentas.Location = New System.Drawing.Point(562, 17)
        Me.lbAccionCuentas.Name = "lbAccionCuentas"
        Me.lbAccionCuentas.Size = New System.Drawing.Size(0, 20)
        Me.lbAccionCuentas.TabIndex = 47
        Me.lbAccionCuentas.Visible = false
        '
        'btnEliminarCuenta
        '
        Me.btnEliminarCuenta.BackColor = System.Drawing.SystemColors.Control
        Me.btnEliminarCuenta.Image = My.Resources.Resources.dialog_close_21
        Me.btnEliminarCuenta.Location = New System.Drawing.Point(894, 9)
        Me.btnEliminarCuenta.Name = "btnEliminarCuenta"
        Me.btnEliminarCuenta.Size = New System.Drawing.Size(29, 29)
        Me.btnEliminarCuenta.TabIndex = 14
        Me.btnEliminarCuenta.UseVisualStyleBackColor = false
        '
        'btnAñadirCuenta
        '
        Me.btnAñadirCuenta.BackColor = System.Drawing.SystemColors.Control
        Me.btnAñadirCuenta.Image = My.Resources.Resources.list_add_5
        Me.btnAñadirCuenta.Location = New System.Drawing.Point(961, 9)
        Me.btnAñadirCuenta.Name = "btnAñadirCuenta"
        Me.btnAñadirCuenta.Size = New System.Drawing.Size(29, 29)
        Me.btnAñadirCuenta.TabIndex = 12
        Me.btnAñadirCuenta.UseVisualStyleBackColor = false
        '
        'btnModificarCuenta
        '
        Me.btnModificarCuenta.BackColor = System.Drawing.SystemColors.Control
        Me.btnModificarCuenta.Image = My.Resources.Resources.system_quick_restart
        Me.btnModificarCuenta.Location = New System.Drawing.Point(928, 9)
        Me.btnModificarCuenta.Name = "btnModificarCuenta"
        Me.btnModificarCuenta.Size = New System.Drawing.Size(29, 29)
        Me.btnModificarCuenta.TabIndex = 13
        Me.btnModificarCuenta.UseVisualStyleBackColor = false
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.Color.White
        Me.TabPage10.Controls.Add(Me.Label25)
        Me.TabPage10.Controls.Add(Me.Label26)
        Me.TabPage10.Controls.Add(Me.Label34)
        Me.TabPage10.Controls.Add(Me.Label27)
        Me.TabPage10.Controls.Add(Me.txtProvinciaRegistro)
        Me.TabPage10.Controls.Add(Me.Label28)
        Me.TabPage10.Controls.Add(Me.txtTomoRegistro)
        Me.TabPage10.Controls.Add(Me.Label29)
        Me.TabPage10.Controls.Add(Me.txtLibroRegistro)
        Me.TabPage10.Controls.Add(Me.Label30)
        Me.TabPage10.Controls.Add(Me.txtSeccionRegistro)
        Me.TabPage10.Controls.Add(Me.Label33)
        Me.TabPage10.Controls.Add(Me.txtFolioRegistro)
        Me.TabPage10.Controls.Add(Me.txtHojaRegistro)
        Me.TabPage10.Controls.Add(Me.txtFechaRegistro)
        Me.TabPage10.Controls.Add(Me.txtInscripcionRegistro)
        Me.TabPage10.Location = New System.Drawing.Point(4, 29)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(997, 216)
        Me.TabPage10.TabIndex = 1
        Me.TabPage10.Text = "Datos Registrales"
        '
        'Label25
        '
        Me.Label25.AutoSize = true
        Me.Label25.Location = New System.Drawing.Point(857, 14)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(58, 20)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Fecha:"
        '
        'Label26
        '
        Me.Label26.AutoSize = true
        Me.Label26.Location = New System.Drawing.Point(763, 14)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(89, 20)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Inscripción:"
        '
        'Label34
        '
        Me.Label34.AutoSize = true
        Me.Label34.Location = New System.Drawing.Point(4, 14)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(72, 20)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "Provincia"
        '
        'Label27
        '
        Me.Label27.AutoSize = true
        Me.Label27.Location = New System.Drawing.Point(666, 14)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(46, 20)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Hoja:"
        '
        'txtProvinciaRegistro
        '
        Me.txtProvinciaRegistro.FormattingEnabled = true
        Me.txtProvinciaRegistro.Location = New System.Drawing.Point(5, 36)
        Me.txtProvinciaRegistro.Name = "txtProvinciaRegistro"
        Me.txtProvinciaRegistro.Size = New System.Drawing.Size(335, 28)
        Me.txtProvinciaRegistro.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = true
        Me.Label28.Location = New System.Drawing.Point(585, 14)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(47, 20)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Folio:"
        '
        'txtTomoRegistro
        '
        Me.txtTomoRegistro.Location = New System.Drawing.Point(346, 37)
        Me.txtTomoRegistro.Name = "txtTomoRegistro"
        Me.txtTomoRegistro.Size = New System.Drawing.Size(75, 26)
        Me.txtTomoRegistro.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = true
        Me.Label29.Location = New System.Drawing.Point(504, 14)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(70, 20)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "Sección:"
        '
        'txtLibroRegistro
        '
        Me.txtLibroRegistro.Location = New System.Drawing.Point(427, 38)
        Me.txtLibroRegistro.Name = "txtLibroRegistro"
        Me.txtLibroRegistro.Size = New System.Drawing.Size(75, 26)
        Me.txtLibroRegistro.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.AutoSize = true
        Me.Label30.Location = New System.Drawing.Point(423, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 20)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "Libro:"
        '
        'txtSeccionRegistro
        '
        Me.txtSeccionRegistro.Location = New System.Drawing.Point(508, 38)
        Me.txtSeccionRegistro.Name = "txtSeccionRegistro"
        Me.txtSeccionRegistro.Size = New System.Drawing.Size(75, 26)
        Me.txtSeccionRegistro.TabIndex = 3
        '
        'Label33
        '
        Me.Label33.AutoSize = true
        Me.Label33.Location = New System.Drawing.Point(343, 14)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 20)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Tomo:"
        '
        'txtFolioRegistro
        '
        Me.txtFolioRegistro.Location = New System.Drawing.Point(589, 38)
        Me.txtFolioRegistro.Name = "txtFolioRegistro"
        Me.txtFolioRegistro.Size = New System.Drawing.Size(75, 26)
        Me.txtFolioRegistro.TabIndex = 4
        '
        'txtHojaRegistro
        '
        Me.txtHojaRegistro.Location = New System.Drawing.Point(670, 38)
        Me.txtHojaRegistro.Name = "txtHojaRegistro"
        Me.txtHojaRegistro.Size = New System.Drawing.Size(91, 26)
        Me.txtHojaRegistro.TabIndex = 5
        '
        'txtFechaRegistro
        '
        Me.txtFechaRegistro.Location = New System.Drawing.Point(861, 38)
        Me.txtFechaRegistro.Name = "txtFechaRegistro"
        Me.txtFechaRegistro.Size = New System.Drawing.Size(128, 26)
        Me.txtFechaRegistro.TabIndex = 7
        '
        'txtInscripcionRegistro
        '
        Me.txtInscripcionRegistro.Location = New System.Drawing.Point(767, 38)
        Me.txtInscripcionRegistro.Name = "txtInscripcionRegistro"
        Me.txtInscripcionRegistro.Size = New System.Drawing.Size(88, 26)
        Me.txtInscripcionRegistro.TabIndex = 6
        '
        'tpLocales
        '
        Me.tpLocales.BackColor = System.Drawing.Color.White
        Me.tpLocales.Controls.Add(Me.btnEliminarReparto)
        Me.tpLocales.Controls.Add(Me.lvLocal)
        Me.tpLocales.Controls.Add(Me.btnAñadirReparto)
        Me.tpLocales.Controls.Add(Me.btnModificarReparto)
        Me.tpLocales.Location = New System.Drawing.Point(4, 29)
        Me.tpLocales.Name = "tpLocales"
        Me.tpLocales.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLocales.Size = New System.Drawing.Size(1012, 681)
        Me.tpLocales.TabIndex = 4
        Me.tpLocales.Text = "Locales"
        '
        'btnEliminarReparto
        '
        Me.btnEliminarReparto.BackColor = System.Drawing.SystemColors.Control
        Me.btnEliminarReparto.Image = My.Resources.Resources.dialog_close_21
        Me.btnEliminarReparto.Location = New System.Drawing.Point(901, 6)
        Me.btnEliminarReparto.Name = "btnEliminarReparto"
        Me.btnEliminarReparto.Size = New System.Drawing.Size(29, 29)
        Me.btnEliminarReparto.TabIndex = 15
        Me.btnEliminarReparto.UseVisualStyleBackColor = false
        '
        'lvLocal
        '
        Me.lvLocal.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader39, Me.ColumnHeader40, Me.ColumnHeader41, Me.ColumnHeader42, Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader47, Me.ColumnHeader48})
        Me.lvLocal.FullRowSelect = true
        Me.lvLocal.GridLines = true
        Me.lvLocal.HideSelection = false
        Me.lvLocal.Location = New System.Drawing.Point(10, 38)
        Me.lvLocal.Name = "lvLocal"
        Me.lvLocal.Size = New System.Drawing.Size(990, 278)
        Me.lvLocal.TabIndex = 12
        Me.lvLocal.UseCompatibleStateImageBehavior = false
        Me.lvLocal.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "id"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nombre Comercial"
        Me.ColumnHeader2.Width = 330
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Dirección"
        Me.ColumnHeader3.Width = 630
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "via"
        Me.ColumnHeader4.Width = 0
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "direccion"
        Me.ColumnHeader6.Width = 0
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "mumero"
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "escalera"
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "piso"
        Me.ColumnHeader39.Width = 0
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "puerta"
        Me.ColumnHeader40.Width = 0
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "cpostal"
        Me.ColumnHeader41.Width = 0
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "municipio"
        Me.ColumnHeader42.Width = 0
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "provincia"
        Me.ColumnHeader43.Width = 0
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "pais"
        Me.ColumnHeader44.Width = 0
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "telefono1"
        Me.ColumnHeader45.Width = 0
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "telefono2"
        Me.ColumnHeader46.Width = 0
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "fax"
        Me.ColumnHeader47.Width = 0
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "email"
        Me.ColumnHeader48.Width = 0
        '
        'btnAñadirReparto
        '
        Me.btnAñadirReparto.BackColor = System.Drawing.SystemColors.Control
        Me.btnAñadirReparto.Image = My.Resources.Resources.list_add_5
        Me.btnAñadirReparto.Location = New System.Drawing.Point(971, 6)
        Me.btnAñadirReparto.Name = "btnAñadirReparto"
        Me.btnAñadirReparto.Size = New System.Drawing.Size(29, 29)
        Me.btnAñadirReparto.TabIndex = 13
        Me.btnAñadirReparto.UseVisualStyleBackColor = false
        '
        'btnModificarReparto
        '
        Me.btnModificarReparto.BackColor = System.Drawing.SystemColors.Control
        Me.btnModificarReparto.Image = My.Resources.Resources.system_quick_restart
        Me.btnModificarReparto.Location = New System.Drawing.Point(936, 6)
        Me.btnModificarReparto.Name = "btnModificarReparto"
        Me.btnModificarReparto.Size = New System.Drawing.Size(29, 29)
        Me.btnModificarReparto.TabIndex = 14
        Me.btnModificarReparto.UseVisualStyleBackColor = false
        '
        'tpConfiguracion
        '
        Me.tpConfiguracion.BackColor = System.Drawing.Color.White
        Me.tpConfiguracion.Controls.Add(Me.txtFechaVerifactu)
        Me.tpConfiguracion.Controls.Add(Me.Label18)
        Me.tpConfiguracion.Controls.Add(Me.btnImportarDatosTaberdic)
        Me.tpConfiguracion.Controls.Add(Me.txtLectorCodigos)
        Me.tpConfiguracion.Controls.Add(Me.Label17)
        Me.tpConfiguracion.Controls.Add(Me.cbRecargo)
        Me.tpConfiguracion.Controls.Add(Me.Label40)
        Me.tpConfiguracion.Controls.Add(Me.GroupBox9)
        Me.tpConfiguracion.Controls.Add(Me.Label39)
        Me.tpConfiguracion.Controls.Add(Me.txtSerie)
        Me.tpConfiguracion.Controls.Add(Me.Label38)
        Me.tpConfiguracion.Controls.Add(Me.txtTipoIva)
        Me.tpConfiguracion.Controls.Add(Me.txtRgseaa)
        Me.tpConfiguracion.Location = New System.Drawing.Point(4, 29)
        Me.tpConfiguracion.Name = "tpConfiguracion"
        Me.tpConfiguracion.Padding = New System.Windows.Forms.Padding(3)
        Me.tpConfiguracion.Size = New System.Drawing.Size(1012, 681)
        Me.tpConfiguracion.TabIndex = 6
        Me.tpConfiguracion.Text = "Configuración"
        '
        'txtFechaVerifactu
        '
        Me.txtFechaVerifactu.Location = New System.Drawing.Point(505, 160)
        Me.txtFechaVerifactu.Name = "txtFechaVerifactu"
        Me.txtFechaVerifactu.Size = New System.Drawing.Size(132, 26)
        Me.txtFechaVerifactu.TabIndex = 69
        Me.txtFechaVerifactu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label18.Location = New System.Drawing.Point(363, 163)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(136, 28)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "Fecha Verifactu:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnImportarDatosTaberdic
        '
        Me.btnImportarDatosTaberdic.Location = New System.Drawing.Point(6, 641)
        Me.btnImportarDatosTaberdic.Name = "btnImportarDatosTaberdic"
        Me.btnImportarDatosTaberdic.Size = New System.Drawing.Size(301, 34)
        Me.btnImportarDatosTaberdic.TabIndex = 67
        Me.btnImportarDatosTaberdic.Text = "Importar datos Taberdic"
        Me.btnImportarDatosTaberdic.UseVisualStyleBackColor = true
        Me.btnImportarDatosTaberdic.Visible = false
        '
        'txtLectorCodigos
        '
        Me.txtLectorCodigos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtLectorCodigos.FormattingEnabled = true
        Me.txtLectorCodigos.Items.AddRange(New Object() {"QR", "BARRAS"})
        Me.txtLectorCodigos.Location = New System.Drawing.Point(156, 157)
        Me.txtLectorCodigos.Name = "txtLectorCodigos"
        Me.txtLectorCodigos.Size = New System.Drawing.Size(170, 28)
        Me.txtLectorCodigos.TabIndex = 66
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label17.Location = New System.Drawing.Point(11, 160)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(139, 20)
        Me.Label17.TabIndex = 65
        Me.Label17.Text = "Lector de codigos:"
        '
        'cbRecargo
        '
        Me.cbRecargo.AutoSize = true
        Me.cbRecargo.Location = New System.Drawing.Point(15, 51)
        Me.cbRecargo.Name = "cbRecargo"
        Me.cbRecargo.Size = New System.Drawing.Size(202, 24)
        Me.cbRecargo.TabIndex = 17
        Me.cbRecargo.Text = "Recargo de equivalencia"
        Me.cbRecargo.UseVisualStyleBackColor = true
        '
        'Label40
        '
        Me.Label40.AutoSize = true
        Me.Label40.Location = New System.Drawing.Point(11, 88)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(167, 20)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "Serie Predeterminada:"
        Me.Label40.Visible = false
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.btnConfigurarGmail)
        Me.GroupBox9.Controls.Add(Me.cbCertificadoSsl)
        Me.GroupBox9.Controls.Add(Me.btnVerContraseñaEmail)
        Me.GroupBox9.Controls.Add(Me.Label59)
        Me.GroupBox9.Controls.Add(Me.txtEmailServidorImap)
        Me.GroupBox9.Controls.Add(Me.Label36)
        Me.GroupBox9.Controls.Add(Me.Label37)
        Me.GroupBox9.Controls.Add(Me.txtEmailContraseña)
        Me.GroupBox9.Controls.Add(Me.txtEmailServidor)
        Me.GroupBox9.Location = New System.Drawing.Point(336, 2)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(488, 152)
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.TabStop = false
        Me.GroupBox9.Text = "Email salida"
        '
        'btnConfigurarGmail
        '
        Me.btnConfigurarGmail.Image = My.Resources.Resources.cog
        Me.btnConfigurarGmail.Location = New System.Drawing.Point(464, 2)
        Me.btnConfigurarGmail.Name = "btnConfigurarGmail"
        Me.btnConfigurarGmail.Size = New System.Drawing.Size(25, 25)
        Me.btnConfigurarGmail.TabIndex = 68
        Me.btnConfigurarGmail.UseVisualStyleBackColor = true
        Me.btnConfigurarGmail.Visible = false
        '
        'cbCertificadoSsl
        '
        Me.cbCertificadoSsl.AutoSize = true
        Me.cbCertificadoSsl.Location = New System.Drawing.Point(198, 123)
        Me.cbCertificadoSsl.Name = "cbCertificadoSsl"
        Me.cbCertificadoSsl.Size = New System.Drawing.Size(139, 24)
        Me.cbCertificadoSsl.TabIndex = 21
        Me.cbCertificadoSsl.Text = "Certificado SSL"
        Me.cbCertificadoSsl.UseVisualStyleBackColor = true
        '
        'btnVerContraseñaEmail
        '
        Me.btnVerContraseñaEmail.Image = My.Resources.Resources.eye
        Me.btnVerContraseñaEmail.Location = New System.Drawing.Point(451, 93)
        Me.btnVerContraseñaEmail.Name = "btnVerContraseñaEmail"
        Me.btnVerContraseñaEmail.Size = New System.Drawing.Size(25, 23)
        Me.btnVerContraseñaEmail.TabIndex = 20
        Me.btnVerContraseñaEmail.UseVisualStyleBackColor = true
        '
        'Label59
        '
        Me.Label59.AutoSize = true
        Me.Label59.Location = New System.Drawing.Point(27, 62)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(124, 20)
        Me.Label59.TabIndex = 18
        Me.Label59.Text = "Servidor (IMAP):"
        '
        'txtEmailServidorImap
        '
        Me.txtEmailServidorImap.Location = New System.Drawing.Point(198, 59)
        Me.txtEmailServidorImap.Name = "txtEmailServidorImap"
        Me.txtEmailServidorImap.Size = New System.Drawing.Size(278, 26)
        Me.txtEmailServidorImap.TabIndex = 19
        '
        'Label36
        '
        Me.Label36.AutoSize = true
        Me.Label36.Location = New System.Drawing.Point(27, 94)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(96, 20)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Contraseña:"
        '
        'Label37
        '
        Me.Label37.AutoSize = true
        Me.Label37.Location = New System.Drawing.Point(27, 33)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(128, 20)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "Servidor (SMTP):"
        '
        'txtEmailContraseña
        '
        Me.txtEmailContraseña.Location = New System.Drawing.Point(198, 91)
        Me.txtEmailContraseña.Name = "txtEmailContraseña"
        Me.txtEmailContraseña.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtEmailContraseña.Size = New System.Drawing.Size(258, 26)
        Me.txtEmailContraseña.TabIndex = 17
        '
        'txtEmailServidor
        '
        Me.txtEmailServidor.Location = New System.Drawing.Point(198, 27)
        Me.txtEmailServidor.Name = "txtEmailServidor"
        Me.txtEmailServidor.Size = New System.Drawing.Size(278, 26)
        Me.txtEmailServidor.TabIndex = 16
        '
        'Label39
        '
        Me.Label39.AutoSize = true
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(16, 14)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(123, 20)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "IVA predefinido:"
        '
        'txtSerie
        '
        Me.txtSerie.Location = New System.Drawing.Point(231, 85)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(95, 26)
        Me.txtSerie.TabIndex = 16
        Me.txtSerie.Visible = false
        '
        'Label38
        '
        Me.Label38.AutoSize = true
        Me.Label38.Location = New System.Drawing.Point(11, 121)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(82, 20)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "RGSEAA:"
        '
        'txtTipoIva
        '
        Me.txtTipoIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipoIva.FormattingEnabled = true
        Me.txtTipoIva.Items.AddRange(New Object() {"GENERAL", "REDUCIDO", "SUPERREDUCIDO", "EXENTO"})
        Me.txtTipoIva.Location = New System.Drawing.Point(145, 11)
        Me.txtTipoIva.Name = "txtTipoIva"
        Me.txtTipoIva.Size = New System.Drawing.Size(181, 28)
        Me.txtTipoIva.TabIndex = 0
        '
        'txtRgseaa
        '
        Me.txtRgseaa.Location = New System.Drawing.Point(169, 117)
        Me.txtRgseaa.Name = "txtRgseaa"
        Me.txtRgseaa.Size = New System.Drawing.Size(157, 26)
        Me.txtRgseaa.TabIndex = 16
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.Panel4.Controls.Add(Me.btnCerrar)
        Me.Panel4.Controls.Add(Me.lbTitulo)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1023, 37)
        Me.Panel4.TabIndex = 2
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrar.Image = My.Resources.Resources.window_close_4
        Me.btnCerrar.Location = New System.Drawing.Point(987, 2)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(34, 34)
        Me.btnCerrar.TabIndex = 15
        Me.btnCerrar.UseVisualStyleBackColor = false
        '
        'lbTitulo
        '
        Me.lbTitulo.AutoSize = true
        Me.lbTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lbTitulo.Location = New System.Drawing.Point(7, 8)
        Me.lbTitulo.Name = "lbTitulo"
        Me.lbTitulo.Size = New System.Drawing.Size(0, 20)
        Me.lbTitulo.TabIndex = 51
        '
        'ofdBuscarLogo
        '
        Me.ofdBuscarLogo.FileName = "OpenFileDialog1"
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.Image = My.Resources.Resources.dialog_accept
        Me.btnAceptar.Location = New System.Drawing.Point(987, 721)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(36, 36)
        Me.btnAceptar.TabIndex = 58
        Me.btnAceptar.UseVisualStyleBackColor = false
        '
        'frmEditarEmpresa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1025, 761)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.tcEmpresa)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmEditarEmpresa"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Editar Empresa"
        Me.tcEmpresa.ResumeLayout(false)
        Me.tpIdentificacion.ResumeLayout(false)
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.GroupBox7.ResumeLayout(false)
        CType(Me.pbLogo,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabControl2.ResumeLayout(false)
        Me.TabPage9.ResumeLayout(false)
        Me.pnBancos.ResumeLayout(false)
        Me.pnBancos.PerformLayout
        Me.pnEditarBanco.ResumeLayout(false)
        Me.pnEditarBanco.PerformLayout
        Me.TabPage10.ResumeLayout(false)
        Me.TabPage10.PerformLayout
        Me.tpLocales.ResumeLayout(false)
        Me.tpConfiguracion.ResumeLayout(false)
        Me.tpConfiguracion.PerformLayout
        Me.GroupBox9.ResumeLayout(false)
        Me.GroupBox9.PerformLayout
        Me.Panel4.ResumeLayout(false)
        Me.Panel4.PerformLayout
        Me.ResumeLayout(false)

    End Sub

End Class
