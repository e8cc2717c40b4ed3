<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImformes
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnClientes = New System.Windows.Forms.Button()
        Me.btnZ = New System.Windows.Forms.Button()
        Me.btnHistorico = New System.Windows.Forms.Button()
        Me.btnFacturas = New System.Windows.Forms.Button()
        Me.Panel4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.Controls.Add(Me.btnCerrar)
        Me.Panel4.Controls.Add(Me.lbTitulo)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(519, 37)
        Me.Panel4.TabIndex = 17
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrar.Image = Global.MilaLia.My.Resources.Resources.window_close_4
        Me.btnCerrar.Location = New System.Drawing.Point(479, 2)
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
        Me.lbTitulo.Size = New System.Drawing.Size(84, 20)
        Me.lbTitulo.TabIndex = 51
        Me.lbTitulo.Text = "Imformes"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnClientes)
        Me.GroupBox3.Controls.Add(Me.btnZ)
        Me.GroupBox3.Controls.Add(Me.btnHistorico)
        Me.GroupBox3.Controls.Add(Me.btnFacturas)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(11, 43)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(502, 100)
        Me.GroupBox3.TabIndex = 23
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ventas"
        '
        'btnClientes
        '
        Me.btnClientes.Image = Global.MilaLia.My.Resources.Resources.clientes_64
        Me.btnClientes.Location = New System.Drawing.Point(6, 21)
        Me.btnClientes.Name = "btnClientes"
        Me.btnClientes.Size = New System.Drawing.Size(73, 73)
        Me.btnClientes.TabIndex = 19
        Me.btnClientes.UseVisualStyleBackColor = True
        '
        'btnZ
        '
        Me.btnZ.Image = Global.MilaLia.My.Resources.Resources.hoy
        Me.btnZ.Location = New System.Drawing.Point(243, 21)
        Me.btnZ.Name = "btnZ"
        Me.btnZ.Size = New System.Drawing.Size(73, 73)
        Me.btnZ.TabIndex = 18
        Me.btnZ.UseVisualStyleBackColor = True
        Me.btnZ.Visible = False
        '
        'btnHistorico
        '
        Me.btnHistorico.Image = Global.MilaLia.My.Resources.Resources.kfm
        Me.btnHistorico.Location = New System.Drawing.Point(164, 21)
        Me.btnHistorico.Name = "btnHistorico"
        Me.btnHistorico.Size = New System.Drawing.Size(73, 73)
        Me.btnHistorico.TabIndex = 18
        Me.btnHistorico.UseVisualStyleBackColor = True
        '
        'btnFacturas
        '
        Me.btnFacturas.Image = Global.MilaLia.My.Resources.Resources.facturas_64
        Me.btnFacturas.Location = New System.Drawing.Point(85, 21)
        Me.btnFacturas.Name = "btnFacturas"
        Me.btnFacturas.Size = New System.Drawing.Size(73, 73)
        Me.btnFacturas.TabIndex = 18
        Me.btnFacturas.UseVisualStyleBackColor = True
        '
        'frmImformes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(520, 350)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Panel4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmImformes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Imformes"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnCerrar As Button
    Friend WithEvents lbTitulo As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents btnClientes As Button
    Friend WithEvents btnFacturas As Button
    Friend WithEvents btnHistorico As Button
    Friend WithEvents btnZ As Button
End Class
