<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEditarCliente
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtApellido2 = New System.Windows.Forms.TextBox()
        Me.txtApellido1 = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbid = New System.Windows.Forms.Label()
        Me.txtTelefono2 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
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
        Me.txtVia = New System.Windows.Forms.TextBox()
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
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtNombreComercial = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCif = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtFormaPago = New System.Windows.Forms.ComboBox()
        Me.pnPlazos = New System.Windows.Forms.Panel()
        Me.txtPlazos = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtPlazo4 = New System.Windows.Forms.TextBox()
        Me.txtPlazo3 = New System.Windows.Forms.TextBox()
        Me.txtPlazo2 = New System.Windows.Forms.TextBox()
        Me.txtPlazo1 = New System.Windows.Forms.TextBox()
        Me.pnIbam = New System.Windows.Forms.Panel()
        Me.txtNombreBanco = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCcc6 = New System.Windows.Forms.TextBox()
        Me.txtCcc1 = New System.Windows.Forms.TextBox()
        Me.txtCcc5 = New System.Windows.Forms.TextBox()
        Me.txtCcc2 = New System.Windows.Forms.TextBox()
        Me.txtCcc4 = New System.Windows.Forms.TextBox()
        Me.txtCcc3 = New System.Windows.Forms.TextBox()
        Me.chImprIbam = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnEliminarReparto = New System.Windows.Forms.Button()
        Me.lvReparto = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnAñadirReparto = New System.Windows.Forms.Button()
        Me.btnModificarReparto = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.pnPlazos.SuspendLayout()
        CType(Me.txtPlazos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnIbam.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtApellido2)
        Me.GroupBox1.Controls.Add(Me.txtApellido1)
        Me.GroupBox1.Controls.Add(Me.txtNombre)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.lbid)
        Me.GroupBox1.Controls.Add(Me.txtTelefono2)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtFax)
        Me.GroupBox1.Controls.Add(Me.Label15)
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
        Me.GroupBox1.Controls.Add(Me.txtVia)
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
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.txtNombreComercial)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtCif)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 39)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(613, 406)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(109, 77)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 20)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Nombre:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(447, 77)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(82, 20)
        Me.Label28.TabIndex = 59
        Me.Label28.Text = "2º apellido"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(282, 75)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(82, 20)
        Me.Label29.TabIndex = 60
        Me.Label29.Text = "1º apellido"
        '
        'txtApellido2
        '
        Me.txtApellido2.Location = New System.Drawing.Point(451, 102)
        Me.txtApellido2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtApellido2.Name = "txtApellido2"
        Me.txtApellido2.Size = New System.Drawing.Size(156, 26)
        Me.txtApellido2.TabIndex = 3
        '
        'txtApellido1
        '
        Me.txtApellido1.Location = New System.Drawing.Point(287, 102)
        Me.txtApellido1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtApellido1.Name = "txtApellido1"
        Me.txtApellido1.Size = New System.Drawing.Size(156, 26)
        Me.txtApellido1.TabIndex = 2
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(114, 102)
        Me.txtNombre.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(165, 26)
        Me.txtNombre.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Blue
        Me.Panel1.ForeColor = System.Drawing.Color.Blue
        Me.Panel1.Location = New System.Drawing.Point(8, 66)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(599, 2)
        Me.Panel1.TabIndex = 37
        '
        'lbid
        '
        Me.lbid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbid.Location = New System.Drawing.Point(482, 1)
        Me.lbid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbid.Name = "lbid"
        Me.lbid.Size = New System.Drawing.Size(58, 24)
        Me.lbid.TabIndex = 35
        Me.lbid.Visible = False
        '
        'txtTelefono2
        '
        Me.txtTelefono2.Location = New System.Drawing.Point(118, 343)
        Me.txtTelefono2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTelefono2.MaxLength = 12
        Me.txtTelefono2.Name = "txtTelefono2"
        Me.txtTelefono2.Size = New System.Drawing.Size(96, 26)
        Me.txtTelefono2.TabIndex = 16
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(116, 318)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 20)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Telefono 2:"
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(225, 343)
        Me.txtFax.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFax.MaxLength = 12
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(96, 26)
        Me.txtFax.TabIndex = 17
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(222, 318)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 20)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "FAX:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(332, 343)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(275, 26)
        Me.txtEmail.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(328, 318)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 20)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Email:"
        '
        'txtTelefono
        '
        Me.txtTelefono.Location = New System.Drawing.Point(12, 343)
        Me.txtTelefono.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTelefono.MaxLength = 12
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(96, 26)
        Me.txtTelefono.TabIndex = 15
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 318)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 20)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Telefono 1:"
        '
        'txtPuerta
        '
        Me.txtPuerta.Location = New System.Drawing.Point(553, 162)
        Me.txtPuerta.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPuerta.Name = "txtPuerta"
        Me.txtPuerta.Size = New System.Drawing.Size(54, 26)
        Me.txtPuerta.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(364, 258)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 20)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Pais:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 258)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 20)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Provincia:"
        '
        'txtPais
        '
        Me.txtPais.Location = New System.Drawing.Point(369, 283)
        Me.txtPais.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(238, 26)
        Me.txtPais.TabIndex = 13
        '
        'txtProvincia
        '
        Me.txtProvincia.Location = New System.Drawing.Point(9, 283)
        Me.txtProvincia.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtProvincia.Name = "txtProvincia"
        Me.txtProvincia.Size = New System.Drawing.Size(349, 26)
        Me.txtProvincia.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(87, 198)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 20)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Municipio:"
        '
        'txtMunicipio
        '
        Me.txtMunicipio.Location = New System.Drawing.Point(92, 223)
        Me.txtMunicipio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMunicipio.Name = "txtMunicipio"
        Me.txtMunicipio.Size = New System.Drawing.Size(515, 26)
        Me.txtMunicipio.TabIndex = 121
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 198)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 20)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "C. Postal:"
        '
        'txtVia
        '
        Me.txtVia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtVia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtVia.Location = New System.Drawing.Point(9, 162)
        Me.txtVia.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtVia.MaxLength = 5
        Me.txtVia.Name = "txtVia"
        Me.txtVia.Size = New System.Drawing.Size(71, 26)
        Me.txtVia.TabIndex = 5
        '
        'txtCp
        '
        Me.txtCp.Location = New System.Drawing.Point(9, 223)
        Me.txtCp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCp.MaxLength = 5
        Me.txtCp.Name = "txtCp"
        Me.txtCp.Size = New System.Drawing.Size(72, 26)
        Me.txtCp.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(551, 137)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 20)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Puerta:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(487, 137)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 20)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Piso:"
        '
        'txtPiso
        '
        Me.txtPiso.Location = New System.Drawing.Point(492, 162)
        Me.txtPiso.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPiso.Name = "txtPiso"
        Me.txtPiso.Size = New System.Drawing.Size(50, 26)
        Me.txtPiso.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(426, 137)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 20)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Esc.:"
        '
        'txtEsc
        '
        Me.txtEsc.Location = New System.Drawing.Point(431, 162)
        Me.txtEsc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEsc.Name = "txtEsc"
        Me.txtEsc.Size = New System.Drawing.Size(50, 26)
        Me.txtEsc.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(369, 137)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 20)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Num.:"
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(373, 162)
        Me.txtNumero.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(50, 26)
        Me.txtNumero.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(84, 137)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Dirección:"
        '
        'txtDireccion
        '
        Me.txtDireccion.Location = New System.Drawing.Point(88, 162)
        Me.txtDireccion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(277, 26)
        Me.txtDireccion.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 137)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Via:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 32)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(140, 20)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "Nombre comercial:"
        '
        'txtNombreComercial
        '
        Me.txtNombreComercial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreComercial.Location = New System.Drawing.Point(159, 28)
        Me.txtNombreComercial.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNombreComercial.Name = "txtNombreComercial"
        Me.txtNombreComercial.Size = New System.Drawing.Size(448, 26)
        Me.txtNombreComercial.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 77)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "C.I.F.:"
        '
        'txtCif
        '
        Me.txtCif.Location = New System.Drawing.Point(9, 102)
        Me.txtCif.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCif.Name = "txtCif"
        Me.txtCif.Size = New System.Drawing.Size(99, 26)
        Me.txtCif.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 28)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(121, 20)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "Forma de pago:"
        '
        'txtFormaPago
        '
        Me.txtFormaPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtFormaPago.FormattingEnabled = True
        Me.txtFormaPago.Items.AddRange(New Object() {"EFECTIVO", "DOMICILIACION", "TRANSFERENCIA", "PAGARE", "CHEQUE"})
        Me.txtFormaPago.Location = New System.Drawing.Point(138, 25)
        Me.txtFormaPago.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFormaPago.Name = "txtFormaPago"
        Me.txtFormaPago.Size = New System.Drawing.Size(253, 28)
        Me.txtFormaPago.TabIndex = 23
        '
        'pnPlazos
        '
        Me.pnPlazos.Controls.Add(Me.txtPlazos)
        Me.pnPlazos.Controls.Add(Me.Label20)
        Me.pnPlazos.Controls.Add(Me.Label19)
        Me.pnPlazos.Controls.Add(Me.txtPlazo4)
        Me.pnPlazos.Controls.Add(Me.txtPlazo3)
        Me.pnPlazos.Controls.Add(Me.txtPlazo2)
        Me.pnPlazos.Controls.Add(Me.txtPlazo1)
        Me.pnPlazos.Location = New System.Drawing.Point(6, 68)
        Me.pnPlazos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnPlazos.Name = "pnPlazos"
        Me.pnPlazos.Size = New System.Drawing.Size(372, 38)
        Me.pnPlazos.TabIndex = 25
        Me.pnPlazos.Visible = False
        '
        'txtPlazos
        '
        Me.txtPlazos.Location = New System.Drawing.Point(76, 5)
        Me.txtPlazos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPlazos.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.txtPlazos.Name = "txtPlazos"
        Me.txtPlazos.Size = New System.Drawing.Size(48, 26)
        Me.txtPlazos.TabIndex = 38
        Me.txtPlazos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(332, 11)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 20)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "dias"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 6)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 20)
        Me.Label19.TabIndex = 37
        Me.Label19.Text = "Plazos:"
        '
        'txtPlazo4
        '
        Me.txtPlazo4.Location = New System.Drawing.Point(282, 6)
        Me.txtPlazo4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPlazo4.MaxLength = 4
        Me.txtPlazo4.Name = "txtPlazo4"
        Me.txtPlazo4.Size = New System.Drawing.Size(46, 26)
        Me.txtPlazo4.TabIndex = 27
        Me.txtPlazo4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPlazo4.Visible = False
        '
        'txtPlazo3
        '
        Me.txtPlazo3.Location = New System.Drawing.Point(231, 6)
        Me.txtPlazo3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPlazo3.MaxLength = 4
        Me.txtPlazo3.Name = "txtPlazo3"
        Me.txtPlazo3.Size = New System.Drawing.Size(46, 26)
        Me.txtPlazo3.TabIndex = 28
        Me.txtPlazo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPlazo3.Visible = False
        '
        'txtPlazo2
        '
        Me.txtPlazo2.Location = New System.Drawing.Point(180, 6)
        Me.txtPlazo2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPlazo2.MaxLength = 4
        Me.txtPlazo2.Name = "txtPlazo2"
        Me.txtPlazo2.Size = New System.Drawing.Size(46, 26)
        Me.txtPlazo2.TabIndex = 29
        Me.txtPlazo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPlazo2.Visible = False
        '
        'txtPlazo1
        '
        Me.txtPlazo1.Location = New System.Drawing.Point(129, 6)
        Me.txtPlazo1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPlazo1.MaxLength = 4
        Me.txtPlazo1.Name = "txtPlazo1"
        Me.txtPlazo1.Size = New System.Drawing.Size(46, 26)
        Me.txtPlazo1.TabIndex = 30
        Me.txtPlazo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPlazo1.Visible = False
        '
        'pnIbam
        '
        Me.pnIbam.Controls.Add(Me.txtNombreBanco)
        Me.pnIbam.Controls.Add(Me.Label17)
        Me.pnIbam.Controls.Add(Me.txtCcc6)
        Me.pnIbam.Controls.Add(Me.txtCcc1)
        Me.pnIbam.Controls.Add(Me.txtCcc5)
        Me.pnIbam.Controls.Add(Me.txtCcc2)
        Me.pnIbam.Controls.Add(Me.txtCcc4)
        Me.pnIbam.Controls.Add(Me.txtCcc3)
        Me.pnIbam.Location = New System.Drawing.Point(6, 118)
        Me.pnIbam.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnIbam.Name = "pnIbam"
        Me.pnIbam.Size = New System.Drawing.Size(384, 75)
        Me.pnIbam.TabIndex = 43
        Me.pnIbam.Visible = False
        '
        'txtNombreBanco
        '
        Me.txtNombreBanco.Enabled = False
        Me.txtNombreBanco.Location = New System.Drawing.Point(10, 40)
        Me.txtNombreBanco.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNombreBanco.Name = "txtNombreBanco"
        Me.txtNombreBanco.Size = New System.Drawing.Size(372, 26)
        Me.txtNombreBanco.TabIndex = 43
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(5, 5)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 20)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "IBAN:"
        '
        'txtCcc6
        '
        Me.txtCcc6.Location = New System.Drawing.Point(335, 0)
        Me.txtCcc6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCcc6.MaxLength = 4
        Me.txtCcc6.Name = "txtCcc6"
        Me.txtCcc6.Size = New System.Drawing.Size(46, 26)
        Me.txtCcc6.TabIndex = 42
        '
        'txtCcc1
        '
        Me.txtCcc1.Location = New System.Drawing.Point(75, 0)
        Me.txtCcc1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCcc1.MaxLength = 4
        Me.txtCcc1.Name = "txtCcc1"
        Me.txtCcc1.Size = New System.Drawing.Size(46, 26)
        Me.txtCcc1.TabIndex = 37
        Me.txtCcc1.Text = "ES"
        '
        'txtCcc5
        '
        Me.txtCcc5.Location = New System.Drawing.Point(283, 0)
        Me.txtCcc5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCcc5.MaxLength = 4
        Me.txtCcc5.Name = "txtCcc5"
        Me.txtCcc5.Size = New System.Drawing.Size(46, 26)
        Me.txtCcc5.TabIndex = 41
        '
        'txtCcc2
        '
        Me.txtCcc2.Location = New System.Drawing.Point(125, 0)
        Me.txtCcc2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCcc2.MaxLength = 4
        Me.txtCcc2.Name = "txtCcc2"
        Me.txtCcc2.Size = New System.Drawing.Size(46, 26)
        Me.txtCcc2.TabIndex = 38
        '
        'txtCcc4
        '
        Me.txtCcc4.Location = New System.Drawing.Point(231, 0)
        Me.txtCcc4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCcc4.MaxLength = 4
        Me.txtCcc4.Name = "txtCcc4"
        Me.txtCcc4.Size = New System.Drawing.Size(46, 26)
        Me.txtCcc4.TabIndex = 40
        '
        'txtCcc3
        '
        Me.txtCcc3.Location = New System.Drawing.Point(178, 0)
        Me.txtCcc3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCcc3.MaxLength = 4
        Me.txtCcc3.Name = "txtCcc3"
        Me.txtCcc3.Size = New System.Drawing.Size(46, 26)
        Me.txtCcc3.TabIndex = 39
        '
        'chImprIbam
        '
        Me.chImprIbam.AutoSize = True
        Me.chImprIbam.Location = New System.Drawing.Point(15, 101)
        Me.chImprIbam.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chImprIbam.Name = "chImprIbam"
        Me.chImprIbam.Size = New System.Drawing.Size(318, 24)
        Me.chImprIbam.TabIndex = 44
        Me.chImprIbam.Text = "Imprimir Iban de la Empresa en la factura"
        Me.chImprIbam.UseVisualStyleBackColor = True
        Me.chImprIbam.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chImprIbam)
        Me.GroupBox3.Controls.Add(Me.pnIbam)
        Me.GroupBox3.Controls.Add(Me.pnPlazos)
        Me.GroupBox3.Controls.Add(Me.txtFormaPago)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Location = New System.Drawing.Point(623, 40)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox3.Size = New System.Drawing.Size(396, 205)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.Image = My.Resources.Resources.dialog_accept
        Me.btnAceptar.Location = New System.Drawing.Point(982, 723)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(40, 42)
        Me.btnAceptar.TabIndex = 42
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(623, 245)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox4.Size = New System.Drawing.Size(396, 200)
        Me.GroupBox4.TabIndex = 46
        Me.GroupBox4.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.btnEliminarReparto)
        Me.TabPage1.Controls.Add(Me.lvReparto)
        Me.TabPage1.Controls.Add(Me.btnAñadirReparto)
        Me.TabPage1.Controls.Add(Me.btnModificarReparto)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Size = New System.Drawing.Size(1010, 268)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Locales"
        '
        'btnEliminarReparto
        '
        Me.btnEliminarReparto.BackColor = System.Drawing.SystemColors.Control
        Me.btnEliminarReparto.Image = My.Resources.Resources.dialog_close_21
        Me.btnEliminarReparto.Location = New System.Drawing.Point(890, 5)
        Me.btnEliminarReparto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEliminarReparto.Name = "btnEliminarReparto"
        Me.btnEliminarReparto.Size = New System.Drawing.Size(34, 35)
        Me.btnEliminarReparto.TabIndex = 52
        Me.btnEliminarReparto.UseVisualStyleBackColor = False
        '
        'lvReparto
        '
        Me.lvReparto.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader5, Me.ColumnHeader4, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18})
        Me.lvReparto.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvReparto.FullRowSelect = True
        Me.lvReparto.GridLines = True
        Me.lvReparto.HideSelection = False
        Me.lvReparto.Location = New System.Drawing.Point(6, 48)
        Me.lvReparto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lvReparto.Name = "lvReparto"
        Me.lvReparto.Size = New System.Drawing.Size(998, 210)
        Me.lvReparto.TabIndex = 49
        Me.lvReparto.UseCompatibleStateImageBehavior = False
        Me.lvReparto.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "id"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nombre Comercial"
        Me.ColumnHeader2.Width = 350
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Dirección"
        Me.ColumnHeader5.Width = 620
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
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "piso"
        Me.ColumnHeader9.Width = 0
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "puerta"
        Me.ColumnHeader10.Width = 0
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "cpostal"
        Me.ColumnHeader11.Width = 0
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "municipio"
        Me.ColumnHeader12.Width = 0
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "provincia"
        Me.ColumnHeader13.Width = 0
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "pais"
        Me.ColumnHeader14.Width = 0
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "telefono1"
        Me.ColumnHeader15.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "telefono2"
        Me.ColumnHeader16.Width = 0
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "fax"
        Me.ColumnHeader17.Width = 0
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "email"
        Me.ColumnHeader18.Width = 0
        '
        'btnAñadirReparto
        '
        Me.btnAñadirReparto.BackColor = System.Drawing.SystemColors.Control
        Me.btnAñadirReparto.Image = My.Resources.Resources.list_add_5
        Me.btnAñadirReparto.Location = New System.Drawing.Point(968, 5)
        Me.btnAñadirReparto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnAñadirReparto.Name = "btnAñadirReparto"
        Me.btnAñadirReparto.Size = New System.Drawing.Size(34, 35)
        Me.btnAñadirReparto.TabIndex = 50
        Me.btnAñadirReparto.UseVisualStyleBackColor = False
        '
        'btnModificarReparto
        '
        Me.btnModificarReparto.BackColor = System.Drawing.SystemColors.Control
        Me.btnModificarReparto.Image = My.Resources.Resources.system_quick_restart
        Me.btnModificarReparto.Location = New System.Drawing.Point(929, 5)
        Me.btnModificarReparto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnModificarReparto.Name = "btnModificarReparto"
        Me.btnModificarReparto.Size = New System.Drawing.Size(34, 35)
        Me.btnModificarReparto.TabIndex = 51
        Me.btnModificarReparto.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(1, 446)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1018, 301)
        Me.TabControl1.TabIndex = 49
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.Controls.Add(Me.btnCerrar)
        Me.Panel4.Controls.Add(Me.lbTitulo)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1023, 37)
        Me.Panel4.TabIndex = 50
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
        Me.lbTitulo.Size = New System.Drawing.Size(115, 20)
        Me.lbTitulo.TabIndex = 51
        Me.lbTitulo.Text = "Editar cliente"
        '
        'frmEditarCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmEditarCliente"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnPlazos.ResumeLayout(False)
        Me.pnPlazos.PerformLayout()
        CType(Me.txtPlazos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnIbam.ResumeLayout(False)
        Me.pnIbam.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnAceptar As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lbid As Label
    Friend WithEvents txtTelefono2 As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txtFax As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtTelefono As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtPuerta As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents txtProvincia As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtMunicipio As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtCp As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtPiso As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtEsc As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtNumero As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtDireccion As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtCif As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtFormaPago As ComboBox
    Friend WithEvents pnPlazos As Panel
    Friend WithEvents txtPlazos As NumericUpDown
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents txtPlazo4 As TextBox
    Friend WithEvents txtPlazo3 As TextBox
    Friend WithEvents txtPlazo2 As TextBox
    Friend WithEvents txtPlazo1 As TextBox
    Friend WithEvents pnIbam As Panel
    Friend WithEvents txtNombreBanco As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtCcc6 As TextBox
    Friend WithEvents txtCcc1 As TextBox
    Friend WithEvents txtCcc5 As TextBox
    Friend WithEvents txtCcc2 As TextBox
    Friend WithEvents txtCcc4 As TextBox
    Friend WithEvents txtCcc3 As TextBox
    Friend WithEvents chImprIbam As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label24 As Label
    Friend WithEvents txtNombreComercial As TextBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents txtApellido2 As TextBox
    Friend WithEvents txtApellido1 As TextBox
    Friend WithEvents txtNombre As TextBox
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents btnEliminarReparto As Button
    Friend WithEvents lvReparto As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents ColumnHeader7 As ColumnHeader
    Friend WithEvents ColumnHeader8 As ColumnHeader
    Friend WithEvents ColumnHeader9 As ColumnHeader
    Friend WithEvents ColumnHeader10 As ColumnHeader
    Friend WithEvents ColumnHeader11 As ColumnHeader
    Friend WithEvents ColumnHeader12 As ColumnHeader
    Friend WithEvents ColumnHeader13 As ColumnHeader
    Friend WithEvents ColumnHeader14 As ColumnHeader
    Friend WithEvents ColumnHeader15 As ColumnHeader
    Friend WithEvents ColumnHeader16 As ColumnHeader
    Friend WithEvents ColumnHeader17 As ColumnHeader
    Friend WithEvents ColumnHeader18 As ColumnHeader
    Friend WithEvents btnAñadirReparto As Button
    Friend WithEvents btnModificarReparto As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents txtPais As TextBox
    Friend WithEvents txtVia As TextBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnCerrar As Button
    Friend WithEvents lbTitulo As Label
End Class
