<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FondoCaja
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
        Me.LABEL_TotalEnDocumentos = New System.Windows.Forms.Label
        Me.LABEL_TotalEnEfectivo = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.LABEL_TotalenCaja = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TEXTBOX_OtrosDocumentos = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TEXTBOX_TotalEnDocumentos = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TEXTBOX_1000pesos = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TEXTBOX_500pesos = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TEXTBOX_200pesos = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TEXTBOX_100pesos = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TEXTBOX_50pesos = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TEXTBOX_20pesos = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TEXTBOX_10pesos = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TEXTBOX_5pesos = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TEXTBOX_2pesos = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TEXTBOX_1pesos = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TEXTBOX_50centavos = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TEXTBOX_20centavos = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TEXTBOX_10centavos = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TEXTBOX_5centavos = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PICTURE_Escapar = New System.Windows.Forms.PictureBox
        Me.PICTURE_Aplicar = New System.Windows.Forms.PictureBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'LABEL_TotalEnDocumentos
        '
        Me.LABEL_TotalEnDocumentos.AutoSize = True
        Me.LABEL_TotalEnDocumentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalEnDocumentos.Location = New System.Drawing.Point(470, 282)
        Me.LABEL_TotalEnDocumentos.Name = "LABEL_TotalEnDocumentos"
        Me.LABEL_TotalEnDocumentos.Size = New System.Drawing.Size(54, 25)
        Me.LABEL_TotalEnDocumentos.TabIndex = 32
        Me.LABEL_TotalEnDocumentos.Text = "0.00"
        '
        'LABEL_TotalEnEfectivo
        '
        Me.LABEL_TotalEnEfectivo.AutoSize = True
        Me.LABEL_TotalEnEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalEnEfectivo.Location = New System.Drawing.Point(470, 229)
        Me.LABEL_TotalEnEfectivo.Name = "LABEL_TotalEnEfectivo"
        Me.LABEL_TotalEnEfectivo.Size = New System.Drawing.Size(54, 25)
        Me.LABEL_TotalEnEfectivo.TabIndex = 31
        Me.LABEL_TotalEnEfectivo.Text = "0.00"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(311, 282)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(162, 25)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Documentos= $"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(354, 229)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(119, 25)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "Efectivo= $"
        '
        'LABEL_TotalenCaja
        '
        Me.LABEL_TotalenCaja.AutoSize = True
        Me.LABEL_TotalenCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalenCaja.Location = New System.Drawing.Point(380, 154)
        Me.LABEL_TotalenCaja.Name = "LABEL_TotalenCaja"
        Me.LABEL_TotalenCaja.Size = New System.Drawing.Size(113, 37)
        Me.LABEL_TotalenCaja.TabIndex = 28
        Me.LABEL_TotalenCaja.Text = "$ 0.00"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(415, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "Total en Caja"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TEXTBOX_OtrosDocumentos)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.TEXTBOX_TotalEnDocumentos)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Location = New System.Drawing.Point(328, 24)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(248, 93)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Documentos"
        '
        'TEXTBOX_OtrosDocumentos
        '
        Me.TEXTBOX_OtrosDocumentos.Location = New System.Drawing.Point(139, 53)
        Me.TEXTBOX_OtrosDocumentos.Name = "TEXTBOX_OtrosDocumentos"
        Me.TEXTBOX_OtrosDocumentos.Size = New System.Drawing.Size(93, 20)
        Me.TEXTBOX_OtrosDocumentos.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(26, 56)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(110, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Otros Documentos= $"
        '
        'TEXTBOX_TotalEnDocumentos
        '
        Me.TEXTBOX_TotalEnDocumentos.Location = New System.Drawing.Point(139, 22)
        Me.TEXTBOX_TotalEnDocumentos.Name = "TEXTBOX_TotalEnDocumentos"
        Me.TEXTBOX_TotalEnDocumentos.Size = New System.Drawing.Size(93, 20)
        Me.TEXTBOX_TotalEnDocumentos.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(15, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(121, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Tickets Pago Tarjeta= $"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TEXTBOX_1000pesos)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.TEXTBOX_500pesos)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.TEXTBOX_200pesos)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TEXTBOX_100pesos)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.TEXTBOX_50pesos)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.TEXTBOX_20pesos)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 209)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(279, 130)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Billetes"
        '
        'TEXTBOX_1000pesos
        '
        Me.TEXTBOX_1000pesos.Location = New System.Drawing.Point(207, 88)
        Me.TEXTBOX_1000pesos.Name = "TEXTBOX_1000pesos"
        Me.TEXTBOX_1000pesos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_1000pesos.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(155, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "$ 1000.00"
        '
        'TEXTBOX_500pesos
        '
        Me.TEXTBOX_500pesos.Location = New System.Drawing.Point(207, 57)
        Me.TEXTBOX_500pesos.Name = "TEXTBOX_500pesos"
        Me.TEXTBOX_500pesos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_500pesos.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(155, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "$ 500.00"
        '
        'TEXTBOX_200pesos
        '
        Me.TEXTBOX_200pesos.Location = New System.Drawing.Point(207, 22)
        Me.TEXTBOX_200pesos.Name = "TEXTBOX_200pesos"
        Me.TEXTBOX_200pesos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_200pesos.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(155, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "$ 200.00"
        '
        'TEXTBOX_100pesos
        '
        Me.TEXTBOX_100pesos.Location = New System.Drawing.Point(73, 88)
        Me.TEXTBOX_100pesos.Name = "TEXTBOX_100pesos"
        Me.TEXTBOX_100pesos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_100pesos.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 91)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "$ 100.00"
        '
        'TEXTBOX_50pesos
        '
        Me.TEXTBOX_50pesos.Location = New System.Drawing.Point(73, 53)
        Me.TEXTBOX_50pesos.Name = "TEXTBOX_50pesos"
        Me.TEXTBOX_50pesos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_50pesos.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(21, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "$ 50.00"
        '
        'TEXTBOX_20pesos
        '
        Me.TEXTBOX_20pesos.Location = New System.Drawing.Point(73, 22)
        Me.TEXTBOX_20pesos.Name = "TEXTBOX_20pesos"
        Me.TEXTBOX_20pesos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_20pesos.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(21, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "$ 20.00"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TEXTBOX_10pesos)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TEXTBOX_5pesos)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TEXTBOX_2pesos)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TEXTBOX_1pesos)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TEXTBOX_50centavos)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TEXTBOX_20centavos)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TEXTBOX_10centavos)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TEXTBOX_5centavos)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(279, 164)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Monedas"
        '
        'TEXTBOX_10pesos
        '
        Me.TEXTBOX_10pesos.Location = New System.Drawing.Point(198, 123)
        Me.TEXTBOX_10pesos.Name = "TEXTBOX_10pesos"
        Me.TEXTBOX_10pesos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_10pesos.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(146, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "$ 10.00"
        '
        'TEXTBOX_5pesos
        '
        Me.TEXTBOX_5pesos.Location = New System.Drawing.Point(198, 88)
        Me.TEXTBOX_5pesos.Name = "TEXTBOX_5pesos"
        Me.TEXTBOX_5pesos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_5pesos.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(146, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "$ 5.00"
        '
        'TEXTBOX_2pesos
        '
        Me.TEXTBOX_2pesos.Location = New System.Drawing.Point(198, 53)
        Me.TEXTBOX_2pesos.Name = "TEXTBOX_2pesos"
        Me.TEXTBOX_2pesos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_2pesos.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(146, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "$ 2.00"
        '
        'TEXTBOX_1pesos
        '
        Me.TEXTBOX_1pesos.Location = New System.Drawing.Point(198, 22)
        Me.TEXTBOX_1pesos.Name = "TEXTBOX_1pesos"
        Me.TEXTBOX_1pesos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_1pesos.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(146, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "$ 1.00"
        '
        'TEXTBOX_50centavos
        '
        Me.TEXTBOX_50centavos.Location = New System.Drawing.Point(73, 123)
        Me.TEXTBOX_50centavos.Name = "TEXTBOX_50centavos"
        Me.TEXTBOX_50centavos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_50centavos.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "$ 0.50"
        '
        'TEXTBOX_20centavos
        '
        Me.TEXTBOX_20centavos.Location = New System.Drawing.Point(73, 88)
        Me.TEXTBOX_20centavos.Name = "TEXTBOX_20centavos"
        Me.TEXTBOX_20centavos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_20centavos.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "$ 0.20"
        '
        'TEXTBOX_10centavos
        '
        Me.TEXTBOX_10centavos.Location = New System.Drawing.Point(73, 53)
        Me.TEXTBOX_10centavos.Name = "TEXTBOX_10centavos"
        Me.TEXTBOX_10centavos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_10centavos.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "$ 0.10"
        '
        'TEXTBOX_5centavos
        '
        Me.TEXTBOX_5centavos.Location = New System.Drawing.Point(73, 22)
        Me.TEXTBOX_5centavos.Name = "TEXTBOX_5centavos"
        Me.TEXTBOX_5centavos.Size = New System.Drawing.Size(51, 20)
        Me.TEXTBOX_5centavos.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "$ 0.05"
        '
        'PICTURE_Escapar
        '
        Me.PICTURE_Escapar.Image = My.Resources.Resources.Crystal_Clear_app_desktop_enhancements
        Me.PICTURE_Escapar.Location = New System.Drawing.Point(5, 16)
        Me.PICTURE_Escapar.Name = "PICTURE_Escapar"
        Me.PICTURE_Escapar.Size = New System.Drawing.Size(80, 80)
        Me.PICTURE_Escapar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Escapar.TabIndex = 34
        Me.PICTURE_Escapar.TabStop = False
        '
        'PICTURE_Aplicar
        '
        Me.PICTURE_Aplicar.Image = My.Resources.Resources.Crystal_Clear_action_apply
        Me.PICTURE_Aplicar.Location = New System.Drawing.Point(16, 16)
        Me.PICTURE_Aplicar.Name = "PICTURE_Aplicar"
        Me.PICTURE_Aplicar.Size = New System.Drawing.Size(80, 80)
        Me.PICTURE_Aplicar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Aplicar.TabIndex = 33
        Me.PICTURE_Aplicar.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PICTURE_Aplicar)
        Me.GroupBox4.Location = New System.Drawing.Point(153, 364)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(108, 102)
        Me.GroupBox4.TabIndex = 35
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "[ENTER] Aplicar"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PICTURE_Escapar)
        Me.GroupBox5.Location = New System.Drawing.Point(328, 364)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(91, 102)
        Me.GroupBox5.TabIndex = 36
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "[ESC] Salir"
        '
        'FondoCaja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 478)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.LABEL_TotalEnDocumentos)
        Me.Controls.Add(Me.LABEL_TotalEnEfectivo)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.LABEL_TotalenCaja)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FondoCaja"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FondoCaja"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PICTURE_Escapar As System.Windows.Forms.PictureBox
    Friend WithEvents PICTURE_Aplicar As System.Windows.Forms.PictureBox
    Friend WithEvents LABEL_TotalEnDocumentos As System.Windows.Forms.Label
    Friend WithEvents LABEL_TotalEnEfectivo As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LABEL_TotalenCaja As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_OtrosDocumentos As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_TotalEnDocumentos As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_1000pesos As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_500pesos As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_200pesos As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_100pesos As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_50pesos As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_20pesos As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_10pesos As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_5pesos As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_2pesos As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_1pesos As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_50centavos As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_20centavos As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_10centavos As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_5centavos As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
End Class
