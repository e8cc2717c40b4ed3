<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTecladoAlfabetico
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
        Me.btn1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnRetroceso = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnMayus = New System.Windows.Forms.Button()
        Me.lbDestino = New System.Windows.Forms.Label()
        Me.btnArroba = New System.Windows.Forms.Button()
        Me.btnBarra = New System.Windows.Forms.Button()
        Me.btnMas = New System.Windows.Forms.Button()
        Me.btnGuion = New System.Windows.Forms.Button()
        Me.btnÑ = New System.Windows.Forms.Button()
        Me.btnEnter = New System.Windows.Forms.Button()
        Me.btnP = New System.Windows.Forms.Button()
        Me.btnComa = New System.Windows.Forms.Button()
        Me.btnK = New System.Windows.Forms.Button()
        Me.btnI = New System.Windows.Forms.Button()
        Me.btnV = New System.Windows.Forms.Button()
        Me.btnF = New System.Windows.Forms.Button()
        Me.btnR = New System.Windows.Forms.Button()
        Me.btnN = New System.Windows.Forms.Button()
        Me.btnH = New System.Windows.Forms.Button()
        Me.btnY = New System.Windows.Forms.Button()
        Me.btnX = New System.Windows.Forms.Button()
        Me.btnS = New System.Windows.Forms.Button()
        Me.btnW = New System.Windows.Forms.Button()
        Me.btnPunto = New System.Windows.Forms.Button()
        Me.btnL = New System.Windows.Forms.Button()
        Me.btnO = New System.Windows.Forms.Button()
        Me.btnM = New System.Windows.Forms.Button()
        Me.btnJ = New System.Windows.Forms.Button()
        Me.btnU = New System.Windows.Forms.Button()
        Me.btnC = New System.Windows.Forms.Button()
        Me.btnD = New System.Windows.Forms.Button()
        Me.btnE = New System.Windows.Forms.Button()
        Me.btnB = New System.Windows.Forms.Button()
        Me.btnG = New System.Windows.Forms.Button()
        Me.btnT = New System.Windows.Forms.Button()
        Me.btnEspacio = New System.Windows.Forms.Button()
        Me.btnZ = New System.Windows.Forms.Button()
        Me.btnA = New System.Windows.Forms.Button()
        Me.btnQ = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.gbDestino = New System.Windows.Forms.GroupBox()
        Me.txtTexto = New System.Windows.Forms.TextBox()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.gbDestino.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.SystemColors.Control
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(4, 5)
        Me.btn1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(75, 45)
        Me.btn1.TabIndex = 6
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btnRetroceso)
        Me.Panel1.Controls.Add(Me.btn0)
        Me.Panel1.Controls.Add(Me.btn8)
        Me.Panel1.Controls.Add(Me.btn4)
        Me.Panel1.Controls.Add(Me.btn6)
        Me.Panel1.Controls.Add(Me.btn2)
        Me.Panel1.Controls.Add(Me.btn9)
        Me.Panel1.Controls.Add(Me.btn7)
        Me.Panel1.Controls.Add(Me.btn3)
        Me.Panel1.Controls.Add(Me.btn5)
        Me.Panel1.Controls.Add(Me.btn1)
        Me.Panel1.Location = New System.Drawing.Point(4, 70)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(962, 56)
        Me.Panel1.TabIndex = 7
        '
        'btnRetroceso
        '
        Me.btnRetroceso.BackColor = System.Drawing.SystemColors.Control
        Me.btnRetroceso.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRetroceso.Image = My.Resources.Resources.retroceso_42
        Me.btnRetroceso.Location = New System.Drawing.Point(844, 5)
        Me.btnRetroceso.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRetroceso.Name = "btnRetroceso"
        Me.btnRetroceso.Size = New System.Drawing.Size(114, 45)
        Me.btnRetroceso.TabIndex = 6
        Me.btnRetroceso.UseVisualStyleBackColor = False
        '
        'btn0
        '
        Me.btn0.BackColor = System.Drawing.SystemColors.Control
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(760, 5)
        Me.btn0.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(75, 45)
        Me.btn0.TabIndex = 6
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = False
        '
        'btn8
        '
        Me.btn8.BackColor = System.Drawing.SystemColors.Control
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(592, 5)
        Me.btn8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(75, 45)
        Me.btn8.TabIndex = 6
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = False
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.SystemColors.Control
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(256, 5)
        Me.btn4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(75, 45)
        Me.btn4.TabIndex = 6
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = False
        '
        'btn6
        '
        Me.btn6.BackColor = System.Drawing.SystemColors.Control
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(424, 5)
        Me.btn6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(75, 45)
        Me.btn6.TabIndex = 6
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = False
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.SystemColors.Control
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(88, 5)
        Me.btn2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(75, 45)
        Me.btn2.TabIndex = 6
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = False
        '
        'btn9
        '
        Me.btn9.BackColor = System.Drawing.SystemColors.Control
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(676, 5)
        Me.btn9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(75, 45)
        Me.btn9.TabIndex = 6
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = False
        '
        'btn7
        '
        Me.btn7.BackColor = System.Drawing.SystemColors.Control
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(508, 5)
        Me.btn7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(75, 45)
        Me.btn7.TabIndex = 6
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = False
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.SystemColors.Control
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(172, 5)
        Me.btn3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(75, 45)
        Me.btn3.TabIndex = 6
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = False
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.SystemColors.Control
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(340, 5)
        Me.btn5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(75, 45)
        Me.btn5.TabIndex = 6
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.btnMayus)
        Me.Panel2.Controls.Add(Me.lbDestino)
        Me.Panel2.Controls.Add(Me.btnArroba)
        Me.Panel2.Controls.Add(Me.btnBarra)
        Me.Panel2.Controls.Add(Me.btnMas)
        Me.Panel2.Controls.Add(Me.btnGuion)
        Me.Panel2.Controls.Add(Me.btnÑ)
        Me.Panel2.Controls.Add(Me.btnEnter)
        Me.Panel2.Controls.Add(Me.btnP)
        Me.Panel2.Controls.Add(Me.btnComa)
        Me.Panel2.Controls.Add(Me.btnK)
        Me.Panel2.Controls.Add(Me.btnI)
        Me.Panel2.Controls.Add(Me.btnV)
        Me.Panel2.Controls.Add(Me.btnF)
        Me.Panel2.Controls.Add(Me.btnR)
        Me.Panel2.Controls.Add(Me.btnN)
        Me.Panel2.Controls.Add(Me.btnH)
        Me.Panel2.Controls.Add(Me.btnY)
        Me.Panel2.Controls.Add(Me.btnX)
        Me.Panel2.Controls.Add(Me.btnS)
        Me.Panel2.Controls.Add(Me.btnW)
        Me.Panel2.Controls.Add(Me.btnPunto)
        Me.Panel2.Controls.Add(Me.btnL)
        Me.Panel2.Controls.Add(Me.btnO)
        Me.Panel2.Controls.Add(Me.btnM)
        Me.Panel2.Controls.Add(Me.btnJ)
        Me.Panel2.Controls.Add(Me.btnU)
        Me.Panel2.Controls.Add(Me.btnC)
        Me.Panel2.Controls.Add(Me.btnD)
        Me.Panel2.Controls.Add(Me.btnE)
        Me.Panel2.Controls.Add(Me.btnB)
        Me.Panel2.Controls.Add(Me.btnG)
        Me.Panel2.Controls.Add(Me.btnT)
        Me.Panel2.Controls.Add(Me.btnEspacio)
        Me.Panel2.Controls.Add(Me.btnZ)
        Me.Panel2.Controls.Add(Me.btnA)
        Me.Panel2.Controls.Add(Me.btnQ)
        Me.Panel2.Location = New System.Drawing.Point(4, 131)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(962, 222)
        Me.Panel2.TabIndex = 7
        '
        'btnMayus
        '
        Me.btnMayus.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnMayus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMayus.Location = New System.Drawing.Point(718, 170)
        Me.btnMayus.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnMayus.Name = "btnMayus"
        Me.btnMayus.Size = New System.Drawing.Size(118, 45)
        Me.btnMayus.TabIndex = 6
        Me.btnMayus.Text = "Mayús"
        Me.btnMayus.UseVisualStyleBackColor = False
        '
        'lbDestino
        '
        Me.lbDestino.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDestino.Location = New System.Drawing.Point(9, 182)
        Me.lbDestino.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbDestino.Name = "lbDestino"
        Me.lbDestino.Size = New System.Drawing.Size(120, 28)
        Me.lbDestino.TabIndex = 7
        Me.lbDestino.Visible = False
        '
        'btnArroba
        '
        Me.btnArroba.BackColor = System.Drawing.SystemColors.Control
        Me.btnArroba.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArroba.Location = New System.Drawing.Point(844, 170)
        Me.btnArroba.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnArroba.Name = "btnArroba"
        Me.btnArroba.Size = New System.Drawing.Size(55, 45)
        Me.btnArroba.TabIndex = 6
        Me.btnArroba.Text = "@"
        Me.btnArroba.UseVisualStyleBackColor = False
        Me.btnArroba.Visible = False
        '
        'btnBarra
        '
        Me.btnBarra.BackColor = System.Drawing.SystemColors.Control
        Me.btnBarra.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBarra.Location = New System.Drawing.Point(844, 115)
        Me.btnBarra.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBarra.Name = "btnBarra"
        Me.btnBarra.Size = New System.Drawing.Size(55, 45)
        Me.btnBarra.TabIndex = 6
        Me.btnBarra.Text = "/"
        Me.btnBarra.UseVisualStyleBackColor = False
        '
        'btnMas
        '
        Me.btnMas.BackColor = System.Drawing.SystemColors.Control
        Me.btnMas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMas.Location = New System.Drawing.Point(781, 115)
        Me.btnMas.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnMas.Name = "btnMas"
        Me.btnMas.Size = New System.Drawing.Size(55, 45)
        Me.btnMas.TabIndex = 6
        Me.btnMas.Text = "+"
        Me.btnMas.UseVisualStyleBackColor = False
        '
        'btnGuion
        '
        Me.btnGuion.BackColor = System.Drawing.SystemColors.Control
        Me.btnGuion.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuion.Location = New System.Drawing.Point(718, 115)
        Me.btnGuion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnGuion.Name = "btnGuion"
        Me.btnGuion.Size = New System.Drawing.Size(55, 45)
        Me.btnGuion.TabIndex = 6
        Me.btnGuion.Text = "-"
        Me.btnGuion.UseVisualStyleBackColor = False
        '
        'btnÑ
        '
        Me.btnÑ.BackColor = System.Drawing.SystemColors.Control
        Me.btnÑ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnÑ.Location = New System.Drawing.Point(760, 60)
        Me.btnÑ.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnÑ.Name = "btnÑ"
        Me.btnÑ.Size = New System.Drawing.Size(75, 45)
        Me.btnÑ.TabIndex = 6
        Me.btnÑ.Text = "Ñ"
        Me.btnÑ.UseVisualStyleBackColor = False
        '
        'btnEnter
        '
        Me.btnEnter.BackColor = System.Drawing.SystemColors.Control
        Me.btnEnter.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnter.Image = My.Resources.Resources.key_enter_42
        Me.btnEnter.Location = New System.Drawing.Point(844, 5)
        Me.btnEnter.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(114, 100)
        Me.btnEnter.TabIndex = 6
        Me.btnEnter.UseVisualStyleBackColor = False
        '
        'btnP
        '
        Me.btnP.BackColor = System.Drawing.SystemColors.Control
        Me.btnP.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnP.Location = New System.Drawing.Point(760, 5)
        Me.btnP.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnP.Name = "btnP"
        Me.btnP.Size = New System.Drawing.Size(75, 45)
        Me.btnP.TabIndex = 6
        Me.btnP.Text = "P"
        Me.btnP.UseVisualStyleBackColor = False
        '
        'btnComa
        '
        Me.btnComa.BackColor = System.Drawing.SystemColors.Control
        Me.btnComa.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComa.Location = New System.Drawing.Point(592, 115)
        Me.btnComa.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnComa.Name = "btnComa"
        Me.btnComa.Size = New System.Drawing.Size(55, 45)
        Me.btnComa.TabIndex = 6
        Me.btnComa.Text = ","
        Me.btnComa.UseVisualStyleBackColor = False
        '
        'btnK
        '
        Me.btnK.BackColor = System.Drawing.SystemColors.Control
        Me.btnK.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK.Location = New System.Drawing.Point(592, 60)
        Me.btnK.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnK.Name = "btnK"
        Me.btnK.Size = New System.Drawing.Size(75, 45)
        Me.btnK.TabIndex = 6
        Me.btnK.Text = "K"
        Me.btnK.UseVisualStyleBackColor = False
        '
        'btnI
        '
        Me.btnI.BackColor = System.Drawing.SystemColors.Control
        Me.btnI.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnI.Location = New System.Drawing.Point(592, 5)
        Me.btnI.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnI.Name = "btnI"
        Me.btnI.Size = New System.Drawing.Size(75, 45)
        Me.btnI.TabIndex = 6
        Me.btnI.Text = "I"
        Me.btnI.UseVisualStyleBackColor = False
        '
        'btnV
        '
        Me.btnV.BackColor = System.Drawing.SystemColors.Control
        Me.btnV.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnV.Location = New System.Drawing.Point(256, 115)
        Me.btnV.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnV.Name = "btnV"
        Me.btnV.Size = New System.Drawing.Size(75, 45)
        Me.btnV.TabIndex = 6
        Me.btnV.Text = "V"
        Me.btnV.UseVisualStyleBackColor = False
        '
        'btnF
        '
        Me.btnF.BackColor = System.Drawing.SystemColors.Control
        Me.btnF.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF.Location = New System.Drawing.Point(256, 60)
        Me.btnF.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnF.Name = "btnF"
        Me.btnF.Size = New System.Drawing.Size(75, 45)
        Me.btnF.TabIndex = 6
        Me.btnF.Text = "F"
        Me.btnF.UseVisualStyleBackColor = False
        '
        'btnR
        '
        Me.btnR.BackColor = System.Drawing.SystemColors.Control
        Me.btnR.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnR.Location = New System.Drawing.Point(256, 5)
        Me.btnR.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnR.Name = "btnR"
        Me.btnR.Size = New System.Drawing.Size(75, 45)
        Me.btnR.TabIndex = 6
        Me.btnR.Text = "R"
        Me.btnR.UseVisualStyleBackColor = False
        '
        'btnN
        '
        Me.btnN.BackColor = System.Drawing.SystemColors.Control
        Me.btnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN.Location = New System.Drawing.Point(424, 115)
        Me.btnN.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnN.Name = "btnN"
        Me.btnN.Size = New System.Drawing.Size(75, 45)
        Me.btnN.TabIndex = 6
        Me.btnN.Text = "N"
        Me.btnN.UseVisualStyleBackColor = False
        '
        'btnH
        '
        Me.btnH.BackColor = System.Drawing.SystemColors.Control
        Me.btnH.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnH.Location = New System.Drawing.Point(424, 60)
        Me.btnH.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnH.Name = "btnH"
        Me.btnH.Size = New System.Drawing.Size(75, 45)
        Me.btnH.TabIndex = 6
        Me.btnH.Text = "H"
        Me.btnH.UseVisualStyleBackColor = False
        '
        'btnY
        '
        Me.btnY.BackColor = System.Drawing.SystemColors.Control
        Me.btnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnY.Location = New System.Drawing.Point(424, 5)
        Me.btnY.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnY.Name = "btnY"
        Me.btnY.Size = New System.Drawing.Size(75, 45)
        Me.btnY.TabIndex = 6
        Me.btnY.Text = "Y"
        Me.btnY.UseVisualStyleBackColor = False
        '
        'btnX
        '
        Me.btnX.BackColor = System.Drawing.SystemColors.Control
        Me.btnX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnX.Location = New System.Drawing.Point(88, 115)
        Me.btnX.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnX.Name = "btnX"
        Me.btnX.Size = New System.Drawing.Size(75, 45)
        Me.btnX.TabIndex = 6
        Me.btnX.Text = "X"
        Me.btnX.UseVisualStyleBackColor = False
        '
        'btnS
        '
        Me.btnS.BackColor = System.Drawing.SystemColors.Control
        Me.btnS.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnS.Location = New System.Drawing.Point(88, 60)
        Me.btnS.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnS.Name = "btnS"
        Me.btnS.Size = New System.Drawing.Size(75, 45)
        Me.btnS.TabIndex = 6
        Me.btnS.Text = "S"
        Me.btnS.UseVisualStyleBackColor = False
        '
        'btnW
        '
        Me.btnW.BackColor = System.Drawing.SystemColors.Control
        Me.btnW.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnW.Location = New System.Drawing.Point(88, 5)
        Me.btnW.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnW.Name = "btnW"
        Me.btnW.Size = New System.Drawing.Size(75, 45)
        Me.btnW.TabIndex = 6
        Me.btnW.Text = "W"
        Me.btnW.UseVisualStyleBackColor = False
        '
        'btnPunto
        '
        Me.btnPunto.BackColor = System.Drawing.SystemColors.Control
        Me.btnPunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPunto.Location = New System.Drawing.Point(655, 115)
        Me.btnPunto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPunto.Name = "btnPunto"
        Me.btnPunto.Size = New System.Drawing.Size(55, 45)
        Me.btnPunto.TabIndex = 6
        Me.btnPunto.Text = "."
        Me.btnPunto.UseVisualStyleBackColor = False
        '
        'btnL
        '
        Me.btnL.BackColor = System.Drawing.SystemColors.Control
        Me.btnL.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnL.Location = New System.Drawing.Point(676, 60)
        Me.btnL.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnL.Name = "btnL"
        Me.btnL.Size = New System.Drawing.Size(75, 45)
        Me.btnL.TabIndex = 6
        Me.btnL.Text = "L"
        Me.btnL.UseVisualStyleBackColor = False
        '
        'btnO
        '
        Me.btnO.BackColor = System.Drawing.SystemColors.Control
        Me.btnO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnO.Location = New System.Drawing.Point(676, 5)
        Me.btnO.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnO.Name = "btnO"
        Me.btnO.Size = New System.Drawing.Size(75, 45)
        Me.btnO.TabIndex = 6
        Me.btnO.Text = "O"
        Me.btnO.UseVisualStyleBackColor = False
        '
        'btnM
        '
        Me.btnM.BackColor = System.Drawing.SystemColors.Control
        Me.btnM.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnM.Location = New System.Drawing.Point(508, 115)
        Me.btnM.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnM.Name = "btnM"
        Me.btnM.Size = New System.Drawing.Size(75, 45)
        Me.btnM.TabIndex = 6
        Me.btnM.Text = "M"
        Me.btnM.UseVisualStyleBackColor = False
        '
        'btnJ
        '
        Me.btnJ.BackColor = System.Drawing.SystemColors.Control
        Me.btnJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJ.Location = New System.Drawing.Point(508, 60)
        Me.btnJ.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnJ.Name = "btnJ"
        Me.btnJ.Size = New System.Drawing.Size(75, 45)
        Me.btnJ.TabIndex = 6
        Me.btnJ.Text = "J"
        Me.btnJ.UseVisualStyleBackColor = False
        '
        'btnU
        '
        Me.btnU.BackColor = System.Drawing.SystemColors.Control
        Me.btnU.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnU.Location = New System.Drawing.Point(508, 5)
        Me.btnU.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnU.Name = "btnU"
        Me.btnU.Size = New System.Drawing.Size(75, 45)
        Me.btnU.TabIndex = 6
        Me.btnU.Text = "U"
        Me.btnU.UseVisualStyleBackColor = False
        '
        'btnC
        '
        Me.btnC.BackColor = System.Drawing.SystemColors.Control
        Me.btnC.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC.Location = New System.Drawing.Point(172, 115)
        Me.btnC.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnC.Name = "btnC"
        Me.btnC.Size = New System.Drawing.Size(75, 45)
        Me.btnC.TabIndex = 6
        Me.btnC.Text = "C"
        Me.btnC.UseVisualStyleBackColor = False
        '
        'btnD
        '
        Me.btnD.BackColor = System.Drawing.SystemColors.Control
        Me.btnD.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnD.Location = New System.Drawing.Point(172, 60)
        Me.btnD.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnD.Name = "btnD"
        Me.btnD.Size = New System.Drawing.Size(75, 45)
        Me.btnD.TabIndex = 6
        Me.btnD.Text = "D"
        Me.btnD.UseVisualStyleBackColor = False
        '
        'btnE
        '
        Me.btnE.BackColor = System.Drawing.SystemColors.Control
        Me.btnE.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnE.Location = New System.Drawing.Point(172, 5)
        Me.btnE.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnE.Name = "btnE"
        Me.btnE.Size = New System.Drawing.Size(75, 45)
        Me.btnE.TabIndex = 6
        Me.btnE.Text = "E"
        Me.btnE.UseVisualStyleBackColor = False
        '
        'btnB
        '
        Me.btnB.BackColor = System.Drawing.SystemColors.Control
        Me.btnB.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnB.Location = New System.Drawing.Point(340, 115)
        Me.btnB.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnB.Name = "btnB"
        Me.btnB.Size = New System.Drawing.Size(75, 45)
        Me.btnB.TabIndex = 6
        Me.btnB.Text = "B"
        Me.btnB.UseVisualStyleBackColor = False
        '
        'btnG
        '
        Me.btnG.BackColor = System.Drawing.SystemColors.Control
        Me.btnG.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnG.Location = New System.Drawing.Point(340, 60)
        Me.btnG.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnG.Name = "btnG"
        Me.btnG.Size = New System.Drawing.Size(75, 45)
        Me.btnG.TabIndex = 6
        Me.btnG.Text = "G"
        Me.btnG.UseVisualStyleBackColor = False
        '
        'btnT
        '
        Me.btnT.BackColor = System.Drawing.SystemColors.Control
        Me.btnT.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnT.Location = New System.Drawing.Point(340, 5)
        Me.btnT.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnT.Name = "btnT"
        Me.btnT.Size = New System.Drawing.Size(75, 45)
        Me.btnT.TabIndex = 6
        Me.btnT.Text = "T"
        Me.btnT.UseVisualStyleBackColor = False
        '
        'btnEspacio
        '
        Me.btnEspacio.BackColor = System.Drawing.SystemColors.Control
        Me.btnEspacio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEspacio.Location = New System.Drawing.Point(71, 170)
        Me.btnEspacio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEspacio.Name = "btnEspacio"
        Me.btnEspacio.Size = New System.Drawing.Size(642, 45)
        Me.btnEspacio.TabIndex = 6
        Me.btnEspacio.UseVisualStyleBackColor = False
        '
        'btnZ
        '
        Me.btnZ.BackColor = System.Drawing.SystemColors.Control
        Me.btnZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZ.Location = New System.Drawing.Point(4, 115)
        Me.btnZ.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnZ.Name = "btnZ"
        Me.btnZ.Size = New System.Drawing.Size(75, 45)
        Me.btnZ.TabIndex = 6
        Me.btnZ.Text = "Z"
        Me.btnZ.UseVisualStyleBackColor = False
        '
        'btnA
        '
        Me.btnA.BackColor = System.Drawing.SystemColors.Control
        Me.btnA.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnA.Location = New System.Drawing.Point(4, 60)
        Me.btnA.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnA.Name = "btnA"
        Me.btnA.Size = New System.Drawing.Size(75, 45)
        Me.btnA.TabIndex = 6
        Me.btnA.Text = "A"
        Me.btnA.UseVisualStyleBackColor = False
        '
        'btnQ
        '
        Me.btnQ.BackColor = System.Drawing.SystemColors.Control
        Me.btnQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQ.Location = New System.Drawing.Point(4, 5)
        Me.btnQ.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnQ.Name = "btnQ"
        Me.btnQ.Size = New System.Drawing.Size(75, 45)
        Me.btnQ.TabIndex = 6
        Me.btnQ.Text = "Q"
        Me.btnQ.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.gbDestino)
        Me.Panel3.Location = New System.Drawing.Point(4, 5)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(962, 61)
        Me.Panel3.TabIndex = 0
        '
        'gbDestino
        '
        Me.gbDestino.Controls.Add(Me.txtTexto)
        Me.gbDestino.Controls.Add(Me.btnEliminar)
        Me.gbDestino.Location = New System.Drawing.Point(6, 2)
        Me.gbDestino.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.gbDestino.Name = "gbDestino"
        Me.gbDestino.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.gbDestino.Size = New System.Drawing.Size(952, 54)
        Me.gbDestino.TabIndex = 0
        Me.gbDestino.TabStop = False
        Me.gbDestino.Text = "Destino"
        '
        'txtTexto
        '
        Me.txtTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTexto.Location = New System.Drawing.Point(9, 23)
        Me.txtTexto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.Size = New System.Drawing.Size(908, 26)
        Me.txtTexto.TabIndex = 0
        Me.txtTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnEliminar
        '
        Me.btnEliminar.BackColor = System.Drawing.SystemColors.Control
        Me.btnEliminar.Image = My.Resources.Resources.draw_eraser_2
        Me.btnEliminar.Location = New System.Drawing.Point(918, 19)
        Me.btnEliminar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(31, 31)
        Me.btnEliminar.TabIndex = 26
        Me.btnEliminar.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.Panel4.Location = New System.Drawing.Point(5, 126)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(960, 2)
        Me.Panel4.TabIndex = 8
        '
        'frmTecladoAlfabetico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(971, 360)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmTecladoAlfabetico"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.gbDestino.ResumeLayout(False)
        Me.gbDestino.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRetroceso As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnGuion As System.Windows.Forms.Button
    Friend WithEvents btnÑ As System.Windows.Forms.Button
    Friend WithEvents btnEnter As System.Windows.Forms.Button
    Friend WithEvents btnP As System.Windows.Forms.Button
    Friend WithEvents btnComa As System.Windows.Forms.Button
    Friend WithEvents btnK As System.Windows.Forms.Button
    Friend WithEvents btnI As System.Windows.Forms.Button
    Friend WithEvents btnV As System.Windows.Forms.Button
    Friend WithEvents btnF As System.Windows.Forms.Button
    Friend WithEvents btnR As System.Windows.Forms.Button
    Friend WithEvents btnN As System.Windows.Forms.Button
    Friend WithEvents btnH As System.Windows.Forms.Button
    Friend WithEvents btnY As System.Windows.Forms.Button
    Friend WithEvents btnX As System.Windows.Forms.Button
    Friend WithEvents btnS As System.Windows.Forms.Button
    Friend WithEvents btnW As System.Windows.Forms.Button
    Friend WithEvents btnPunto As System.Windows.Forms.Button
    Friend WithEvents btnL As System.Windows.Forms.Button
    Friend WithEvents btnO As System.Windows.Forms.Button
    Friend WithEvents btnM As System.Windows.Forms.Button
    Friend WithEvents btnJ As System.Windows.Forms.Button
    Friend WithEvents btnU As System.Windows.Forms.Button
    Friend WithEvents btnC As System.Windows.Forms.Button
    Friend WithEvents btnD As System.Windows.Forms.Button
    Friend WithEvents btnE As System.Windows.Forms.Button
    Friend WithEvents btnB As System.Windows.Forms.Button
    Friend WithEvents btnG As System.Windows.Forms.Button
    Friend WithEvents btnT As System.Windows.Forms.Button
    Friend WithEvents btnEspacio As System.Windows.Forms.Button
    Friend WithEvents btnZ As System.Windows.Forms.Button
    Friend WithEvents btnA As System.Windows.Forms.Button
    Friend WithEvents btnQ As System.Windows.Forms.Button
    Friend WithEvents lbDestino As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtTexto As System.Windows.Forms.TextBox
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnArroba As System.Windows.Forms.Button
    Friend WithEvents gbDestino As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnMayus As System.Windows.Forms.Button
    Friend WithEvents btnMas As System.Windows.Forms.Button
    Friend WithEvents btnBarra As System.Windows.Forms.Button
End Class
