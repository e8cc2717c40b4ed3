<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListaProductos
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
        Me.components = New System.ComponentModel.Container()
        Me.lvProductos = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ofdImportarExcel = New System.Windows.Forms.OpenFileDialog()
        Me.sfdPdf = New System.Windows.Forms.SaveFileDialog()
        Me.tmBusqueda = New System.Windows.Forms.Timer(Me.components)
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lbIdGrupo = New System.Windows.Forms.Label()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.lvGrupos = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnAñadirProducto = New System.Windows.Forms.Button()
        Me.btnModificarProducto = New System.Windows.Forms.Button()
        Me.btnModificarGrupo = New System.Windows.Forms.Button()
        Me.btnAñadirGrupo = New System.Windows.Forms.Button()
        Me.btnSubirOrdenGrupo = New System.Windows.Forms.Button()
        Me.btnBajarOrdenGrupo = New System.Windows.Forms.Button()
        Me.btnBajarOrdenProducto = New System.Windows.Forms.Button()
        Me.btnSubirOrdenProducto = New System.Windows.Forms.Button()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvProductos
        '
        Me.lvProductos.CheckBoxes = True
        Me.lvProductos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader6, Me.ColumnHeader8})
        Me.lvProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvProductos.FullRowSelect = True
        Me.lvProductos.GridLines = True
        Me.lvProductos.HideSelection = False
        Me.lvProductos.Location = New System.Drawing.Point(573, 42)
        Me.lvProductos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lvProductos.Name = "lvProductos"
        Me.lvProductos.Size = New System.Drawing.Size(448, 692)
        Me.lvProductos.TabIndex = 55
        Me.lvProductos.UseCompatibleStateImageBehavior = False
        Me.lvProductos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Concepto"
        Me.ColumnHeader3.Width = 240
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Precio"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 90
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Increm."
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 90
        '
        'ofdImportarExcel
        '
        Me.ofdImportarExcel.FileName = "OpenFileDialog1"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.Controls.Add(Me.lbIdGrupo)
        Me.Panel4.Controls.Add(Me.btnCerrar)
        Me.Panel4.Controls.Add(Me.lbTitulo)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1023, 37)
        Me.Panel4.TabIndex = 56
        '
        'lbIdGrupo
        '
        Me.lbIdGrupo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIdGrupo.Location = New System.Drawing.Point(795, 10)
        Me.lbIdGrupo.Name = "lbIdGrupo"
        Me.lbIdGrupo.Size = New System.Drawing.Size(39, 19)
        Me.lbIdGrupo.TabIndex = 52
        Me.lbIdGrupo.Text = "0"
        Me.lbIdGrupo.Visible = False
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
        Me.lbTitulo.Location = New System.Drawing.Point(439, 9)
        Me.lbTitulo.Name = "lbTitulo"
        Me.lbTitulo.Size = New System.Drawing.Size(178, 20)
        Me.lbTitulo.TabIndex = 51
        Me.lbTitulo.Text = "Listado de productos"
        '
        'lvGrupos
        '
        Me.lvGrupos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader2})
        Me.lvGrupos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvGrupos.FullRowSelect = True
        Me.lvGrupos.GridLines = True
        Me.lvGrupos.HideSelection = False
        Me.lvGrupos.Location = New System.Drawing.Point(5, 41)
        Me.lvGrupos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lvGrupos.Name = "lvGrupos"
        Me.lvGrupos.Size = New System.Drawing.Size(560, 693)
        Me.lvGrupos.TabIndex = 55
        Me.lvGrupos.UseCompatibleStateImageBehavior = False
        Me.lvGrupos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "id"
        Me.ColumnHeader4.Width = 0
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Grupo"
        Me.ColumnHeader5.Width = 230
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Vs"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 35
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Impresora"
        Me.ColumnHeader2.Width = 265
        '
        'btnAñadirProducto
        '
        Me.btnAñadirProducto.BackColor = System.Drawing.SystemColors.Control
        Me.btnAñadirProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadirProducto.ForeColor = System.Drawing.Color.Blue
        Me.btnAñadirProducto.Image = My.Resources.Resources.list_add
        Me.btnAñadirProducto.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnAñadirProducto.Location = New System.Drawing.Point(571, 732)
        Me.btnAñadirProducto.Name = "btnAñadirProducto"
        Me.btnAñadirProducto.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.btnAñadirProducto.Size = New System.Drawing.Size(418, 30)
        Me.btnAñadirProducto.TabIndex = 15
        Me.btnAñadirProducto.Text = "Añadir producto"
        Me.btnAñadirProducto.UseVisualStyleBackColor = False
        '
        'btnModificarProducto
        '
        Me.btnModificarProducto.BackColor = System.Drawing.SystemColors.Control
        Me.btnModificarProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificarProducto.Image = My.Resources.Resources.document_quick_restart
        Me.btnModificarProducto.Location = New System.Drawing.Point(991, 732)
        Me.btnModificarProducto.Name = "btnModificarProducto"
        Me.btnModificarProducto.Size = New System.Drawing.Size(30, 30)
        Me.btnModificarProducto.TabIndex = 15
        Me.btnModificarProducto.UseVisualStyleBackColor = False
        '
        'btnModificarGrupo
        '
        Me.btnModificarGrupo.BackColor = System.Drawing.SystemColors.Control
        Me.btnModificarGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificarGrupo.Image = My.Resources.Resources.document_quick_restart
        Me.btnModificarGrupo.Location = New System.Drawing.Point(535, 732)
        Me.btnModificarGrupo.Name = "btnModificarGrupo"
        Me.btnModificarGrupo.Size = New System.Drawing.Size(30, 30)
        Me.btnModificarGrupo.TabIndex = 15
        Me.btnModificarGrupo.UseVisualStyleBackColor = False
        '
        'btnAñadirGrupo
        '
        Me.btnAñadirGrupo.BackColor = System.Drawing.SystemColors.Control
        Me.btnAñadirGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadirGrupo.Image = My.Resources.Resources.list_add
        Me.btnAñadirGrupo.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnAñadirGrupo.Location = New System.Drawing.Point(5, 732)
        Me.btnAñadirGrupo.Name = "btnAñadirGrupo"
        Me.btnAñadirGrupo.Size = New System.Drawing.Size(528, 30)
        Me.btnAñadirGrupo.TabIndex = 15
        Me.btnAñadirGrupo.Text = "Añadir grupo"
        Me.btnAñadirGrupo.UseVisualStyleBackColor = False
        '
        'btnSubirOrdenGrupo
        '
        Me.btnSubirOrdenGrupo.Image = My.Resources.Resources.go_up_2
        Me.btnSubirOrdenGrupo.Location = New System.Drawing.Point(534, 41)
        Me.btnSubirOrdenGrupo.Name = "btnSubirOrdenGrupo"
        Me.btnSubirOrdenGrupo.Size = New System.Drawing.Size(30, 30)
        Me.btnSubirOrdenGrupo.TabIndex = 58
        Me.btnSubirOrdenGrupo.UseVisualStyleBackColor = True
        '
        'btnBajarOrdenGrupo
        '
        Me.btnBajarOrdenGrupo.Image = My.Resources.Resources.go_down_2
        Me.btnBajarOrdenGrupo.Location = New System.Drawing.Point(503, 41)
        Me.btnBajarOrdenGrupo.Name = "btnBajarOrdenGrupo"
        Me.btnBajarOrdenGrupo.Size = New System.Drawing.Size(30, 30)
        Me.btnBajarOrdenGrupo.TabIndex = 57
        Me.btnBajarOrdenGrupo.UseVisualStyleBackColor = True
        '
        'btnBajarOrdenProducto
        '
        Me.btnBajarOrdenProducto.Image = My.Resources.Resources.go_down_2
        Me.btnBajarOrdenProducto.Location = New System.Drawing.Point(959, 41)
        Me.btnBajarOrdenProducto.Name = "btnBajarOrdenProducto"
        Me.btnBajarOrdenProducto.Size = New System.Drawing.Size(30, 30)
        Me.btnBajarOrdenProducto.TabIndex = 60
        Me.btnBajarOrdenProducto.UseVisualStyleBackColor = True
        '
        'btnSubirOrdenProducto
        '
        Me.btnSubirOrdenProducto.Image = My.Resources.Resources.go_up_2
        Me.btnSubirOrdenProducto.Location = New System.Drawing.Point(991, 41)
        Me.btnSubirOrdenProducto.Name = "btnSubirOrdenProducto"
        Me.btnSubirOrdenProducto.Size = New System.Drawing.Size(30, 30)
        Me.btnSubirOrdenProducto.TabIndex = 59
        Me.btnSubirOrdenProducto.UseVisualStyleBackColor = True
        '
        'frmListaProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.btnAñadirProducto)
        Me.Controls.Add(Me.btnModificarProducto)
        Me.Controls.Add(Me.btnModificarGrupo)
        Me.Controls.Add(Me.btnAñadirGrupo)
        Me.Controls.Add(Me.btnSubirOrdenGrupo)
        Me.Controls.Add(Me.btnBajarOrdenGrupo)
        Me.Controls.Add(Me.btnBajarOrdenProducto)
        Me.Controls.Add(Me.btnSubirOrdenProducto)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.lvGrupos)
        Me.Controls.Add(Me.lvProductos)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmListaProductos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Listado productos"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lvProductos As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ofdImportarExcel As OpenFileDialog
    Friend WithEvents sfdPdf As SaveFileDialog
    Friend WithEvents tmBusqueda As Timer
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnAñadirGrupo As Button
    Friend WithEvents btnCerrar As Button
    Friend WithEvents lbTitulo As Label
    Friend WithEvents lvGrupos As ListView
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents btnSubirOrdenGrupo As Button
    Friend WithEvents btnBajarOrdenGrupo As Button
    Friend WithEvents btnBajarOrdenProducto As Button
    Friend WithEvents btnSubirOrdenProducto As Button
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents btnAñadirProducto As Button
    Friend WithEvents btnModificarGrupo As Button
    Friend WithEvents btnModificarProducto As Button
    Friend WithEvents lbIdGrupo As Label
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader7 As ColumnHeader
    Friend WithEvents ColumnHeader8 As ColumnHeader
End Class
