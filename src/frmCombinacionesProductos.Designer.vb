<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCombinacionesProductos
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
        Me.lbIdProducto = New System.Windows.Forms.Label()
        Me.lbProducto = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnCombinacion = New System.Windows.Forms.Panel()
        Me.btnAñadirProducto = New System.Windows.Forms.Button()
        Me.lbCombinaciones = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.lbIva = New System.Windows.Forms.Label()
        Me.lbOrdenTiempo = New System.Windows.Forms.Label()
        Me.lbPrecioOriginal = New System.Windows.Forms.Label()
        Me.txtComentarios = New System.Windows.Forms.TextBox()
        Me.lbPrecio = New System.Windows.Forms.Label()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbIdProducto
        '
        Me.lbIdProducto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIdProducto.Location = New System.Drawing.Point(428, 41)
        Me.lbIdProducto.Name = "lbIdProducto"
        Me.lbIdProducto.Size = New System.Drawing.Size(28, 23)
        Me.lbIdProducto.TabIndex = 0
        Me.lbIdProducto.Visible = False
        '
        'lbProducto
        '
        Me.lbProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProducto.Location = New System.Drawing.Point(5, 44)
        Me.lbProducto.Name = "lbProducto"
        Me.lbProducto.Size = New System.Drawing.Size(564, 23)
        Me.lbProducto.TabIndex = 0
        Me.lbProducto.Text = "PRODUCTO"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Blue
        Me.Panel1.Location = New System.Drawing.Point(5, 67)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(688, 2)
        Me.Panel1.TabIndex = 1
        '
        'pnCombinacion
        '
        Me.pnCombinacion.AutoScroll = True
        Me.pnCombinacion.BackColor = System.Drawing.Color.White
        Me.pnCombinacion.Location = New System.Drawing.Point(5, 91)
        Me.pnCombinacion.Name = "pnCombinacion"
        Me.pnCombinacion.Size = New System.Drawing.Size(705, 229)
        Me.pnCombinacion.TabIndex = 2
        '
        'btnAñadirProducto
        '
        Me.btnAñadirProducto.BackColor = System.Drawing.SystemColors.Control
        Me.btnAñadirProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadirProducto.ForeColor = System.Drawing.Color.Blue
        Me.btnAñadirProducto.Image = My.Resources.Resources.list_add
        Me.btnAñadirProducto.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnAñadirProducto.Location = New System.Drawing.Point(5, 397)
        Me.btnAñadirProducto.Name = "btnAñadirProducto"
        Me.btnAñadirProducto.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.btnAñadirProducto.Size = New System.Drawing.Size(688, 30)
        Me.btnAñadirProducto.TabIndex = 16
        Me.btnAñadirProducto.Text = "Añadir"
        Me.btnAñadirProducto.UseVisualStyleBackColor = False
        '
        'lbCombinaciones
        '
        Me.lbCombinaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbCombinaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCombinaciones.ForeColor = System.Drawing.Color.Blue
        Me.lbCombinaciones.Location = New System.Drawing.Point(7, 71)
        Me.lbCombinaciones.Name = "lbCombinaciones"
        Me.lbCombinaciones.Size = New System.Drawing.Size(686, 17)
        Me.lbCombinaciones.TabIndex = 17
        Me.lbCombinaciones.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.Controls.Add(Me.btnCerrar)
        Me.Panel4.Controls.Add(Me.lbTitulo)
        Me.Panel4.Controls.Add(Me.lbOrdenTiempo)
        Me.Panel4.Controls.Add(Me.lbPrecioOriginal)
        Me.Panel4.Controls.Add(Me.lbIva)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(710, 37)
        Me.Panel4.TabIndex = 18
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrar.Image = My.Resources.Resources.window_close_4
        Me.btnCerrar.Location = New System.Drawing.Point(673, 2)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(34, 34)
        Me.btnCerrar.TabIndex = 15
        Me.btnCerrar.UseVisualStyleBackColor = False
        '
        'lbTitulo
        '
        Me.lbTitulo.AutoSize = True
        Me.lbTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitulo.Location = New System.Drawing.Point(6, 9)
        Me.lbTitulo.Name = "lbTitulo"
        Me.lbTitulo.Size = New System.Drawing.Size(144, 20)
        Me.lbTitulo.TabIndex = 51
        Me.lbTitulo.Text = "Combinar producto"
        '
        'lbIva
        '
        Me.lbIva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIva.Location = New System.Drawing.Point(332, 8)
        Me.lbIva.Name = "lbIva"
        Me.lbIva.Size = New System.Drawing.Size(118, 23)
        Me.lbIva.TabIndex = 0
        Me.lbIva.Text = "0"
        Me.lbIva.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbIva.Visible = False
        '
        'lbOrdenTiempo
        '
        Me.lbOrdenTiempo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbOrdenTiempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOrdenTiempo.Location = New System.Drawing.Point(205, 8)
        Me.lbOrdenTiempo.Name = "lbOrdenTiempo"
        Me.lbOrdenTiempo.Size = New System.Drawing.Size(118, 23)
        Me.lbOrdenTiempo.TabIndex = 0
        Me.lbOrdenTiempo.Text = "0"
        Me.lbOrdenTiempo.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbOrdenTiempo.Visible = False
        '
        'lbPrecioOriginal
        '
        Me.lbPrecioOriginal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbPrecioOriginal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPrecioOriginal.Location = New System.Drawing.Point(456, 7)
        Me.lbPrecioOriginal.Name = "lbPrecioOriginal"
        Me.lbPrecioOriginal.Size = New System.Drawing.Size(118, 23)
        Me.lbPrecioOriginal.TabIndex = 0
        Me.lbPrecioOriginal.Text = "0,00"
        Me.lbPrecioOriginal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbPrecioOriginal.Visible = False
        '
        'txtComentarios
        '
        Me.txtComentarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentarios.Location = New System.Drawing.Point(9, 328)
        Me.txtComentarios.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtComentarios.Multiline = True
        Me.txtComentarios.Name = "txtComentarios"
        Me.txtComentarios.Size = New System.Drawing.Size(684, 61)
        Me.txtComentarios.TabIndex = 42
        '
        'lbPrecio
        '
        Me.lbPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPrecio.Location = New System.Drawing.Point(575, 44)
        Me.lbPrecio.Name = "lbPrecio"
        Me.lbPrecio.Size = New System.Drawing.Size(118, 23)
        Me.lbPrecio.TabIndex = 0
        Me.lbPrecio.Text = "0,00"
        Me.lbPrecio.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmCombinacionesProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(712, 437)
        Me.Controls.Add(Me.txtComentarios)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.lbCombinaciones)
        Me.Controls.Add(Me.btnAñadirProducto)
        Me.Controls.Add(Me.pnCombinacion)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbIdProducto)
        Me.Controls.Add(Me.lbPrecio)
        Me.Controls.Add(Me.lbProducto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCombinacionesProductos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Combinaciones"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbIdProducto As Label
    Friend WithEvents lbProducto As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents pnCombinacion As Panel
    Friend WithEvents btnAñadirProducto As Button
    Friend WithEvents lbCombinaciones As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnCerrar As Button
    Friend WithEvents lbTitulo As Label
    Friend WithEvents txtComentarios As TextBox
    Friend WithEvents lbPrecio As Label
    Friend WithEvents lbPrecioOriginal As Label
    Friend WithEvents lbOrdenTiempo As Label
    Friend WithEvents lbIva As Label
End Class
