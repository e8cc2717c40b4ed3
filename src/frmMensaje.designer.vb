<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMensaje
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
        Me.lbDestino = New System.Windows.Forms.Label()
        Me.lbMensaje = New System.Windows.Forms.Label()
        Me.pbImg = New System.Windows.Forms.PictureBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.pnSiNo = New System.Windows.Forms.Panel()
        Me.btnNo = New System.Windows.Forms.Button()
        Me.btnSi = New System.Windows.Forms.Button()
        Me.lbParametros = New System.Windows.Forms.Label()
        CType(Me.pbImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnSiNo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbDestino
        '
        Me.lbDestino.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDestino.Location = New System.Drawing.Point(142, 93)
        Me.lbDestino.Name = "lbDestino"
        Me.lbDestino.Size = New System.Drawing.Size(84, 11)
        Me.lbDestino.TabIndex = 28
        Me.lbDestino.Visible = False
        '
        'lbMensaje
        '
        Me.lbMensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMensaje.ForeColor = System.Drawing.Color.Black
        Me.lbMensaje.Location = New System.Drawing.Point(102, 11)
        Me.lbMensaje.Name = "lbMensaje"
        Me.lbMensaje.Size = New System.Drawing.Size(331, 82)
        Me.lbMensaje.TabIndex = 26
        Me.lbMensaje.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbImg
        '
        Me.pbImg.Image = My.Resources.Resources.alert_stop2
        Me.pbImg.Location = New System.Drawing.Point(12, 11)
        Me.pbImg.Name = "pbImg"
        Me.pbImg.Size = New System.Drawing.Size(86, 94)
        Me.pbImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbImg.TabIndex = 25
        Me.pbImg.TabStop = False
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.Image = My.Resources.Resources.dialog_ok_2
        Me.btnAceptar.Location = New System.Drawing.Point(395, 77)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(40, 40)
        Me.btnAceptar.TabIndex = 24
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'pnSiNo
        '
        Me.pnSiNo.Controls.Add(Me.btnNo)
        Me.pnSiNo.Controls.Add(Me.btnSi)
        Me.pnSiNo.Location = New System.Drawing.Point(337, 74)
        Me.pnSiNo.Name = "pnSiNo"
        Me.pnSiNo.Size = New System.Drawing.Size(99, 45)
        Me.pnSiNo.TabIndex = 27
        Me.pnSiNo.Visible = False
        '
        'btnNo
        '
        Me.btnNo.BackColor = System.Drawing.SystemColors.Control
        Me.btnNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNo.ForeColor = System.Drawing.Color.Red
        Me.btnNo.Location = New System.Drawing.Point(54, 3)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(45, 40)
        Me.btnNo.TabIndex = 24
        Me.btnNo.Text = "No"
        Me.btnNo.UseVisualStyleBackColor = False
        '
        'btnSi
        '
        Me.btnSi.BackColor = System.Drawing.SystemColors.Control
        Me.btnSi.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSi.Location = New System.Drawing.Point(3, 3)
        Me.btnSi.Name = "btnSi"
        Me.btnSi.Size = New System.Drawing.Size(45, 40)
        Me.btnSi.TabIndex = 24
        Me.btnSi.Text = "Si"
        Me.btnSi.UseVisualStyleBackColor = False
        '
        'lbParametros
        '
        Me.lbParametros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbParametros.Location = New System.Drawing.Point(106, 0)
        Me.lbParametros.Name = "lbParametros"
        Me.lbParametros.Size = New System.Drawing.Size(330, 11)
        Me.lbParametros.TabIndex = 28
        Me.lbParametros.Visible = False
        '
        'frmMensaje
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(445, 118)
        Me.Controls.Add(Me.pnSiNo)
        Me.Controls.Add(Me.lbParametros)
        Me.Controls.Add(Me.lbDestino)
        Me.Controls.Add(Me.pbImg)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.lbMensaje)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMensaje"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.pbImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnSiNo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnAceptar As Button
    Friend WithEvents pbImg As PictureBox
    Friend WithEvents lbMensaje As Label
    Friend WithEvents pnSiNo As Panel
    Friend WithEvents btnSi As Button
    Friend WithEvents btnNo As Button
    Friend WithEvents lbDestino As Label
    Friend WithEvents lbParametros As Label
End Class
