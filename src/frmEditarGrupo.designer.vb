<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEditarGrupo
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
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtImpresora = New System.Windows.Forms.ComboBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.lbId = New System.Windows.Forms.Label()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.cdColor = New System.Windows.Forms.ColorDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lvCombinaciones = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnAddCombinacion = New System.Windows.Forms.Button()
        Me.chVisible = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtiempoPlato = New System.Windows.Forms.ComboBox()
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
        Me.Panel4.Size = New System.Drawing.Size(514, 37)
        Me.Panel4.TabIndex = 9
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrar.Image = My.Resources.Resources.window_close_4
        Me.btnCerrar.Location = New System.Drawing.Point(478, 2)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(34, 34)
        Me.btnCerrar.TabIndex = 15
        Me.btnCerrar.UseVisualStyleBackColor = False
        '
        'lbTitulo
        '
        Me.lbTitulo.AutoSize = True
        Me.lbTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitulo.Location = New System.Drawing.Point(195, 9)
        Me.lbTitulo.Name = "lbTitulo"
        Me.lbTitulo.Size = New System.Drawing.Size(108, 20)
        Me.lbTitulo.TabIndex = 51
        Me.lbTitulo.Text = "Editar grupo"
        '
        'txtNombre
        '
        Me.txtNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.Location = New System.Drawing.Point(198, 55)
        Me.txtNombre.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(307, 26)
        Me.txtNombre.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(107, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 24)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Nombre:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(94, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 24)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Impresora:"
        '
        'txtImpresora
        '
        Me.txtImpresora.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtImpresora.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpresora.FormattingEnabled = True
        Me.txtImpresora.Location = New System.Drawing.Point(199, 127)
        Me.txtImpresora.Name = "txtImpresora"
        Me.txtImpresora.Size = New System.Drawing.Size(307, 32)
        Me.txtImpresora.TabIndex = 37
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.Image = My.Resources.Resources.dialog_accept
        Me.btnAceptar.Location = New System.Drawing.Point(468, 333)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(38, 38)
        Me.btnAceptar.TabIndex = 38
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'btnEliminar
        '
        Me.btnEliminar.BackColor = System.Drawing.SystemColors.Control
        Me.btnEliminar.Image = My.Resources.Resources.edit_delete_2
        Me.btnEliminar.Location = New System.Drawing.Point(422, 333)
        Me.btnEliminar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(38, 38)
        Me.btnEliminar.TabIndex = 38
        Me.btnEliminar.UseVisualStyleBackColor = False
        Me.btnEliminar.Visible = False
        '
        'lbId
        '
        Me.lbId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbId.Location = New System.Drawing.Point(26, 352)
        Me.lbId.Name = "lbId"
        Me.lbId.Size = New System.Drawing.Size(37, 20)
        Me.lbId.TabIndex = 39
        Me.lbId.Visible = False
        '
        'btnColor
        '
        Me.btnColor.BackColor = System.Drawing.SystemColors.Control
        Me.btnColor.Image = My.Resources.Resources.colorize_2
        Me.btnColor.Location = New System.Drawing.Point(356, 335)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(34, 34)
        Me.btnColor.TabIndex = 47
        Me.btnColor.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(45, 174)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(147, 24)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Combinaciones:"
        '
        'lvCombinaciones
        '
        Me.lvCombinaciones.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvCombinaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvCombinaciones.FullRowSelect = True
        Me.lvCombinaciones.GridLines = True
        Me.lvCombinaciones.HideSelection = False
        Me.lvCombinaciones.Location = New System.Drawing.Point(199, 174)
        Me.lvCombinaciones.Name = "lvCombinaciones"
        Me.lvCombinaciones.Size = New System.Drawing.Size(307, 151)
        Me.lvCombinaciones.TabIndex = 48
        Me.lvCombinaciones.UseCompatibleStateImageBehavior = False
        Me.lvCombinaciones.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "idGrupo"
        Me.ColumnHeader3.Width = 0
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Grupo"
        Me.ColumnHeader4.Width = 300
        '
        'btnAddCombinacion
        '
        Me.btnAddCombinacion.BackColor = System.Drawing.SystemColors.Control
        Me.btnAddCombinacion.Image = My.Resources.Resources.list_add_5
        Me.btnAddCombinacion.Location = New System.Drawing.Point(481, 174)
        Me.btnAddCombinacion.Name = "btnAddCombinacion"
        Me.btnAddCombinacion.Size = New System.Drawing.Size(26, 24)
        Me.btnAddCombinacion.TabIndex = 47
        Me.btnAddCombinacion.UseVisualStyleBackColor = False
        '
        'chVisible
        '
        Me.chVisible.AutoSize = True
        Me.chVisible.Checked = True
        Me.chVisible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chVisible.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chVisible.Location = New System.Drawing.Point(200, 337)
        Me.chVisible.Name = "chVisible"
        Me.chVisible.Size = New System.Drawing.Size(85, 28)
        Me.chVisible.TabIndex = 49
        Me.chVisible.Text = "Visible"
        Me.chVisible.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(66, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 24)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Tiempo/plato:"
        '
        'txtiempoPlato
        '
        Me.txtiempoPlato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtiempoPlato.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiempoPlato.FormattingEnabled = True
        Me.txtiempoPlato.Location = New System.Drawing.Point(198, 89)
        Me.txtiempoPlato.Name = "txtiempoPlato"
        Me.txtiempoPlato.Size = New System.Drawing.Size(307, 32)
        Me.txtiempoPlato.TabIndex = 37
        '
        'frmEditarGrupo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(516, 378)
        Me.Controls.Add(Me.chVisible)
        Me.Controls.Add(Me.btnAddCombinacion)
        Me.Controls.Add(Me.btnColor)
        Me.Controls.Add(Me.lbId)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.txtiempoPlato)
        Me.Controls.Add(Me.txtImpresora)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.lvCombinaciones)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmEditarGrupo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnCerrar As Button
    Friend WithEvents lbTitulo As Label
    Friend WithEvents txtNombre As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtImpresora As ComboBox
    Friend WithEvents btnAceptar As Button
    Friend WithEvents btnEliminar As Button
    Friend WithEvents lbId As Label
    Friend WithEvents btnColor As Button
    Friend WithEvents cdColor As ColorDialog
    Friend WithEvents Label3 As Label
    Friend WithEvents lvCombinaciones As ListView
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents btnAddCombinacion As Button
    Friend WithEvents chVisible As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtiempoPlato As ComboBox
End Class
