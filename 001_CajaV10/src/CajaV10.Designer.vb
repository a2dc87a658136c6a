<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CajaV10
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

    'NOTE: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CajaV10))
        Me.BOTON_LeerCodigos = New System.Windows.Forms.Button
        Me.FRAME_Atiende = New System.Windows.Forms.GroupBox
        Me.LABEL_Atiende = New System.Windows.Forms.Label
        Me.DATAGRID_Preorden = New System.Windows.Forms.DataGridView
        Me.LABEL_TotalPagar = New System.Windows.Forms.Label
        Me.BOTON_CobrarVenta = New System.Windows.Forms.Button
        Me.LABEL_Num = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.FRAME_Cliente = New System.Windows.Forms.GroupBox
        Me.LABEL_Cliente = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.LABEL_TotalCapturados = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.LABEL_FechayHora = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TIMER_FormLoad = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.LABEL_Venta = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.LABEL_MENSAJE = New System.Windows.Forms.Label
        Me.TIMER_RespuestaPaqueteria = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.TIMER_ActCatCliDetalle = New System.Windows.Forms.Timer(Me.components)
        Me.LABEL_DescuentoCliente = New System.Windows.Forms.Label
        Me.LABEL_SubTitulo = New System.Windows.Forms.Label
        Me.LABEL_Titulo = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.PICTURE_Restaurar = New System.Windows.Forms.PictureBox
        Me.PICTURE_Cerrar = New System.Windows.Forms.PictureBox
        Me.PICTURE_BuscarCliente = New System.Windows.Forms.PictureBox
        Me.PICTURE_Minimizar = New System.Windows.Forms.PictureBox
        Me.PICTURE_LogoPV = New System.Windows.Forms.PictureBox
        Me.PICTURE_Nuevo = New System.Windows.Forms.PictureBox
        Me.PICTURE_AbrirVenta = New System.Windows.Forms.PictureBox
        Me.PICTURE_GuardarVenta = New System.Windows.Forms.PictureBox
        Me.PICTURE_Herramientas = New System.Windows.Forms.PictureBox
        Me.PICTURE_BuscarAgente = New System.Windows.Forms.PictureBox
        Me.PICTURE_InfoCliente = New System.Windows.Forms.PictureBox
        Me.PICTURE_Aplicar = New System.Windows.Forms.PictureBox
        Me.PICTURE_Buscar = New System.Windows.Forms.PictureBox
        Me.PICTURE_Escapar = New System.Windows.Forms.PictureBox
        Me.FRAME_Atiende.SuspendLayout()
        CType(Me.DATAGRID_Preorden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.FRAME_Cliente.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.PICTURE_Restaurar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_Cerrar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_BuscarCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_Minimizar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_LogoPV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_Nuevo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_AbrirVenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_GuardarVenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_Herramientas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_BuscarAgente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_InfoCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_Buscar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BOTON_LeerCodigos
        '
        Me.BOTON_LeerCodigos.Location = New System.Drawing.Point(14, 458)
        Me.BOTON_LeerCodigos.Name = "BOTON_LeerCodigos"
        Me.BOTON_LeerCodigos.Size = New System.Drawing.Size(99, 25)
        Me.BOTON_LeerCodigos.TabIndex = 0
        Me.BOTON_LeerCodigos.Text = "LeerCodigos"
        Me.BOTON_LeerCodigos.UseVisualStyleBackColor = True
        Me.BOTON_LeerCodigos.Visible = False
        '
        'FRAME_Atiende
        '
        Me.FRAME_Atiende.Controls.Add(Me.LABEL_Atiende)
        Me.FRAME_Atiende.Controls.Add(Me.PICTURE_BuscarAgente)
        Me.FRAME_Atiende.Location = New System.Drawing.Point(286, 40)
        Me.FRAME_Atiende.Name = "FRAME_Atiende"
        Me.FRAME_Atiende.Size = New System.Drawing.Size(317, 48)
        Me.FRAME_Atiende.TabIndex = 1
        Me.FRAME_Atiende.TabStop = False
        Me.FRAME_Atiende.Text = "Atiende:"
        '
        'LABEL_Atiende
        '
        Me.LABEL_Atiende.AutoSize = True
        Me.LABEL_Atiende.Location = New System.Drawing.Point(6, 19)
        Me.LABEL_Atiende.Name = "LABEL_Atiende"
        Me.LABEL_Atiende.Size = New System.Drawing.Size(64, 13)
        Me.LABEL_Atiende.TabIndex = 0
        Me.LABEL_Atiende.Text = "Buscando..."
        '
        'DATAGRID_Preorden
        '
        Me.DATAGRID_Preorden.AllowUserToAddRows = False
        Me.DATAGRID_Preorden.AllowUserToDeleteRows = False
        Me.DATAGRID_Preorden.BackgroundColor = System.Drawing.Color.White
        Me.DATAGRID_Preorden.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DATAGRID_Preorden.Location = New System.Drawing.Point(3, 175)
        Me.DATAGRID_Preorden.Name = "DATAGRID_Preorden"
        Me.DATAGRID_Preorden.ReadOnly = True
        Me.DATAGRID_Preorden.Size = New System.Drawing.Size(1018, 208)
        Me.DATAGRID_Preorden.TabIndex = 2
        '
        'LABEL_TotalPagar
        '
        Me.LABEL_TotalPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalPagar.Location = New System.Drawing.Point(30, 19)
        Me.LABEL_TotalPagar.Name = "LABEL_TotalPagar"
        Me.LABEL_TotalPagar.Size = New System.Drawing.Size(164, 29)
        Me.LABEL_TotalPagar.TabIndex = 4
        Me.LABEL_TotalPagar.Text = "0.00"
        Me.LABEL_TotalPagar.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BOTON_CobrarVenta
        '
        Me.BOTON_CobrarVenta.Location = New System.Drawing.Point(13, 400)
        Me.BOTON_CobrarVenta.Name = "BOTON_CobrarVenta"
        Me.BOTON_CobrarVenta.Size = New System.Drawing.Size(99, 26)
        Me.BOTON_CobrarVenta.TabIndex = 5
        Me.BOTON_CobrarVenta.Text = "CobrarVenta"
        Me.BOTON_CobrarVenta.UseVisualStyleBackColor = True
        Me.BOTON_CobrarVenta.Visible = False
        '
        'LABEL_Num
        '
        Me.LABEL_Num.AutoSize = True
        Me.LABEL_Num.Location = New System.Drawing.Point(588, 73)
        Me.LABEL_Num.Name = "LABEL_Num"
        Me.LABEL_Num.Size = New System.Drawing.Size(13, 13)
        Me.LABEL_Num.TabIndex = 10
        Me.LABEL_Num.Text = "0"
        Me.LABEL_Num.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PICTURE_Escapar)
        Me.GroupBox1.Location = New System.Drawing.Point(676, 398)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(91, 102)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "[ESC] Salir"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PICTURE_Buscar)
        Me.GroupBox2.Location = New System.Drawing.Point(559, 398)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(113, 102)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "[F9] Buscar SKU"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PICTURE_Herramientas)
        Me.GroupBox3.Location = New System.Drawing.Point(443, 400)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(112, 100)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "[F8] Herramientas"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PICTURE_Aplicar)
        Me.GroupBox4.Location = New System.Drawing.Point(2, 398)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(108, 102)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "[F4] Cobrar Venta"
        '
        'FRAME_Cliente
        '
        Me.FRAME_Cliente.Controls.Add(Me.LABEL_Cliente)
        Me.FRAME_Cliente.Controls.Add(Me.PICTURE_InfoCliente)
        Me.FRAME_Cliente.Location = New System.Drawing.Point(6, 94)
        Me.FRAME_Cliente.Name = "FRAME_Cliente"
        Me.FRAME_Cliente.Size = New System.Drawing.Size(372, 43)
        Me.FRAME_Cliente.TabIndex = 15
        Me.FRAME_Cliente.TabStop = False
        Me.FRAME_Cliente.Text = "Cliente:"
        '
        'LABEL_Cliente
        '
        Me.LABEL_Cliente.AutoSize = True
        Me.LABEL_Cliente.Location = New System.Drawing.Point(6, 19)
        Me.LABEL_Cliente.Name = "LABEL_Cliente"
        Me.LABEL_Cliente.Size = New System.Drawing.Size(64, 13)
        Me.LABEL_Cliente.TabIndex = 0
        Me.LABEL_Cliente.Text = "Buscando..."
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LABEL_TotalCapturados)
        Me.GroupBox5.Location = New System.Drawing.Point(923, 127)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(96, 45)
        Me.GroupBox5.TabIndex = 12
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Articulos:"
        '
        'LABEL_TotalCapturados
        '
        Me.LABEL_TotalCapturados.AutoSize = True
        Me.LABEL_TotalCapturados.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalCapturados.Location = New System.Drawing.Point(6, 16)
        Me.LABEL_TotalCapturados.Name = "LABEL_TotalCapturados"
        Me.LABEL_TotalCapturados.Size = New System.Drawing.Size(19, 20)
        Me.LABEL_TotalCapturados.TabIndex = 29
        Me.LABEL_TotalCapturados.Text = "0"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.PICTURE_GuardarVenta)
        Me.GroupBox6.Location = New System.Drawing.Point(323, 400)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(115, 100)
        Me.GroupBox6.TabIndex = 15
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "[F7] Guardar Venta"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.PICTURE_AbrirVenta)
        Me.GroupBox7.Location = New System.Drawing.Point(226, 399)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(94, 100)
        Me.GroupBox7.TabIndex = 15
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "[F6] Abrir Venta"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.LABEL_FechayHora)
        Me.GroupBox8.Location = New System.Drawing.Point(5, 45)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(150, 40)
        Me.GroupBox8.TabIndex = 17
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Sistema"
        '
        'LABEL_FechayHora
        '
        Me.LABEL_FechayHora.AutoSize = True
        Me.LABEL_FechayHora.Location = New System.Drawing.Point(6, 19)
        Me.LABEL_FechayHora.Name = "LABEL_FechayHora"
        Me.LABEL_FechayHora.Size = New System.Drawing.Size(64, 13)
        Me.LABEL_FechayHora.TabIndex = 0
        Me.LABEL_FechayHora.Text = "Buscando..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(309, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "[F3]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(572, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "[F2]"
        '
        'TIMER_FormLoad
        '
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.LABEL_Venta)
        Me.GroupBox9.Location = New System.Drawing.Point(161, 45)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(119, 40)
        Me.GroupBox9.TabIndex = 18
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Venta"
        '
        'LABEL_Venta
        '
        Me.LABEL_Venta.AutoSize = True
        Me.LABEL_Venta.Location = New System.Drawing.Point(6, 19)
        Me.LABEL_Venta.Name = "LABEL_Venta"
        Me.LABEL_Venta.Size = New System.Drawing.Size(13, 13)
        Me.LABEL_Venta.TabIndex = 0
        Me.LABEL_Venta.Text = "0"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.PICTURE_Nuevo)
        Me.GroupBox10.Location = New System.Drawing.Point(114, 398)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(109, 102)
        Me.GroupBox10.TabIndex = 12
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "[F5] Nueva Venta"
        '
        'LABEL_MENSAJE
        '
        Me.LABEL_MENSAJE.AutoSize = True
        Me.LABEL_MENSAJE.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_MENSAJE.Location = New System.Drawing.Point(6, 178)
        Me.LABEL_MENSAJE.Name = "LABEL_MENSAJE"
        Me.LABEL_MENSAJE.Size = New System.Drawing.Size(687, 55)
        Me.LABEL_MENSAJE.TabIndex = 19
        Me.LABEL_MENSAJE.Text = "Espere un momento porfavor..."
        Me.LABEL_MENSAJE.Visible = False
        '
        'TIMER_RespuestaPaqueteria
        '
        Me.TIMER_RespuestaPaqueteria.Interval = 1000
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(340, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "[F10]"
        '
        'TIMER_ActCatCliDetalle
        '
        '
        'LABEL_DescuentoCliente
        '
        Me.LABEL_DescuentoCliente.AutoSize = True
        Me.LABEL_DescuentoCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_DescuentoCliente.Location = New System.Drawing.Point(698, 146)
        Me.LABEL_DescuentoCliente.Name = "LABEL_DescuentoCliente"
        Me.LABEL_DescuentoCliente.Size = New System.Drawing.Size(200, 16)
        Me.LABEL_DescuentoCliente.TabIndex = 21
        Me.LABEL_DescuentoCliente.Text = "Descuento al cliente del 0%"
        '
        'LABEL_SubTitulo
        '
        Me.LABEL_SubTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.LABEL_SubTitulo.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_SubTitulo.Location = New System.Drawing.Point(569, -1)
        Me.LABEL_SubTitulo.Name = "LABEL_SubTitulo"
        Me.LABEL_SubTitulo.Size = New System.Drawing.Size(356, 32)
        Me.LABEL_SubTitulo.TabIndex = 24
        Me.LABEL_SubTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LABEL_Titulo
        '
        Me.LABEL_Titulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.LABEL_Titulo.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_Titulo.Location = New System.Drawing.Point(39, -1)
        Me.LABEL_Titulo.Name = "LABEL_Titulo"
        Me.LABEL_Titulo.Size = New System.Drawing.Size(535, 32)
        Me.LABEL_Titulo.TabIndex = 23
        Me.LABEL_Titulo.Text = "Punto de Venta"
        Me.LABEL_Titulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label6)
        Me.GroupBox11.Controls.Add(Me.LABEL_TotalPagar)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(812, 496)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(200, 54)
        Me.GroupBox11.TabIndex = 30
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Total"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 29)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "$"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label7)
        Me.GroupBox12.Controls.Add(Me.Label4)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(811, 443)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(200, 54)
        Me.GroupBox12.TabIndex = 31
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Descuentos"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 29)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "$"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(61, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 29)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "0.00"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label8)
        Me.GroupBox13.Controls.Add(Me.Label5)
        Me.GroupBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(810, 389)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(200, 54)
        Me.GroupBox13.TabIndex = 32
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Sub total"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 29)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "$"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(61, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 29)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "0.00"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PICTURE_Restaurar
        '
        Me.PICTURE_Restaurar.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.PICTURE_Restaurar.Location = New System.Drawing.Point(958, -1)
        Me.PICTURE_Restaurar.Name = "PICTURE_Restaurar"
        Me.PICTURE_Restaurar.Size = New System.Drawing.Size(33, 32)
        Me.PICTURE_Restaurar.TabIndex = 27
        Me.PICTURE_Restaurar.TabStop = False
        '
        'PICTURE_Cerrar
        '
        Me.PICTURE_Cerrar.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.PICTURE_Cerrar.Location = New System.Drawing.Point(991, -1)
        Me.PICTURE_Cerrar.Name = "PICTURE_Cerrar"
        Me.PICTURE_Cerrar.Size = New System.Drawing.Size(33, 32)
        Me.PICTURE_Cerrar.TabIndex = 26
        Me.PICTURE_Cerrar.TabStop = False
        '
        'PICTURE_BuscarCliente
        '
        Me.PICTURE_BuscarCliente.Image = My.Resources.Resources.Crystal_Clear_app_xmag
        Me.PICTURE_BuscarCliente.Location = New System.Drawing.Point(305, 104)
        Me.PICTURE_BuscarCliente.Name = "PICTURE_BuscarCliente"
        Me.PICTURE_BuscarCliente.Size = New System.Drawing.Size(32, 32)
        Me.PICTURE_BuscarCliente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_BuscarCliente.TabIndex = 2
        Me.PICTURE_BuscarCliente.TabStop = False
        '
        'PICTURE_Minimizar
        '
        Me.PICTURE_Minimizar.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.PICTURE_Minimizar.Location = New System.Drawing.Point(925, -1)
        Me.PICTURE_Minimizar.Name = "PICTURE_Minimizar"
        Me.PICTURE_Minimizar.Size = New System.Drawing.Size(33, 32)
        Me.PICTURE_Minimizar.TabIndex = 25
        Me.PICTURE_Minimizar.TabStop = False
        '
        'PICTURE_LogoPV
        '
        Me.PICTURE_LogoPV.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.PICTURE_LogoPV.Location = New System.Drawing.Point(1, -1)
        Me.PICTURE_LogoPV.Name = "PICTURE_LogoPV"
        Me.PICTURE_LogoPV.Size = New System.Drawing.Size(38, 32)
        Me.PICTURE_LogoPV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_LogoPV.TabIndex = 22
        Me.PICTURE_LogoPV.TabStop = False
        '
        'PICTURE_Nuevo
        '
        Me.PICTURE_Nuevo.Image = My.Resources.Resources.Crystal_Clear_action_filenew
        Me.PICTURE_Nuevo.Location = New System.Drawing.Point(16, 16)
        Me.PICTURE_Nuevo.Name = "PICTURE_Nuevo"
        Me.PICTURE_Nuevo.Size = New System.Drawing.Size(80, 80)
        Me.PICTURE_Nuevo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Nuevo.TabIndex = 8
        Me.PICTURE_Nuevo.TabStop = False
        '
        'PICTURE_AbrirVenta
        '
        Me.PICTURE_AbrirVenta.Image = My.Resources.Resources.Crystal_Clear_filesystem_folder_grey_open
        Me.PICTURE_AbrirVenta.Location = New System.Drawing.Point(6, 15)
        Me.PICTURE_AbrirVenta.Name = "PICTURE_AbrirVenta"
        Me.PICTURE_AbrirVenta.Size = New System.Drawing.Size(80, 80)
        Me.PICTURE_AbrirVenta.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_AbrirVenta.TabIndex = 7
        Me.PICTURE_AbrirVenta.TabStop = False
        '
        'PICTURE_GuardarVenta
        '
        Me.PICTURE_GuardarVenta.Image = My.Resources.Resources.Crystal_Clear_device_floppy_unmount
        Me.PICTURE_GuardarVenta.Location = New System.Drawing.Point(17, 17)
        Me.PICTURE_GuardarVenta.Name = "PICTURE_GuardarVenta"
        Me.PICTURE_GuardarVenta.Size = New System.Drawing.Size(80, 80)
        Me.PICTURE_GuardarVenta.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_GuardarVenta.TabIndex = 7
        Me.PICTURE_GuardarVenta.TabStop = False
        '
        'PICTURE_Herramientas
        '
        Me.PICTURE_Herramientas.Image = My.Resources.Resources.Crystal_Clear_action_configure
        Me.PICTURE_Herramientas.Location = New System.Drawing.Point(16, 17)
        Me.PICTURE_Herramientas.Name = "PICTURE_Herramientas"
        Me.PICTURE_Herramientas.Size = New System.Drawing.Size(80, 80)
        Me.PICTURE_Herramientas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Herramientas.TabIndex = 9
        Me.PICTURE_Herramientas.TabStop = False
        '
        'PICTURE_BuscarAgente
        '
        Me.PICTURE_BuscarAgente.Image = CType(resources.GetObject("PICTURE_BuscarAgente.Image"), System.Drawing.Image)
        Me.PICTURE_BuscarAgente.Location = New System.Drawing.Point(282, 10)
        Me.PICTURE_BuscarAgente.Name = "PICTURE_BuscarAgente"
        Me.PICTURE_BuscarAgente.Size = New System.Drawing.Size(32, 32)
        Me.PICTURE_BuscarAgente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_BuscarAgente.TabIndex = 19
        Me.PICTURE_BuscarAgente.TabStop = False
        '
        'PICTURE_InfoCliente
        '
        Me.PICTURE_InfoCliente.Image = My.Resources.Resources.Crystal_Clear_mimetype_info
        Me.PICTURE_InfoCliente.Location = New System.Drawing.Point(333, 10)
        Me.PICTURE_InfoCliente.Name = "PICTURE_InfoCliente"
        Me.PICTURE_InfoCliente.Size = New System.Drawing.Size(32, 32)
        Me.PICTURE_InfoCliente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_InfoCliente.TabIndex = 3
        Me.PICTURE_InfoCliente.TabStop = False
        '
        'PICTURE_Aplicar
        '
        Me.PICTURE_Aplicar.Image = My.Resources.Resources.Crystal_Clear_action_apply
        Me.PICTURE_Aplicar.Location = New System.Drawing.Point(14, 17)
        Me.PICTURE_Aplicar.Name = "PICTURE_Aplicar"
        Me.PICTURE_Aplicar.Size = New System.Drawing.Size(80, 80)
        Me.PICTURE_Aplicar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Aplicar.TabIndex = 7
        Me.PICTURE_Aplicar.TabStop = False
        '
        'PICTURE_Buscar
        '
        Me.PICTURE_Buscar.Image = My.Resources.Resources.Crystal_Clear_app_xmag
        Me.PICTURE_Buscar.Location = New System.Drawing.Point(16, 17)
        Me.PICTURE_Buscar.Name = "PICTURE_Buscar"
        Me.PICTURE_Buscar.Size = New System.Drawing.Size(80, 80)
        Me.PICTURE_Buscar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Buscar.TabIndex = 6
        Me.PICTURE_Buscar.TabStop = False
        '
        'PICTURE_Escapar
        '
        Me.PICTURE_Escapar.Image = My.Resources.Resources.Crystal_Clear_app_desktop_enhancements
        Me.PICTURE_Escapar.Location = New System.Drawing.Point(6, 16)
        Me.PICTURE_Escapar.Name = "PICTURE_Escapar"
        Me.PICTURE_Escapar.Size = New System.Drawing.Size(80, 80)
        Me.PICTURE_Escapar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Escapar.TabIndex = 8
        Me.PICTURE_Escapar.TabStop = False
        '
        'CajaV10
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 550)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.PICTURE_Restaurar)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PICTURE_Cerrar)
        Me.Controls.Add(Me.PICTURE_BuscarCliente)
        Me.Controls.Add(Me.LABEL_Titulo)
        Me.Controls.Add(Me.PICTURE_Minimizar)
        Me.Controls.Add(Me.LABEL_DescuentoCliente)
        Me.Controls.Add(Me.PICTURE_LogoPV)
        Me.Controls.Add(Me.LABEL_SubTitulo)
        Me.Controls.Add(Me.LABEL_MENSAJE)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.FRAME_Atiende)
        Me.Controls.Add(Me.FRAME_Cliente)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LABEL_Num)
        Me.Controls.Add(Me.BOTON_CobrarVenta)
        Me.Controls.Add(Me.DATAGRID_Preorden)
        Me.Controls.Add(Me.BOTON_LeerCodigos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "CajaV10"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FRAME_Atiende.ResumeLayout(False)
        Me.FRAME_Atiende.PerformLayout()
        CType(Me.DATAGRID_Preorden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.FRAME_Cliente.ResumeLayout(False)
        Me.FRAME_Cliente.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        CType(Me.PICTURE_Restaurar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_Cerrar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_BuscarCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_Minimizar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_LogoPV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_Nuevo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_AbrirVenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_GuardarVenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_Herramientas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_BuscarAgente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_InfoCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_Buscar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BOTON_LeerCodigos As System.Windows.Forms.Button
    Friend WithEvents FRAME_Atiende As System.Windows.Forms.GroupBox
    Friend WithEvents LABEL_Atiende As System.Windows.Forms.Label
    Friend WithEvents DATAGRID_Preorden As System.Windows.Forms.DataGridView
    Friend WithEvents LABEL_TotalPagar As System.Windows.Forms.Label
    Friend WithEvents BOTON_CobrarVenta As System.Windows.Forms.Button
    Friend WithEvents PICTURE_Aplicar As System.Windows.Forms.PictureBox
    Friend WithEvents PICTURE_Buscar As System.Windows.Forms.PictureBox
    Friend WithEvents PICTURE_Herramientas As System.Windows.Forms.PictureBox
    Friend WithEvents PICTURE_Escapar As System.Windows.Forms.PictureBox
    Friend WithEvents LABEL_Num As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents FRAME_Cliente As System.Windows.Forms.GroupBox
    Friend WithEvents LABEL_Cliente As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_GuardarVenta As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_AbrirVenta As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents LABEL_FechayHora As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PICTURE_BuscarCliente As System.Windows.Forms.PictureBox
    Friend WithEvents PICTURE_BuscarAgente As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TIMER_FormLoad As System.Windows.Forms.Timer
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents LABEL_Venta As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Nuevo As System.Windows.Forms.PictureBox
    Friend WithEvents LABEL_MENSAJE As System.Windows.Forms.Label
    Friend WithEvents TIMER_RespuestaPaqueteria As System.Windows.Forms.Timer
    Friend WithEvents PICTURE_InfoCliente As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TIMER_ActCatCliDetalle As System.Windows.Forms.Timer
    Friend WithEvents LABEL_DescuentoCliente As System.Windows.Forms.Label
    Private WithEvents PICTURE_Restaurar As System.Windows.Forms.PictureBox
    Private WithEvents PICTURE_Cerrar As System.Windows.Forms.PictureBox
    Private WithEvents PICTURE_Minimizar As System.Windows.Forms.PictureBox
    Private WithEvents LABEL_SubTitulo As System.Windows.Forms.Label
    Private WithEvents LABEL_Titulo As System.Windows.Forms.Label
    Private WithEvents PICTURE_LogoPV As System.Windows.Forms.PictureBox
    Friend WithEvents LABEL_TotalCapturados As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
