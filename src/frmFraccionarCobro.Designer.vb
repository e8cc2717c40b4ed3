<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFraccionarCobro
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
        Me.lvDevolucion = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvNota = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lbIdFactura = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lbId = New System.Windows.Forms.Label()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.lbCobro = New System.Windows.Forms.Label()
        Me.lbCuenta = New System.Windows.Forms.Label()
        Me.btnTodoDevolucion = New System.Windows.Forms.Button()
        Me.btnTodoTiket = New System.Windows.Forms.Button()
        Me.btnDevolver = New System.Windows.Forms.Button()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvDevolucion
        '
        Me.lvDevolucion.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader6, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.lvDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvDevolucion.FullRowSelect = True
        Me.lvDevolucion.GridLines = True
        Me.lvDevolucion.HideSelection = False
        Me.lvDevolucion.Location = New System.Drawing.Point(450, 72)
        Me.lvDevolucion.Name = "lvDevolucion"
        Me.lvDevolucion.Size = New System.Drawing.Size(435, 324)
        Me.lvDevolucion.TabIndex = 71
        Me.lvDevolucion.UseCompatibleStateImageBehavior = False
        Me.lvDevolucion.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "idPartida"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Cant."
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 50
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Concepto"
        Me.ColumnHeader6.Width = 220
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Precio"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader12.Width = 70
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Total"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 70
        '
        'lvNota
        '
        Me.lvNota.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvNota.FullRowSelect = True
        Me.lvNota.GridLines = True
        Me.lvNota.HideSelection = False
        Me.lvNota.Location = New System.Drawing.Point(8, 72)
        Me.lvNota.Name = "lvNota"
        Me.lvNota.Size = New System.Drawing.Size(433, 324)
        Me.lvNota.TabIndex = 72
        Me.lvNota.UseCompatibleStateImageBehavior = False
        Me.lvNota.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "idPartida"
        Me.ColumnHeader3.Width = 0
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Cant."
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 50
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Concepto"
        Me.ColumnHeader5.Width = 220
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Precio"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 70
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Total"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader9.Width = 70
        '
        'lbIdFactura
        '
        Me.lbIdFactura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIdFactura.Location = New System.Drawing.Point(18, 435)
        Me.lbIdFactura.Name = "lbIdFactura"
        Me.lbIdFactura.Size = New System.Drawing.Size(58, 23)
        Me.lbIdFactura.TabIndex = 70
        Me.lbIdFactura.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(446, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(439, 23)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Cobro"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(4, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(437, 23)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Cuenta"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.Controls.Add(Me.lbId)
        Me.Panel4.Controls.Add(Me.btnCerrar)
        Me.Panel4.Controls.Add(Me.lbTitulo)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(889, 37)
        Me.Panel4.TabIndex = 66
        '
        'lbId
        '
        Me.lbId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbId.Location = New System.Drawing.Point(191, 9)
        Me.lbId.Name = "lbId"
        Me.lbId.Size = New System.Drawing.Size(91, 23)
        Me.lbId.TabIndex = 17
        Me.lbId.Visible = False
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrar.Image = My.Resources.Resources.window_close_4
        Me.btnCerrar.Location = New System.Drawing.Point(854, 2)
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
        'lbCobro
        '
        Me.lbCobro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCobro.ForeColor = System.Drawing.Color.Blue
        Me.lbCobro.Location = New System.Drawing.Point(784, 398)
        Me.lbCobro.Name = "lbCobro"
        Me.lbCobro.Size = New System.Drawing.Size(77, 23)
        Me.lbCobro.TabIndex = 75
        Me.lbCobro.Text = "0"
        Me.lbCobro.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbCuenta
        '
        Me.lbCuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCuenta.ForeColor = System.Drawing.Color.Green
        Me.lbCuenta.Location = New System.Drawing.Point(346, 398)
        Me.lbCuenta.Name = "lbCuenta"
        Me.lbCuenta.Size = New System.Drawing.Size(77, 23)
        Me.lbCuenta.TabIndex = 75
        Me.lbCuenta.Text = "0"
        Me.lbCuenta.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnTodoDevolucion
        '
        Me.btnTodoDevolucion.Image = My.Resources.Resources._1leftarrow
        Me.btnTodoDevolucion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTodoDevolucion.Location = New System.Drawing.Point(382, 43)
        Me.btnTodoDevolucion.Name = "btnTodoDevolucion"
        Me.btnTodoDevolucion.Size = New System.Drawing.Size(58, 25)
        Me.btnTodoDevolucion.TabIndex = 73
        Me.btnTodoDevolucion.Text = "Todo"
        Me.btnTodoDevolucion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTodoDevolucion.UseVisualStyleBackColor = True
        '
        'btnTodoTiket
        '
        Me.btnTodoTiket.Image = My.Resources.Resources.arrow_right
        Me.btnTodoTiket.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTodoTiket.Location = New System.Drawing.Point(450, 43)
        Me.btnTodoTiket.Name = "btnTodoTiket"
        Me.btnTodoTiket.Size = New System.Drawing.Size(58, 25)
        Me.btnTodoTiket.TabIndex = 74
        Me.btnTodoTiket.Text = "Todo"
        Me.btnTodoTiket.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTodoTiket.UseVisualStyleBackColor = True
        '
        'btnDevolver
        '
        Me.btnDevolver.Image = My.Resources.Resources.cajafuerte_32
        Me.btnDevolver.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDevolver.Location = New System.Drawing.Point(773, 424)
        Me.btnDevolver.Name = "btnDevolver"
        Me.btnDevolver.Size = New System.Drawing.Size(112, 32)
        Me.btnDevolver.TabIndex = 69
        Me.btnDevolver.Text = "Cobrar"
        Me.btnDevolver.UseVisualStyleBackColor = True
        '
        'frmFraccionarCobro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(889, 460)
        Me.Controls.Add(Me.lbCuenta)
        Me.Controls.Add(Me.lbCobro)
        Me.Controls.Add(Me.btnTodoDevolucion)
        Me.Controls.Add(Me.btnTodoTiket)
        Me.Controls.Add(Me.lvDevolucion)
        Me.Controls.Add(Me.lvNota)
        Me.Controls.Add(Me.lbIdFactura)
        Me.Controls.Add(Me.btnDevolver)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmFraccionarCobro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fraccionar Cobro"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnTodoDevolucion As System.Windows.Forms.Button
    Friend WithEvents btnTodoTiket As System.Windows.Forms.Button
    Friend WithEvents lvDevolucion As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvNota As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbIdFactura As System.Windows.Forms.Label
    Friend WithEvents btnDevolver As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lbId As System.Windows.Forms.Label
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents lbTitulo As System.Windows.Forms.Label
    Friend WithEvents lbCobro As System.Windows.Forms.Label
    Friend WithEvents lbCuenta As System.Windows.Forms.Label
End Class
