<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormaPago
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LABEL_TituloFormaPago = New System.Windows.Forms.Label()
        Me.LABEL_Total = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_TotalRecibido = New System.Windows.Forms.TextBox()
        Me.LABEL_Recibido = New System.Windows.Forms.Label()
        Me.LABEL_TotalPagar = New System.Windows.Forms.Label()
        Me.TEXTBOX_Moneda = New System.Windows.Forms.TextBox()
        Me.FRAME_Moneda = New System.Windows.Forms.GroupBox()
        Me.FRAME_TipoCambio = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_TipoCambio = New System.Windows.Forms.TextBox()
        Me.DATAGRID_Cuentas = New System.Windows.Forms.DataGridView()
        Me.LABAL_TotalText = New System.Windows.Forms.Label()
        Me.FRAME_Monto = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Monto = New System.Windows.Forms.TextBox()
        Me.FRAME_Descripcion = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Descripcion = New System.Windows.Forms.TextBox()
        Me.FRAME_Banco = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Banco = New System.Windows.Forms.TextBox()
        Me.FRAME_Numero = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Numero = New System.Windows.Forms.TextBox()
        Me.FRAME_ClaveCliente = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_ClaveCliente = New System.Windows.Forms.TextBox()
        Me.FRAME_Cliente = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Cliente = New System.Windows.Forms.TextBox()
        Me.FRAME_Autorizacion = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Autorización = New System.Windows.Forms.TextBox()
        Me.FRAME_Promocion = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Promocion = New System.Windows.Forms.TextBox()
        Me.FRAME_ClaveOperador = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_ClaveOperador = New System.Windows.Forms.TextBox()
        Me.FRAME_Referencia = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Referencia = New System.Windows.Forms.TextBox()
        Me.FRAME_Aplicar = New System.Windows.Forms.GroupBox()
        Me.FRAME_Salir = New System.Windows.Forms.GroupBox()
        Me.FRAME_ConexionExterna = New System.Windows.Forms.GroupBox()
        Me.FRAME_NombreCuenta = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_NombreCuenta = New System.Windows.Forms.TextBox()
        Me.FRAME_Cuenta = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Cuenta = New System.Windows.Forms.TextBox()
        Me.FRAME_Descuento = New System.Windows.Forms.GroupBox()
        Me.CHECK_Descuento = New System.Windows.Forms.CheckBox()
        Me.TIMER_EsperaConexion = New System.Windows.Forms.Timer(Me.components)
        Me.PICTURE_ConexionExterna = New System.Windows.Forms.PictureBox()
        Me.PICTURE_Escapar = New System.Windows.Forms.PictureBox()
        Me.PICTURE_Aplicar = New System.Windows.Forms.PictureBox()
        Me.PICTURE_FormaPago = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FRAME_Moneda.SuspendLayout()
        Me.FRAME_TipoCambio.SuspendLayout()
        CType(Me.DATAGRID_Cuentas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_Monto.SuspendLayout()
        Me.FRAME_Descripcion.SuspendLayout()
        Me.FRAME_Banco.SuspendLayout()
        Me.FRAME_Numero.SuspendLayout()
        Me.FRAME_ClaveCliente.SuspendLayout()
        Me.FRAME_Cliente.SuspendLayout()
        Me.FRAME_Autorizacion.SuspendLayout()
        Me.FRAME_Promocion.SuspendLayout()
        Me.FRAME_ClaveOperador.SuspendLayout()
        Me.FRAME_Referencia.SuspendLayout()
        Me.FRAME_Aplicar.SuspendLayout()
        Me.FRAME_Salir.SuspendLayout()
        Me.FRAME_ConexionExterna.SuspendLayout()
        Me.FRAME_NombreCuenta.SuspendLayout()
        Me.FRAME_Cuenta.SuspendLayout()
        Me.FRAME_Descuento.SuspendLayout()
        CType(Me.PICTURE_ConexionExterna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_FormaPago, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PICTURE_FormaPago)
        Me.GroupBox1.Controls.Add(Me.LABEL_TituloFormaPago)
        Me.GroupBox1.Location = New System.Drawing.Point(594, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(160, 153)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pago Con:"
        '
        'LABEL_TituloFormaPago
        '
        Me.LABEL_TituloFormaPago.AutoSize = True
        Me.LABEL_TituloFormaPago.Location = New System.Drawing.Point(6, 16)
        Me.LABEL_TituloFormaPago.Name = "LABEL_TituloFormaPago"
        Me.LABEL_TituloFormaPago.Size = New System.Drawing.Size(58, 13)
        Me.LABEL_TituloFormaPago.TabIndex = 0
        Me.LABEL_TituloFormaPago.Text = "Buscado..."
        '
        'LABEL_Total
        '
        Me.LABEL_Total.AutoSize = True
        Me.LABEL_Total.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_Total.Location = New System.Drawing.Point(12, 150)
        Me.LABEL_Total.Name = "LABEL_Total"
        Me.LABEL_Total.Size = New System.Drawing.Size(242, 37)
        Me.LABEL_Total.TabIndex = 21
        Me.LABEL_Total.Text = "Total Venta= $"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TEXTBOX_TotalRecibido)
        Me.GroupBox2.Controls.Add(Me.LABEL_Recibido)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(459, 92)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cantidad Recibida"
        '
        'TEXTBOX_TotalRecibido
        '
        Me.TEXTBOX_TotalRecibido.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TEXTBOX_TotalRecibido.Location = New System.Drawing.Point(207, 28)
        Me.TEXTBOX_TotalRecibido.Name = "TEXTBOX_TotalRecibido"
        Me.TEXTBOX_TotalRecibido.Size = New System.Drawing.Size(240, 44)
        Me.TEXTBOX_TotalRecibido.TabIndex = 1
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
        'LABEL_TotalPagar
        '
        Me.LABEL_TotalPagar.AutoSize = True
        Me.LABEL_TotalPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalPagar.Location = New System.Drawing.Point(209, 9)
        Me.LABEL_TotalPagar.Name = "LABEL_TotalPagar"
        Me.LABEL_TotalPagar.Size = New System.Drawing.Size(84, 37)
        Me.LABEL_TotalPagar.TabIndex = 17
        Me.LABEL_TotalPagar.Text = "0.00"
        '
        'TEXTBOX_Moneda
        '
        Me.TEXTBOX_Moneda.Location = New System.Drawing.Point(6, 16)
        Me.TEXTBOX_Moneda.Name = "TEXTBOX_Moneda"
        Me.TEXTBOX_Moneda.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_Moneda.TabIndex = 11
        '
        'FRAME_Moneda
        '
        Me.FRAME_Moneda.Controls.Add(Me.TEXTBOX_Moneda)
        Me.FRAME_Moneda.Location = New System.Drawing.Point(19, 353)
        Me.FRAME_Moneda.Name = "FRAME_Moneda"
        Me.FRAME_Moneda.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_Moneda.TabIndex = 23
        Me.FRAME_Moneda.TabStop = False
        Me.FRAME_Moneda.Text = "Moneda:"
        '
        'FRAME_TipoCambio
        '
        Me.FRAME_TipoCambio.Controls.Add(Me.TEXTBOX_TipoCambio)
        Me.FRAME_TipoCambio.Location = New System.Drawing.Point(180, 353)
        Me.FRAME_TipoCambio.Name = "FRAME_TipoCambio"
        Me.FRAME_TipoCambio.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_TipoCambio.TabIndex = 24
        Me.FRAME_TipoCambio.TabStop = False
        Me.FRAME_TipoCambio.Text = "Tipo de Cambio:"
        '
        'TEXTBOX_TipoCambio
        '
        Me.TEXTBOX_TipoCambio.Location = New System.Drawing.Point(5, 16)
        Me.TEXTBOX_TipoCambio.Name = "TEXTBOX_TipoCambio"
        Me.TEXTBOX_TipoCambio.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_TipoCambio.TabIndex = 12
        '
        'DATAGRID_Cuentas
        '
        Me.DATAGRID_Cuentas.AllowUserToAddRows = False
        Me.DATAGRID_Cuentas.AllowUserToDeleteRows = False
        Me.DATAGRID_Cuentas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DATAGRID_Cuentas.Location = New System.Drawing.Point(12, 459)
        Me.DATAGRID_Cuentas.Name = "DATAGRID_Cuentas"
        Me.DATAGRID_Cuentas.ReadOnly = True
        Me.DATAGRID_Cuentas.Size = New System.Drawing.Size(766, 96)
        Me.DATAGRID_Cuentas.TabIndex = 26
        '
        'LABAL_TotalText
        '
        Me.LABAL_TotalText.AutoSize = True
        Me.LABAL_TotalText.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABAL_TotalText.Location = New System.Drawing.Point(15, 8)
        Me.LABAL_TotalText.Name = "LABAL_TotalText"
        Me.LABAL_TotalText.Size = New System.Drawing.Size(190, 37)
        Me.LABAL_TotalText.TabIndex = 16
        Me.LABAL_TotalText.Text = "Faltante= $"
        '
        'FRAME_Monto
        '
        Me.FRAME_Monto.Controls.Add(Me.TEXTBOX_Monto)
        Me.FRAME_Monto.Location = New System.Drawing.Point(342, 353)
        Me.FRAME_Monto.Name = "FRAME_Monto"
        Me.FRAME_Monto.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_Monto.TabIndex = 25
        Me.FRAME_Monto.TabStop = False
        Me.FRAME_Monto.Text = "Monto:"
        '
        'TEXTBOX_Monto
        '
        Me.TEXTBOX_Monto.Location = New System.Drawing.Point(5, 16)
        Me.TEXTBOX_Monto.Name = "TEXTBOX_Monto"
        Me.TEXTBOX_Monto.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_Monto.TabIndex = 13
        '
        'FRAME_Descripcion
        '
        Me.FRAME_Descripcion.Controls.Add(Me.TEXTBOX_Descripcion)
        Me.FRAME_Descripcion.Location = New System.Drawing.Point(19, 245)
        Me.FRAME_Descripcion.Name = "FRAME_Descripcion"
        Me.FRAME_Descripcion.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_Descripcion.TabIndex = 17
        Me.FRAME_Descripcion.TabStop = False
        Me.FRAME_Descripcion.Text = "Descripción:"
        '
        'TEXTBOX_Descripcion
        '
        Me.TEXTBOX_Descripcion.Location = New System.Drawing.Point(5, 16)
        Me.TEXTBOX_Descripcion.Name = "TEXTBOX_Descripcion"
        Me.TEXTBOX_Descripcion.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_Descripcion.TabIndex = 5
        '
        'FRAME_Banco
        '
        Me.FRAME_Banco.Controls.Add(Me.TEXTBOX_Banco)
        Me.FRAME_Banco.Location = New System.Drawing.Point(180, 245)
        Me.FRAME_Banco.Name = "FRAME_Banco"
        Me.FRAME_Banco.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_Banco.TabIndex = 18
        Me.FRAME_Banco.TabStop = False
        Me.FRAME_Banco.Text = "Banco:"
        '
        'TEXTBOX_Banco
        '
        Me.TEXTBOX_Banco.Location = New System.Drawing.Point(5, 16)
        Me.TEXTBOX_Banco.Name = "TEXTBOX_Banco"
        Me.TEXTBOX_Banco.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_Banco.TabIndex = 6
        '
        'FRAME_Numero
        '
        Me.FRAME_Numero.Controls.Add(Me.TEXTBOX_Numero)
        Me.FRAME_Numero.Location = New System.Drawing.Point(341, 193)
        Me.FRAME_Numero.Name = "FRAME_Numero"
        Me.FRAME_Numero.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_Numero.TabIndex = 16
        Me.FRAME_Numero.TabStop = False
        Me.FRAME_Numero.Text = "Numero:"
        '
        'TEXTBOX_Numero
        '
        Me.TEXTBOX_Numero.Location = New System.Drawing.Point(5, 16)
        Me.TEXTBOX_Numero.Name = "TEXTBOX_Numero"
        Me.TEXTBOX_Numero.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_Numero.TabIndex = 4
        '
        'FRAME_ClaveCliente
        '
        Me.FRAME_ClaveCliente.Controls.Add(Me.TEXTBOX_ClaveCliente)
        Me.FRAME_ClaveCliente.Location = New System.Drawing.Point(180, 297)
        Me.FRAME_ClaveCliente.Name = "FRAME_ClaveCliente"
        Me.FRAME_ClaveCliente.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_ClaveCliente.TabIndex = 21
        Me.FRAME_ClaveCliente.TabStop = False
        Me.FRAME_ClaveCliente.Text = "Clave Cliente:"
        '
        'TEXTBOX_ClaveCliente
        '
        Me.TEXTBOX_ClaveCliente.Location = New System.Drawing.Point(5, 16)
        Me.TEXTBOX_ClaveCliente.Name = "TEXTBOX_ClaveCliente"
        Me.TEXTBOX_ClaveCliente.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_ClaveCliente.TabIndex = 9
        '
        'FRAME_Cliente
        '
        Me.FRAME_Cliente.Controls.Add(Me.TEXTBOX_Cliente)
        Me.FRAME_Cliente.Location = New System.Drawing.Point(19, 297)
        Me.FRAME_Cliente.Name = "FRAME_Cliente"
        Me.FRAME_Cliente.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_Cliente.TabIndex = 20
        Me.FRAME_Cliente.TabStop = False
        Me.FRAME_Cliente.Text = "Cliente:"
        '
        'TEXTBOX_Cliente
        '
        Me.TEXTBOX_Cliente.Location = New System.Drawing.Point(5, 16)
        Me.TEXTBOX_Cliente.Name = "TEXTBOX_Cliente"
        Me.TEXTBOX_Cliente.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_Cliente.TabIndex = 8
        '
        'FRAME_Autorizacion
        '
        Me.FRAME_Autorizacion.Controls.Add(Me.TEXTBOX_Autorización)
        Me.FRAME_Autorizacion.Location = New System.Drawing.Point(19, 193)
        Me.FRAME_Autorizacion.Name = "FRAME_Autorizacion"
        Me.FRAME_Autorizacion.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_Autorizacion.TabIndex = 14
        Me.FRAME_Autorizacion.TabStop = False
        Me.FRAME_Autorizacion.Text = "Autorización:"
        '
        'TEXTBOX_Autorización
        '
        Me.TEXTBOX_Autorización.Location = New System.Drawing.Point(5, 16)
        Me.TEXTBOX_Autorización.Name = "TEXTBOX_Autorización"
        Me.TEXTBOX_Autorización.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_Autorización.TabIndex = 2
        '
        'FRAME_Promocion
        '
        Me.FRAME_Promocion.Controls.Add(Me.TEXTBOX_Promocion)
        Me.FRAME_Promocion.Location = New System.Drawing.Point(341, 245)
        Me.FRAME_Promocion.Name = "FRAME_Promocion"
        Me.FRAME_Promocion.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_Promocion.TabIndex = 19
        Me.FRAME_Promocion.TabStop = False
        Me.FRAME_Promocion.Text = "Promocion:"
        '
        'TEXTBOX_Promocion
        '
        Me.TEXTBOX_Promocion.Location = New System.Drawing.Point(5, 16)
        Me.TEXTBOX_Promocion.Name = "TEXTBOX_Promocion"
        Me.TEXTBOX_Promocion.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_Promocion.TabIndex = 7
        '
        'FRAME_ClaveOperador
        '
        Me.FRAME_ClaveOperador.Controls.Add(Me.TEXTBOX_ClaveOperador)
        Me.FRAME_ClaveOperador.Location = New System.Drawing.Point(342, 297)
        Me.FRAME_ClaveOperador.Name = "FRAME_ClaveOperador"
        Me.FRAME_ClaveOperador.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_ClaveOperador.TabIndex = 22
        Me.FRAME_ClaveOperador.TabStop = False
        Me.FRAME_ClaveOperador.Text = "Clave Operador:"
        '
        'TEXTBOX_ClaveOperador
        '
        Me.TEXTBOX_ClaveOperador.Location = New System.Drawing.Point(5, 16)
        Me.TEXTBOX_ClaveOperador.Name = "TEXTBOX_ClaveOperador"
        Me.TEXTBOX_ClaveOperador.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_ClaveOperador.TabIndex = 10
        '
        'FRAME_Referencia
        '
        Me.FRAME_Referencia.Controls.Add(Me.TEXTBOX_Referencia)
        Me.FRAME_Referencia.Location = New System.Drawing.Point(180, 193)
        Me.FRAME_Referencia.Name = "FRAME_Referencia"
        Me.FRAME_Referencia.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_Referencia.TabIndex = 15
        Me.FRAME_Referencia.TabStop = False
        Me.FRAME_Referencia.Text = "Referencia:"
        '
        'TEXTBOX_Referencia
        '
        Me.TEXTBOX_Referencia.Location = New System.Drawing.Point(5, 16)
        Me.TEXTBOX_Referencia.Name = "TEXTBOX_Referencia"
        Me.TEXTBOX_Referencia.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_Referencia.TabIndex = 3
        '
        'FRAME_Aplicar
        '
        Me.FRAME_Aplicar.Controls.Add(Me.PICTURE_Aplicar)
        Me.FRAME_Aplicar.Location = New System.Drawing.Point(550, 166)
        Me.FRAME_Aplicar.Name = "FRAME_Aplicar"
        Me.FRAME_Aplicar.Size = New System.Drawing.Size(108, 123)
        Me.FRAME_Aplicar.TabIndex = 30
        Me.FRAME_Aplicar.TabStop = False
        Me.FRAME_Aplicar.Text = "[F4] Aplicar"
        '
        'FRAME_Salir
        '
        Me.FRAME_Salir.Controls.Add(Me.PICTURE_Escapar)
        Me.FRAME_Salir.Location = New System.Drawing.Point(664, 166)
        Me.FRAME_Salir.Name = "FRAME_Salir"
        Me.FRAME_Salir.Size = New System.Drawing.Size(108, 123)
        Me.FRAME_Salir.TabIndex = 31
        Me.FRAME_Salir.TabStop = False
        Me.FRAME_Salir.Text = "[ESC] Salir"
        '
        'FRAME_ConexionExterna
        '
        Me.FRAME_ConexionExterna.Controls.Add(Me.PICTURE_ConexionExterna)
        Me.FRAME_ConexionExterna.Location = New System.Drawing.Point(550, 293)
        Me.FRAME_ConexionExterna.Name = "FRAME_ConexionExterna"
        Me.FRAME_ConexionExterna.Size = New System.Drawing.Size(126, 123)
        Me.FRAME_ConexionExterna.TabIndex = 32
        Me.FRAME_ConexionExterna.TabStop = False
        Me.FRAME_ConexionExterna.Text = "[F5] ConexionExterna"
        '
        'FRAME_NombreCuenta
        '
        Me.FRAME_NombreCuenta.Controls.Add(Me.TEXTBOX_NombreCuenta)
        Me.FRAME_NombreCuenta.Location = New System.Drawing.Point(180, 405)
        Me.FRAME_NombreCuenta.Name = "FRAME_NombreCuenta"
        Me.FRAME_NombreCuenta.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_NombreCuenta.TabIndex = 34
        Me.FRAME_NombreCuenta.TabStop = False
        Me.FRAME_NombreCuenta.Text = "NombreCuenta:"
        '
        'TEXTBOX_NombreCuenta
        '
        Me.TEXTBOX_NombreCuenta.Location = New System.Drawing.Point(5, 16)
        Me.TEXTBOX_NombreCuenta.Name = "TEXTBOX_NombreCuenta"
        Me.TEXTBOX_NombreCuenta.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_NombreCuenta.TabIndex = 12
        '
        'FRAME_Cuenta
        '
        Me.FRAME_Cuenta.Controls.Add(Me.TEXTBOX_Cuenta)
        Me.FRAME_Cuenta.Location = New System.Drawing.Point(19, 405)
        Me.FRAME_Cuenta.Name = "FRAME_Cuenta"
        Me.FRAME_Cuenta.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_Cuenta.TabIndex = 33
        Me.FRAME_Cuenta.TabStop = False
        Me.FRAME_Cuenta.Text = "Cuenta:"
        '
        'TEXTBOX_Cuenta
        '
        Me.TEXTBOX_Cuenta.Location = New System.Drawing.Point(6, 16)
        Me.TEXTBOX_Cuenta.Name = "TEXTBOX_Cuenta"
        Me.TEXTBOX_Cuenta.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_Cuenta.TabIndex = 11
        '
        'FRAME_Descuento
        '
        Me.FRAME_Descuento.Controls.Add(Me.CHECK_Descuento)
        Me.FRAME_Descuento.Location = New System.Drawing.Point(341, 405)
        Me.FRAME_Descuento.Name = "FRAME_Descuento"
        Me.FRAME_Descuento.Size = New System.Drawing.Size(160, 46)
        Me.FRAME_Descuento.TabIndex = 35
        Me.FRAME_Descuento.TabStop = False
        Me.FRAME_Descuento.Text = "Descuento"
        '
        'CHECK_Descuento
        '
        Me.CHECK_Descuento.AutoSize = True
        Me.CHECK_Descuento.Location = New System.Drawing.Point(13, 19)
        Me.CHECK_Descuento.Name = "CHECK_Descuento"
        Me.CHECK_Descuento.Size = New System.Drawing.Size(142, 17)
        Me.CHECK_Descuento.TabIndex = 0
        Me.CHECK_Descuento.Text = "Aplicar como Descuento"
        Me.CHECK_Descuento.UseVisualStyleBackColor = True
        '
        'TIMER_EsperaConexion
        '
        Me.TIMER_EsperaConexion.Interval = 1000
        '
        'PICTURE_ConexionExterna
        '
        Me.PICTURE_ConexionExterna.Image = My.Resources.Crystal_Clear_app_Internet_Connection_Tools
        Me.PICTURE_ConexionExterna.Location = New System.Drawing.Point(14, 19)
        Me.PICTURE_ConexionExterna.Name = "PICTURE_ConexionExterna"
        Me.PICTURE_ConexionExterna.Size = New System.Drawing.Size(96, 96)
        Me.PICTURE_ConexionExterna.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_ConexionExterna.TabIndex = 19
        Me.PICTURE_ConexionExterna.TabStop = False
        '
        'PICTURE_Escapar
        '
        Me.PICTURE_Escapar.Image = My.Resources.Crystal_Clear_app_desktop_enhancements
        Me.PICTURE_Escapar.Location = New System.Drawing.Point(6, 19)
        Me.PICTURE_Escapar.Name = "PICTURE_Escapar"
        Me.PICTURE_Escapar.Size = New System.Drawing.Size(96, 96)
        Me.PICTURE_Escapar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Escapar.TabIndex = 20
        Me.PICTURE_Escapar.TabStop = False
        '
        'PICTURE_Aplicar
        '
        Me.PICTURE_Aplicar.Image = My.Resources.Crystal_Clear_action_apply
        Me.PICTURE_Aplicar.Location = New System.Drawing.Point(7, 18)
        Me.PICTURE_Aplicar.Name = "PICTURE_Aplicar"
        Me.PICTURE_Aplicar.Size = New System.Drawing.Size(96, 96)
        Me.PICTURE_Aplicar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Aplicar.TabIndex = 19
        Me.PICTURE_Aplicar.TabStop = False
        '
        'PICTURE_FormaPago
        '
        Me.PICTURE_FormaPago.Image = My.Resources.consejo_para_controlar_tu_gasto_en_compras_12_png_1253964887
        Me.PICTURE_FormaPago.Location = New System.Drawing.Point(6, 32)
        Me.PICTURE_FormaPago.Name = "PICTURE_FormaPago"
        Me.PICTURE_FormaPago.Size = New System.Drawing.Size(149, 117)
        Me.PICTURE_FormaPago.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_FormaPago.TabIndex = 11
        Me.PICTURE_FormaPago.TabStop = False
        '
        'FormaPago
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.ControlBox = False
        Me.Controls.Add(Me.FRAME_Descuento)
        Me.Controls.Add(Me.FRAME_NombreCuenta)
        Me.Controls.Add(Me.FRAME_Cuenta)
        Me.Controls.Add(Me.FRAME_ConexionExterna)
        Me.Controls.Add(Me.FRAME_Salir)
        Me.Controls.Add(Me.FRAME_Aplicar)
        Me.Controls.Add(Me.FRAME_Promocion)
        Me.Controls.Add(Me.FRAME_Cliente)
        Me.Controls.Add(Me.FRAME_ClaveCliente)
        Me.Controls.Add(Me.FRAME_ClaveOperador)
        Me.Controls.Add(Me.FRAME_Referencia)
        Me.Controls.Add(Me.FRAME_Autorizacion)
        Me.Controls.Add(Me.FRAME_Numero)
        Me.Controls.Add(Me.FRAME_Banco)
        Me.Controls.Add(Me.FRAME_Descripcion)
        Me.Controls.Add(Me.FRAME_Monto)
        Me.Controls.Add(Me.DATAGRID_Cuentas)
        Me.Controls.Add(Me.FRAME_TipoCambio)
        Me.Controls.Add(Me.FRAME_Moneda)
        Me.Controls.Add(Me.LABEL_Total)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LABEL_TotalPagar)
        Me.Controls.Add(Me.LABAL_TotalText)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FormaPago"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Forma de Pago"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.FRAME_Moneda.ResumeLayout(False)
        Me.FRAME_Moneda.PerformLayout()
        Me.FRAME_TipoCambio.ResumeLayout(False)
        Me.FRAME_TipoCambio.PerformLayout()
        CType(Me.DATAGRID_Cuentas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Monto.ResumeLayout(False)
        Me.FRAME_Monto.PerformLayout()
        Me.FRAME_Descripcion.ResumeLayout(False)
        Me.FRAME_Descripcion.PerformLayout()
        Me.FRAME_Banco.ResumeLayout(False)
        Me.FRAME_Banco.PerformLayout()
        Me.FRAME_Numero.ResumeLayout(False)
        Me.FRAME_Numero.PerformLayout()
        Me.FRAME_ClaveCliente.ResumeLayout(False)
        Me.FRAME_ClaveCliente.PerformLayout()
        Me.FRAME_Cliente.ResumeLayout(False)
        Me.FRAME_Cliente.PerformLayout()
        Me.FRAME_Autorizacion.ResumeLayout(False)
        Me.FRAME_Autorizacion.PerformLayout()
        Me.FRAME_Promocion.ResumeLayout(False)
        Me.FRAME_Promocion.PerformLayout()
        Me.FRAME_ClaveOperador.ResumeLayout(False)
        Me.FRAME_ClaveOperador.PerformLayout()
        Me.FRAME_Referencia.ResumeLayout(False)
        Me.FRAME_Referencia.PerformLayout()
        Me.FRAME_Aplicar.ResumeLayout(False)
        Me.FRAME_Salir.ResumeLayout(False)
        Me.FRAME_ConexionExterna.ResumeLayout(False)
        Me.FRAME_NombreCuenta.ResumeLayout(False)
        Me.FRAME_NombreCuenta.PerformLayout()
        Me.FRAME_Cuenta.ResumeLayout(False)
        Me.FRAME_Cuenta.PerformLayout()
        Me.FRAME_Descuento.ResumeLayout(False)
        Me.FRAME_Descuento.PerformLayout()
        CType(Me.PICTURE_ConexionExterna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_FormaPago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_FormaPago As System.Windows.Forms.PictureBox
    Friend WithEvents LABEL_Total As System.Windows.Forms.Label
    Friend WithEvents PICTURE_Escapar As System.Windows.Forms.PictureBox
    Friend WithEvents PICTURE_Aplicar As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_TotalRecibido As System.Windows.Forms.TextBox
    Friend WithEvents LABEL_Recibido As System.Windows.Forms.Label
    Friend WithEvents LABEL_TotalPagar As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_Moneda As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Moneda As System.Windows.Forms.GroupBox
    Friend WithEvents FRAME_TipoCambio As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_TipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents DATAGRID_Cuentas As System.Windows.Forms.DataGridView
    Friend WithEvents LABAL_TotalText As System.Windows.Forms.Label
    Friend WithEvents FRAME_Monto As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Monto As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Descripcion As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Descripcion As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Banco As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Banco As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Numero As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Numero As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_ClaveCliente As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_ClaveCliente As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Cliente As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Cliente As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Autorizacion As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Autorización As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Promocion As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Promocion As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_ClaveOperador As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_ClaveOperador As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Referencia As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Referencia As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Aplicar As System.Windows.Forms.GroupBox
    Friend WithEvents FRAME_Salir As System.Windows.Forms.GroupBox
    Friend WithEvents LABEL_TituloFormaPago As System.Windows.Forms.Label
    Friend WithEvents FRAME_ConexionExterna As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_ConexionExterna As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_NombreCuenta As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_NombreCuenta As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Cuenta As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Cuenta As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Descuento As System.Windows.Forms.GroupBox
    Friend WithEvents CHECK_Descuento As System.Windows.Forms.CheckBox
    Friend WithEvents TIMER_EsperaConexion As System.Windows.Forms.Timer
End Class
