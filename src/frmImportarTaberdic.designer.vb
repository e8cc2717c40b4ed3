<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarTaberdic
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
        Me.chPersonal = New System.Windows.Forms.CheckBox()
        Me.txtRuta = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.btnBuscarRuta = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.dgwTaberdic = New System.ComponentModel.BackgroundWorker()
        Me.chProductos = New System.Windows.Forms.CheckBox()
        Me.chSalones = New System.Windows.Forms.CheckBox()
        Me.chClientes = New System.Windows.Forms.CheckBox()
        Me.chHistorico = New System.Windows.Forms.CheckBox()
        Me.pnEjercicios = New System.Windows.Forms.GroupBox()
        Me.txtEjercicioHasta = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEjercicioDesde = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4.SuspendLayout()
        Me.pnEjercicios.SuspendLayout()
        Me.SuspendLayout()
        '
        'chPersonal
        '
        Me.chPersonal.AutoSize = True
        Me.chPersonal.Checked = True
        Me.chPersonal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chPersonal.Location = New System.Drawing.Point(43, 93)
        Me.chPersonal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chPersonal.Name = "chPersonal"
        Me.chPersonal.Size = New System.Drawing.Size(90, 24)
        Me.chPersonal.TabIndex = 0
        Me.chPersonal.Text = "Personal"
        Me.chPersonal.UseVisualStyleBackColor = True
        '
        'txtRuta
        '
        Me.txtRuta.Location = New System.Drawing.Point(81, 48)
        Me.txtRuta.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.ReadOnly = True
        Me.txtRuta.Size = New System.Drawing.Size(449, 26)
        Me.txtRuta.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 26)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Desde:"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.Controls.Add(Me.btnCerrar)
        Me.Panel4.Controls.Add(Me.lbTitulo)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(563, 37)
        Me.Panel4.TabIndex = 6
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrar.Image = Global.MilaLia.My.Resources.Resources.window_close_4
        Me.btnCerrar.Location = New System.Drawing.Point(527, 1)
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
        'btnBuscarRuta
        '
        Me.btnBuscarRuta.BackColor = System.Drawing.SystemColors.Control
        Me.btnBuscarRuta.Image = Global.MilaLia.My.Resources.Resources.edit_find_51
        Me.btnBuscarRuta.Location = New System.Drawing.Point(527, 46)
        Me.btnBuscarRuta.Name = "btnBuscarRuta"
        Me.btnBuscarRuta.Size = New System.Drawing.Size(29, 29)
        Me.btnBuscarRuta.TabIndex = 28
        Me.btnBuscarRuta.UseVisualStyleBackColor = False
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.Image = Global.MilaLia.My.Resources.Resources.dialog_accept
        Me.btnAceptar.Location = New System.Drawing.Point(515, 184)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(36, 36)
        Me.btnAceptar.TabIndex = 59
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'dgwTaberdic
        '
        Me.dgwTaberdic.WorkerReportsProgress = True
        Me.dgwTaberdic.WorkerSupportsCancellation = True
        '
        'chProductos
        '
        Me.chProductos.AutoSize = True
        Me.chProductos.Checked = True
        Me.chProductos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chProductos.Location = New System.Drawing.Point(43, 127)
        Me.chProductos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chProductos.Name = "chProductos"
        Me.chProductos.Size = New System.Drawing.Size(100, 24)
        Me.chProductos.TabIndex = 0
        Me.chProductos.Text = "Productos"
        Me.chProductos.UseVisualStyleBackColor = True
        '
        'chSalones
        '
        Me.chSalones.AutoSize = True
        Me.chSalones.Checked = True
        Me.chSalones.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chSalones.Location = New System.Drawing.Point(47, 161)
        Me.chSalones.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chSalones.Name = "chSalones"
        Me.chSalones.Size = New System.Drawing.Size(86, 24)
        Me.chSalones.TabIndex = 0
        Me.chSalones.Text = "Salones"
        Me.chSalones.UseVisualStyleBackColor = True
        '
        'chClientes
        '
        Me.chClientes.AutoSize = True
        Me.chClientes.Checked = True
        Me.chClientes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chClientes.Location = New System.Drawing.Point(47, 195)
        Me.chClientes.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chClientes.Name = "chClientes"
        Me.chClientes.Size = New System.Drawing.Size(85, 24)
        Me.chClientes.TabIndex = 0
        Me.chClientes.Text = "Clientes"
        Me.chClientes.UseVisualStyleBackColor = True
        '
        'chHistorico
        '
        Me.chHistorico.AutoSize = True
        Me.chHistorico.Location = New System.Drawing.Point(166, 93)
        Me.chHistorico.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chHistorico.Name = "chHistorico"
        Me.chHistorico.Size = New System.Drawing.Size(90, 24)
        Me.chHistorico.TabIndex = 0
        Me.chHistorico.Text = "Historico"
        Me.chHistorico.UseVisualStyleBackColor = True
        '
        'pnEjercicios
        '
        Me.pnEjercicios.Controls.Add(Me.txtEjercicioHasta)
        Me.pnEjercicios.Controls.Add(Me.Label2)
        Me.pnEjercicios.Controls.Add(Me.txtEjercicioDesde)
        Me.pnEjercicios.Controls.Add(Me.Label1)
        Me.pnEjercicios.Location = New System.Drawing.Point(166, 114)
        Me.pnEjercicios.Name = "pnEjercicios"
        Me.pnEjercicios.Size = New System.Drawing.Size(385, 60)
        Me.pnEjercicios.TabIndex = 60
        Me.pnEjercicios.TabStop = False
        Me.pnEjercicios.Text = "ejercicios"
        Me.pnEjercicios.Visible = False
        '
        'txtEjercicioHasta
        '
        Me.txtEjercicioHasta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtEjercicioHasta.FormattingEnabled = True
        Me.txtEjercicioHasta.Items.AddRange(New Object() {"2015", "2016", "2017", "2018", "2019", "2020", "2021", "2022", "2023", "2024", "2025", "2026", "2027", "2028", "2029"})
        Me.txtEjercicioHasta.Location = New System.Drawing.Point(282, 23)
        Me.txtEjercicioHasta.Name = "txtEjercicioHasta"
        Me.txtEjercicioHasta.Size = New System.Drawing.Size(82, 28)
        Me.txtEjercicioHasta.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(219, 26)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Hasta:"
        '
        'txtEjercicioDesde
        '
        Me.txtEjercicioDesde.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtEjercicioDesde.FormattingEnabled = True
        Me.txtEjercicioDesde.Items.AddRange(New Object() {"2015", "2016", "2017", "2018", "2019", "2020", "2021", "2022", "2023", "2024", "2025"})
        Me.txtEjercicioDesde.Location = New System.Drawing.Point(101, 23)
        Me.txtEjercicioDesde.Name = "txtEjercicioDesde"
        Me.txtEjercicioDesde.Size = New System.Drawing.Size(82, 28)
        Me.txtEjercicioDesde.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 51)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Ruta:"
        '
        'frmImportarTaberdic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(563, 226)
        Me.Controls.Add(Me.pnEjercicios)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.btnBuscarRuta)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.txtRuta)
        Me.Controls.Add(Me.chHistorico)
        Me.Controls.Add(Me.chClientes)
        Me.Controls.Add(Me.chSalones)
        Me.Controls.Add(Me.chProductos)
        Me.Controls.Add(Me.chPersonal)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmImportarTaberdic"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importar datos Taberdic"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnEjercicios.ResumeLayout(False)
        Me.pnEjercicios.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chPersonal As CheckBox
    Friend WithEvents txtRuta As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnCerrar As Button
    Friend WithEvents lbTitulo As Label
    Friend WithEvents btnBuscarRuta As Button
    Friend WithEvents btnAceptar As Button
    Friend WithEvents dgwTaberdic As System.ComponentModel.BackgroundWorker
    Friend WithEvents chProductos As CheckBox
    Friend WithEvents chSalones As CheckBox
    Friend WithEvents chClientes As CheckBox
    Friend WithEvents chHistorico As CheckBox
    Friend WithEvents pnEjercicios As GroupBox
    Friend WithEvents txtEjercicioHasta As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtEjercicioDesde As ComboBox
    Friend WithEvents Label3 As Label
End Class
