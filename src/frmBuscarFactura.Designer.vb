<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscarFactura
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.txtSalon = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDesdeFecha = New System.Windows.Forms.TextBox()
        Me.lbDesdeEjercicio = New System.Windows.Forms.Label()
        Me.txtHastaFecha = New System.Windows.Forms.TextBox()
        Me.lbHastaEjercicio = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.udEjercicio = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPersonal = New System.Windows.Forms.ComboBox()
        Me.lbMesa = New System.Windows.Forms.Label()
        Me.txtMesa = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.txtMes = New System.Windows.Forms.ComboBox()
        Me.chFacturasConDatos = New System.Windows.Forms.CheckBox()
        Me.Panel4.SuspendLayout()
        CType(Me.udEjercicio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.Controls.Add(Me.btnCerrar)
        Me.Panel4.Controls.Add(Me.lbTitulo)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(681, 37)
        Me.Panel4.TabIndex = 70
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrar.Image = My.Resources.Resources.window_close_4
        Me.btnCerrar.Location = New System.Drawing.Point(645, 1)
        Me.btnCerrar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(34, 34)
        Me.btnCerrar.TabIndex = 15
        Me.btnCerrar.UseVisualStyleBackColor = False
        '
        'lbTitulo
        '
        Me.lbTitulo.AutoSize = True
        Me.lbTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitulo.Location = New System.Drawing.Point(215, 8)
        Me.lbTitulo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbTitulo.Name = "lbTitulo"
        Me.lbTitulo.Size = New System.Drawing.Size(127, 20)
        Me.lbTitulo.TabIndex = 51
        Me.lbTitulo.Text = "Buscar factura"
        '
        'txtSalon
        '
        Me.txtSalon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSalon.FormattingEnabled = True
        Me.txtSalon.Location = New System.Drawing.Point(94, 85)
        Me.txtSalon.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtSalon.Name = "txtSalon"
        Me.txtSalon.Size = New System.Drawing.Size(169, 28)
        Me.txtSalon.TabIndex = 97
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 89)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 20)
        Me.Label4.TabIndex = 96
        Me.Label4.Text = "Salón:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(343, 127)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "Desde:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(518, 126)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 20)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "Hasta:"
        '
        'txtDesdeFecha
        '
        Me.txtDesdeFecha.Location = New System.Drawing.Point(411, 124)
        Me.txtDesdeFecha.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDesdeFecha.Name = "txtDesdeFecha"
        Me.txtDesdeFecha.Size = New System.Drawing.Size(52, 26)
        Me.txtDesdeFecha.TabIndex = 92
        Me.txtDesdeFecha.Text = "01/01"
        Me.txtDesdeFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbDesdeEjercicio
        '
        Me.lbDesdeEjercicio.AutoSize = True
        Me.lbDesdeEjercicio.Location = New System.Drawing.Point(463, 126)
        Me.lbDesdeEjercicio.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbDesdeEjercicio.Name = "lbDesdeEjercicio"
        Me.lbDesdeEjercicio.Size = New System.Drawing.Size(0, 20)
        Me.lbDesdeEjercicio.TabIndex = 89
        '
        'txtHastaFecha
        '
        Me.txtHastaFecha.Location = New System.Drawing.Point(579, 123)
        Me.txtHastaFecha.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtHastaFecha.Name = "txtHastaFecha"
        Me.txtHastaFecha.Size = New System.Drawing.Size(52, 26)
        Me.txtHastaFecha.TabIndex = 93
        Me.txtHastaFecha.Text = "31/12"
        Me.txtHastaFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbHastaEjercicio
        '
        Me.lbHastaEjercicio.AutoSize = True
        Me.lbHastaEjercicio.Location = New System.Drawing.Point(631, 126)
        Me.lbHastaEjercicio.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbHastaEjercicio.Name = "lbHastaEjercicio"
        Me.lbHastaEjercicio.Size = New System.Drawing.Size(0, 20)
        Me.lbHastaEjercicio.TabIndex = 90
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(513, 50)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 20)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "Ejercicio:"
        '
        'udEjercicio
        '
        Me.udEjercicio.Location = New System.Drawing.Point(593, 48)
        Me.udEjercicio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.udEjercicio.Maximum = New Decimal(New Integer() {2040, 0, 0, 0})
        Me.udEjercicio.Minimum = New Decimal(New Integer() {2010, 0, 0, 0})
        Me.udEjercicio.Name = "udEjercicio"
        Me.udEjercicio.Size = New System.Drawing.Size(80, 26)
        Me.udEjercicio.TabIndex = 88
        Me.udEjercicio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.udEjercicio.Value = New Decimal(New Integer() {2015, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 51)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 20)
        Me.Label5.TabIndex = 96
        Me.Label5.Text = "Personal:"
        '
        'txtPersonal
        '
        Me.txtPersonal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPersonal.FormattingEnabled = True
        Me.txtPersonal.Location = New System.Drawing.Point(94, 47)
        Me.txtPersonal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPersonal.Name = "txtPersonal"
        Me.txtPersonal.Size = New System.Drawing.Size(169, 28)
        Me.txtPersonal.TabIndex = 97
        '
        'lbMesa
        '
        Me.lbMesa.AutoSize = True
        Me.lbMesa.Location = New System.Drawing.Point(14, 127)
        Me.lbMesa.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbMesa.Name = "lbMesa"
        Me.lbMesa.Size = New System.Drawing.Size(52, 20)
        Me.lbMesa.TabIndex = 96
        Me.lbMesa.Text = "Mesa:"
        Me.lbMesa.Visible = False
        '
        'txtMesa
        '
        Me.txtMesa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtMesa.FormattingEnabled = True
        Me.txtMesa.Location = New System.Drawing.Point(94, 123)
        Me.txtMesa.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMesa.Name = "txtMesa"
        Me.txtMesa.Size = New System.Drawing.Size(169, 28)
        Me.txtMesa.TabIndex = 97
        Me.txtMesa.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(460, 88)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 20)
        Me.Label7.TabIndex = 96
        Me.Label7.Text = "Mes:"
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.Image = My.Resources.Resources.dialog_accept
        Me.btnAceptar.Location = New System.Drawing.Point(633, 166)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(40, 42)
        Me.btnAceptar.TabIndex = 98
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'txtMes
        '
        Me.txtMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtMes.FormattingEnabled = True
        Me.txtMes.Items.AddRange(New Object() {"", "Enero", "Febrero", "Marzo", "1º Trimestre", "Abril", "Mayo", "Junio", "2º Trimestre", "Julio", "Agosto", "Septiembre", "3º Trimestre", "Octubre", "Noviembre", "Diciembre", "4º Trimestre"})
        Me.txtMes.Location = New System.Drawing.Point(507, 86)
        Me.txtMes.Name = "txtMes"
        Me.txtMes.Size = New System.Drawing.Size(166, 28)
        Me.txtMes.TabIndex = 99
        '
        'chFacturasConDatos
        '
        Me.chFacturasConDatos.AutoSize = True
        Me.chFacturasConDatos.Location = New System.Drawing.Point(18, 159)
        Me.chFacturasConDatos.Name = "chFacturasConDatos"
        Me.chFacturasConDatos.Size = New System.Drawing.Size(241, 24)
        Me.chFacturasConDatos.TabIndex = 100
        Me.chFacturasConDatos.Text = "Solamente facturas con datos"
        Me.chFacturasConDatos.UseVisualStyleBackColor = True
        '
        'frmBuscarFactura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(682, 221)
        Me.Controls.Add(Me.chFacturasConDatos)
        Me.Controls.Add(Me.txtMes)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.txtPersonal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtMesa)
        Me.Controls.Add(Me.lbMesa)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtSalon)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDesdeFecha)
        Me.Controls.Add(Me.lbDesdeEjercicio)
        Me.Controls.Add(Me.txtHastaFecha)
        Me.Controls.Add(Me.lbHastaEjercicio)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.udEjercicio)
        Me.Controls.Add(Me.Panel4)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmBuscarFactura"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmBuscarFactura"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.udEjercicio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents lbTitulo As System.Windows.Forms.Label
    Friend WithEvents txtSalon As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDesdeFecha As System.Windows.Forms.TextBox
    Friend WithEvents lbDesdeEjercicio As System.Windows.Forms.Label
    Friend WithEvents txtHastaFecha As System.Windows.Forms.TextBox
    Friend WithEvents lbHastaEjercicio As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents udEjercicio As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPersonal As System.Windows.Forms.ComboBox
    Friend WithEvents lbMesa As System.Windows.Forms.Label
    Friend WithEvents txtMesa As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtMes As System.Windows.Forms.ComboBox
    Friend WithEvents chFacturasConDatos As CheckBox
End Class
