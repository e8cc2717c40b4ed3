<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTraspasoMesa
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
        Me.pnTitulo = New System.Windows.Forms.Panel()
        Me.lbIdMesa = New System.Windows.Forms.Label()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.pnSalones = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnTitulo.SuspendLayout()
        Me.pnSalones.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTitulo
        '
        Me.pnTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnTitulo.Controls.Add(Me.lbIdMesa)
        Me.pnTitulo.Controls.Add(Me.btnCerrar)
        Me.pnTitulo.Controls.Add(Me.lbTitulo)
        Me.pnTitulo.Location = New System.Drawing.Point(0, 0)
        Me.pnTitulo.Name = "pnTitulo"
        Me.pnTitulo.Size = New System.Drawing.Size(785, 37)
        Me.pnTitulo.TabIndex = 67
        '
        'lbIdMesa
        '
        Me.lbIdMesa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIdMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIdMesa.ForeColor = System.Drawing.Color.Blue
        Me.lbIdMesa.Location = New System.Drawing.Point(62, 9)
        Me.lbIdMesa.Name = "lbIdMesa"
        Me.lbIdMesa.Size = New System.Drawing.Size(39, 20)
        Me.lbIdMesa.TabIndex = 52
        Me.lbIdMesa.Text = "0"
        Me.lbIdMesa.Visible = False
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrar.Image = Global.MilaLia.My.Resources.Resources.window_close_4
        Me.btnCerrar.Location = New System.Drawing.Point(748, 1)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(34, 34)
        Me.btnCerrar.TabIndex = 15
        Me.btnCerrar.UseVisualStyleBackColor = False
        '
        'lbTitulo
        '
        Me.lbTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitulo.Location = New System.Drawing.Point(12, 9)
        Me.lbTitulo.Name = "lbTitulo"
        Me.lbTitulo.Size = New System.Drawing.Size(730, 20)
        Me.lbTitulo.TabIndex = 51
        Me.lbTitulo.Text = "Traspasar mesa"
        Me.lbTitulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnSalones
        '
        Me.pnSalones.BackColor = System.Drawing.Color.White
        Me.pnSalones.Controls.Add(Me.Label3)
        Me.pnSalones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnSalones.Location = New System.Drawing.Point(0, 37)
        Me.pnSalones.Name = "pnSalones"
        Me.pnSalones.Size = New System.Drawing.Size(785, 71)
        Me.pnSalones.TabIndex = 68
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(1, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 13)
        Me.Label3.TabIndex = 0
        '
        'frmTraspasoMesa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(786, 110)
        Me.Controls.Add(Me.pnSalones)
        Me.Controls.Add(Me.pnTitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTraspasoMesa"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Traspaso Mesa"
        Me.pnTitulo.ResumeLayout(False)
        Me.pnSalones.ResumeLayout(False)
        Me.pnSalones.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnTitulo As Panel
    Friend WithEvents btnCerrar As Button
    Friend WithEvents lbTitulo As Label
    Friend WithEvents pnSalones As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents lbIdMesa As Label
End Class
