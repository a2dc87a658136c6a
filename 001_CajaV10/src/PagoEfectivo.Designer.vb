<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PagoEfectivo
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
        Me.LABEL_TotalPagar = New System.Windows.Forms.Label()
        Me.LABAL_TotalText = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_TotalRecibido = New System.Windows.Forms.TextBox()
        Me.LABEL_Recibido = New System.Windows.Forms.Label()
        Me.FRAME_DesgloseEfectivo = New System.Windows.Forms.GroupBox()
        Me.BOTON_500Pesos = New System.Windows.Forms.Button()
        Me.BOTON_1000Pesos = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.BOTON_200Pesos = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BOTON_100Pesos = New System.Windows.Forms.Button()
        Me.BOTON_50Pesos = New System.Windows.Forms.Button()
        Me.Boton_20Pesos = New System.Windows.Forms.Button()
        Me.BOTON_10Pesos = New System.Windows.Forms.Button()
        Me.BOTON_5Pesos = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BOTON_2Pesos = New System.Windows.Forms.Button()
        Me.BOTON_1Pesos = New System.Windows.Forms.Button()
        Me.BOTON_50Centavos = New System.Windows.Forms.Button()
        Me.BOTON_20Centavos = New System.Windows.Forms.Button()
        Me.BOTON_10Centavos = New System.Windows.Forms.Button()
        Me.BOTON_5Centavos = New System.Windows.Forms.Button()
        Me.LABEL_Total = New System.Windows.Forms.Label()
        Me.PICTURE_Escapar = New System.Windows.Forms.PictureBox()
        Me.PICTURE_Aplicar = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        Me.FRAME_DesgloseEfectivo.SuspendLayout()
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LABEL_TotalPagar
        '
        Me.LABEL_TotalPagar.AutoSize = True
        Me.LABEL_TotalPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalPagar.Location = New System.Drawing.Point(212, 216)
        Me.LABEL_TotalPagar.Name = "LABEL_TotalPagar"
        Me.LABEL_TotalPagar.Size = New System.Drawing.Size(84, 37)
        Me.LABEL_TotalPagar.TabIndex = 8
        Me.LABEL_TotalPagar.Text = "0.00"
        '
        'LABAL_TotalText
        '
        Me.LABAL_TotalText.AutoSize = True
        Me.LABAL_TotalText.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABAL_TotalText.Location = New System.Drawing.Point(21, 216)
        Me.LABAL_TotalText.Name = "LABAL_TotalText"
        Me.LABAL_TotalText.Size = New System.Drawing.Size(190, 37)
        Me.LABAL_TotalText.TabIndex = 7
        Me.LABAL_TotalText.Text = "Faltante= $"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TEXTBOX_TotalRecibido)
        Me.GroupBox1.Controls.Add(Me.LABEL_Recibido)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 94)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(549, 92)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cantidad Recibida"
        '
        'TEXTBOX_TotalRecibido
        '
        Me.TEXTBOX_TotalRecibido.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TEXTBOX_TotalRecibido.Location = New System.Drawing.Point(207, 28)
        Me.TEXTBOX_TotalRecibido.Name = "TEXTBOX_TotalRecibido"
        Me.TEXTBOX_TotalRecibido.Size = New System.Drawing.Size(240, 44)
        Me.TEXTBOX_TotalRecibido.TabIndex = 15
        '
        'LABEL_Recibido
        '
        Me.LABEL_Recibido.AutoSize = True
        Me.LABEL_Recibido.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_Recibido.Location = New System.Drawing.Point(9, 31)
        Me.LABEL_Recibido.Name = "LABEL_Recibido"
        Me.LABEL_Recibido.Size = New System.Drawing.Size(197, 37)
        Me.LABEL_Recibido.TabIndex = 14
        Me.LABEL_Recibido.Text = "Recibido= $"
        '
        'FRAME_DesgloseEfectivo
        '
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.BOTON_500Pesos)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.BOTON_1000Pesos)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label13)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label14)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.BOTON_200Pesos)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label7)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label8)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label9)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label10)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label11)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label12)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.BOTON_100Pesos)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.BOTON_50Pesos)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Boton_20Pesos)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.BOTON_10Pesos)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.BOTON_5Pesos)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label6)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label5)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label4)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label3)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label2)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.Label1)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.BOTON_2Pesos)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.BOTON_1Pesos)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.BOTON_50Centavos)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.BOTON_20Centavos)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.BOTON_10Centavos)
        Me.FRAME_DesgloseEfectivo.Controls.Add(Me.BOTON_5Centavos)
        Me.FRAME_DesgloseEfectivo.Location = New System.Drawing.Point(12, 292)
        Me.FRAME_DesgloseEfectivo.Name = "FRAME_DesgloseEfectivo"
        Me.FRAME_DesgloseEfectivo.Size = New System.Drawing.Size(624, 194)
        Me.FRAME_DesgloseEfectivo.TabIndex = 12
        Me.FRAME_DesgloseEfectivo.TabStop = False
        Me.FRAME_DesgloseEfectivo.Text = "Desglose de Efectivo"
        Me.FRAME_DesgloseEfectivo.Visible = False
        '
        'BOTON_500Pesos
        '
        Me.BOTON_500Pesos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTON_500Pesos.Location = New System.Drawing.Point(189, 102)
        Me.BOTON_500Pesos.Name = "BOTON_500Pesos"
        Me.BOTON_500Pesos.Size = New System.Drawing.Size(164, 53)
        Me.BOTON_500Pesos.TabIndex = 69
        Me.BOTON_500Pesos.Text = "$ 500.00"
        Me.BOTON_500Pesos.UseVisualStyleBackColor = True
        '
        'BOTON_1000Pesos
        '
        Me.BOTON_1000Pesos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTON_1000Pesos.Location = New System.Drawing.Point(358, 102)
        Me.BOTON_1000Pesos.Name = "BOTON_1000Pesos"
        Me.BOTON_1000Pesos.Size = New System.Drawing.Size(164, 53)
        Me.BOTON_1000Pesos.TabIndex = 68
        Me.BOTON_1000Pesos.Text = "$ 1000.00"
        Me.BOTON_1000Pesos.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(432, 158)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 24)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(260, 158)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 24)
        Me.Label14.TabIndex = 66
        Me.Label14.Text = "0"
        '
        'BOTON_200Pesos
        '
        Me.BOTON_200Pesos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTON_200Pesos.Location = New System.Drawing.Point(102, 102)
        Me.BOTON_200Pesos.Name = "BOTON_200Pesos"
        Me.BOTON_200Pesos.Size = New System.Drawing.Size(81, 53)
        Me.BOTON_200Pesos.TabIndex = 65
        Me.BOTON_200Pesos.Text = "$ 200.00"
        Me.BOTON_200Pesos.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(131, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 24)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(47, 158)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 24)
        Me.Label8.TabIndex = 63
        Me.Label8.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(560, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 24)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(501, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 24)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(441, 75)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 24)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(383, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 24)
        Me.Label12.TabIndex = 59
        Me.Label12.Text = "0"
        '
        'BOTON_100Pesos
        '
        Me.BOTON_100Pesos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTON_100Pesos.Location = New System.Drawing.Point(15, 102)
        Me.BOTON_100Pesos.Name = "BOTON_100Pesos"
        Me.BOTON_100Pesos.Size = New System.Drawing.Size(81, 53)
        Me.BOTON_100Pesos.TabIndex = 58
        Me.BOTON_100Pesos.Text = "$ 100.00"
        Me.BOTON_100Pesos.UseVisualStyleBackColor = True
        '
        'BOTON_50Pesos
        '
        Me.BOTON_50Pesos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTON_50Pesos.Location = New System.Drawing.Point(544, 19)
        Me.BOTON_50Pesos.Name = "BOTON_50Pesos"
        Me.BOTON_50Pesos.Size = New System.Drawing.Size(53, 53)
        Me.BOTON_50Pesos.TabIndex = 57
        Me.BOTON_50Pesos.Text = "$ 50.00"
        Me.BOTON_50Pesos.UseVisualStyleBackColor = True
        '
        'Boton_20Pesos
        '
        Me.Boton_20Pesos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Boton_20Pesos.Location = New System.Drawing.Point(485, 19)
        Me.Boton_20Pesos.Name = "Boton_20Pesos"
        Me.Boton_20Pesos.Size = New System.Drawing.Size(53, 53)
        Me.Boton_20Pesos.TabIndex = 56
        Me.Boton_20Pesos.Text = "$ 20.00"
        Me.Boton_20Pesos.UseVisualStyleBackColor = True
        '
        'BOTON_10Pesos
        '
        Me.BOTON_10Pesos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTON_10Pesos.Location = New System.Drawing.Point(426, 19)
        Me.BOTON_10Pesos.Name = "BOTON_10Pesos"
        Me.BOTON_10Pesos.Size = New System.Drawing.Size(53, 53)
        Me.BOTON_10Pesos.TabIndex = 55
        Me.BOTON_10Pesos.Text = "$ 10.00"
        Me.BOTON_10Pesos.UseVisualStyleBackColor = True
        '
        'BOTON_5Pesos
        '
        Me.BOTON_5Pesos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTON_5Pesos.Location = New System.Drawing.Point(367, 19)
        Me.BOTON_5Pesos.Name = "BOTON_5Pesos"
        Me.BOTON_5Pesos.Size = New System.Drawing.Size(53, 53)
        Me.BOTON_5Pesos.TabIndex = 54
        Me.BOTON_5Pesos.Text = "$ 5.00"
        Me.BOTON_5Pesos.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(322, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 24)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(261, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 24)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(203, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 24)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(144, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 24)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(84, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 24)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 24)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "0"
        '
        'BOTON_2Pesos
        '
        Me.BOTON_2Pesos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTON_2Pesos.Location = New System.Drawing.Point(307, 19)
        Me.BOTON_2Pesos.Name = "BOTON_2Pesos"
        Me.BOTON_2Pesos.Size = New System.Drawing.Size(53, 53)
        Me.BOTON_2Pesos.TabIndex = 47
        Me.BOTON_2Pesos.Text = "$ 2.00"
        Me.BOTON_2Pesos.UseVisualStyleBackColor = True
        '
        'BOTON_1Pesos
        '
        Me.BOTON_1Pesos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTON_1Pesos.Location = New System.Drawing.Point(248, 19)
        Me.BOTON_1Pesos.Name = "BOTON_1Pesos"
        Me.BOTON_1Pesos.Size = New System.Drawing.Size(53, 53)
        Me.BOTON_1Pesos.TabIndex = 46
        Me.BOTON_1Pesos.Text = "$ 1.00"
        Me.BOTON_1Pesos.UseVisualStyleBackColor = True
        '
        'BOTON_50Centavos
        '
        Me.BOTON_50Centavos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTON_50Centavos.Location = New System.Drawing.Point(187, 19)
        Me.BOTON_50Centavos.Name = "BOTON_50Centavos"
        Me.BOTON_50Centavos.Size = New System.Drawing.Size(53, 53)
        Me.BOTON_50Centavos.TabIndex = 45
        Me.BOTON_50Centavos.Text = "0.50 c"
        Me.BOTON_50Centavos.UseVisualStyleBackColor = True
        '
        'BOTON_20Centavos
        '
        Me.BOTON_20Centavos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTON_20Centavos.Location = New System.Drawing.Point(128, 19)
        Me.BOTON_20Centavos.Name = "BOTON_20Centavos"
        Me.BOTON_20Centavos.Size = New System.Drawing.Size(53, 53)
        Me.BOTON_20Centavos.TabIndex = 44
        Me.BOTON_20Centavos.Text = "0.20 c"
        Me.BOTON_20Centavos.UseVisualStyleBackColor = True
        '
        'BOTON_10Centavos
        '
        Me.BOTON_10Centavos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTON_10Centavos.Location = New System.Drawing.Point(69, 19)
        Me.BOTON_10Centavos.Name = "BOTON_10Centavos"
        Me.BOTON_10Centavos.Size = New System.Drawing.Size(53, 53)
        Me.BOTON_10Centavos.TabIndex = 43
        Me.BOTON_10Centavos.Text = "0.10 c"
        Me.BOTON_10Centavos.UseVisualStyleBackColor = True
        '
        'BOTON_5Centavos
        '
        Me.BOTON_5Centavos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTON_5Centavos.Location = New System.Drawing.Point(10, 19)
        Me.BOTON_5Centavos.Name = "BOTON_5Centavos"
        Me.BOTON_5Centavos.Size = New System.Drawing.Size(53, 53)
        Me.BOTON_5Centavos.TabIndex = 42
        Me.BOTON_5Centavos.Text = "0.05 c"
        Me.BOTON_5Centavos.UseVisualStyleBackColor = True
        '
        'LABEL_Total
        '
        Me.LABEL_Total.AutoSize = True
        Me.LABEL_Total.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_Total.Location = New System.Drawing.Point(20, 29)
        Me.LABEL_Total.Name = "LABEL_Total"
        Me.LABEL_Total.Size = New System.Drawing.Size(143, 37)
        Me.LABEL_Total.TabIndex = 15
        Me.LABEL_Total.Text = "Total= $"
        '
        'PICTURE_Escapar
        '
        Me.PICTURE_Escapar.Image = My.Resources.Resources.Crystal_Clear_app_desktop_enhancements
        Me.PICTURE_Escapar.Location = New System.Drawing.Point(642, 176)
        Me.PICTURE_Escapar.Name = "PICTURE_Escapar"
        Me.PICTURE_Escapar.Size = New System.Drawing.Size(130, 133)
        Me.PICTURE_Escapar.TabIndex = 11
        Me.PICTURE_Escapar.TabStop = False
        '
        'PICTURE_Aplicar
        '
        Me.PICTURE_Aplicar.Image = My.Resources.Resources.Crystal_Clear_action_apply
        Me.PICTURE_Aplicar.Location = New System.Drawing.Point(642, 11)
        Me.PICTURE_Aplicar.Name = "PICTURE_Aplicar"
        Me.PICTURE_Aplicar.Size = New System.Drawing.Size(130, 133)
        Me.PICTURE_Aplicar.TabIndex = 10
        Me.PICTURE_Aplicar.TabStop = False
        '
        'PagoEfectivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 320)
        Me.Controls.Add(Me.LABEL_Total)
        Me.Controls.Add(Me.FRAME_DesgloseEfectivo)
        Me.Controls.Add(Me.PICTURE_Escapar)
        Me.Controls.Add(Me.PICTURE_Aplicar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LABEL_TotalPagar)
        Me.Controls.Add(Me.LABAL_TotalText)
        Me.Name = "PagoEfectivo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pago en Efectivo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FRAME_DesgloseEfectivo.ResumeLayout(False)
        Me.FRAME_DesgloseEfectivo.PerformLayout()
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LABEL_TotalPagar As System.Windows.Forms.Label
    Friend WithEvents LABAL_TotalText As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Aplicar As System.Windows.Forms.PictureBox
    Friend WithEvents PICTURE_Escapar As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_DesgloseEfectivo As System.Windows.Forms.GroupBox
    Friend WithEvents BOTON_500Pesos As System.Windows.Forms.Button
    Friend WithEvents BOTON_1000Pesos As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BOTON_200Pesos As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BOTON_100Pesos As System.Windows.Forms.Button
    Friend WithEvents BOTON_50Pesos As System.Windows.Forms.Button
    Friend WithEvents Boton_20Pesos As System.Windows.Forms.Button
    Friend WithEvents BOTON_10Pesos As System.Windows.Forms.Button
    Friend WithEvents BOTON_5Pesos As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BOTON_2Pesos As System.Windows.Forms.Button
    Friend WithEvents BOTON_1Pesos As System.Windows.Forms.Button
    Friend WithEvents BOTON_50Centavos As System.Windows.Forms.Button
    Friend WithEvents BOTON_20Centavos As System.Windows.Forms.Button
    Friend WithEvents BOTON_10Centavos As System.Windows.Forms.Button
    Friend WithEvents BOTON_5Centavos As System.Windows.Forms.Button
    Friend WithEvents TEXTBOX_TotalRecibido As System.Windows.Forms.TextBox
    Friend WithEvents LABEL_Recibido As System.Windows.Forms.Label
    Friend WithEvents LABEL_Total As System.Windows.Forms.Label
End Class
