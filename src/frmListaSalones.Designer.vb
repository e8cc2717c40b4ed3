<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListaSalones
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
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.lbSalones = New System.Windows.Forms.ListBox()
        Me.btnAñadirSalon = New System.Windows.Forms.Button()
        Me.btnModificarSalon = New System.Windows.Forms.Button()
        Me.flMesas = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnPlano = New System.Windows.Forms.Panel()
        Me.btnEliminarMesa = New System.Windows.Forms.Button()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.Controls.Add(Me.btnCerrar)
        Me.Panel4.Controls.Add(Me.lbTitulo)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1023, 37)
        Me.Panel4.TabIndex = 64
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
        Me.lbTitulo.Location = New System.Drawing.Point(430, 9)
        Me.lbTitulo.Name = "lbTitulo"
        Me.lbTitulo.Size = New System.Drawing.Size(140, 20)
        Me.lbTitulo.TabIndex = 51
        Me.lbTitulo.Text = "Salones y mesas"
        '
        'lbSalones
        '
        Me.lbSalones.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSalones.FormattingEnabled = True
        Me.lbSalones.ItemHeight = 24
        Me.lbSalones.Location = New System.Drawing.Point(5, 41)
        Me.lbSalones.Name = "lbSalones"
        Me.lbSalones.Size = New System.Drawing.Size(200, 676)
        Me.lbSalones.TabIndex = 0
        '
        'btnAñadirSalon
        '
        Me.btnAñadirSalon.BackColor = System.Drawing.SystemColors.Control
        Me.btnAñadirSalon.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadirSalon.ForeColor = System.Drawing.Color.Blue
        Me.btnAñadirSalon.Image = My.Resources.Resources.list_add
        Me.btnAñadirSalon.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAñadirSalon.Location = New System.Drawing.Point(5, 731)
        Me.btnAñadirSalon.Name = "btnAñadirSalon"
        Me.btnAñadirSalon.Size = New System.Drawing.Size(164, 30)
        Me.btnAñadirSalon.TabIndex = 1
        Me.btnAñadirSalon.Text = "Añadir salón"
        Me.btnAñadirSalon.UseVisualStyleBackColor = False
        '
        'btnModificarSalon
        '
        Me.btnModificarSalon.BackColor = System.Drawing.SystemColors.Control
        Me.btnModificarSalon.Image = My.Resources.Resources.document_quick_restart
        Me.btnModificarSalon.Location = New System.Drawing.Point(175, 731)
        Me.btnModificarSalon.Name = "btnModificarSalon"
        Me.btnModificarSalon.Size = New System.Drawing.Size(30, 30)
        Me.btnModificarSalon.TabIndex = 2
        Me.btnModificarSalon.UseVisualStyleBackColor = False
        '
        'flMesas
        '
        Me.flMesas.AutoScroll = True
        Me.flMesas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flMesas.Location = New System.Drawing.Point(210, 41)
        Me.flMesas.Name = "flMesas"
        Me.flMesas.Size = New System.Drawing.Size(811, 80)
        Me.flMesas.TabIndex = 3
        '
        'pnPlano
        '
        Me.pnPlano.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnPlano.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnPlano.Location = New System.Drawing.Point(210, 126)
        Me.pnPlano.Name = "pnPlano"
        Me.pnPlano.Size = New System.Drawing.Size(731, 541)
        Me.pnPlano.TabIndex = 4
        '
        'btnEliminarMesa
        '
        Me.btnEliminarMesa.BackColor = System.Drawing.SystemColors.Control
        Me.btnEliminarMesa.Image = My.Resources.Resources.edit_delete_2
        Me.btnEliminarMesa.Location = New System.Drawing.Point(946, 126)
        Me.btnEliminarMesa.Name = "btnEliminarMesa"
        Me.btnEliminarMesa.Size = New System.Drawing.Size(38, 38)
        Me.btnEliminarMesa.TabIndex = 5
        Me.btnEliminarMesa.UseVisualStyleBackColor = False
        '
        'frmListaSalones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.btnEliminarMesa)
        Me.Controls.Add(Me.pnPlano)
        Me.Controls.Add(Me.flMesas)
        Me.Controls.Add(Me.btnModificarSalon)
        Me.Controls.Add(Me.btnAñadirSalon)
        Me.Controls.Add(Me.lbSalones)
        Me.Controls.Add(Me.Panel4)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmListaSalones"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Salones"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents lbTitulo As System.Windows.Forms.Label
    Friend WithEvents lbSalones As System.Windows.Forms.ListBox
    Friend WithEvents btnAñadirSalon As System.Windows.Forms.Button
    Friend WithEvents btnModificarSalon As System.Windows.Forms.Button
    Friend WithEvents flMesas As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pnPlano As System.Windows.Forms.Panel
    Friend WithEvents btnEliminarMesa As System.Windows.Forms.Button
End Class
