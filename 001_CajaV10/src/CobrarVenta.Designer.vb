<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CobrarVenta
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
        Me.components = New System.ComponentModel.Container()
        Me.FRAME_PagoEfectivo = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Efectivo = New System.Windows.Forms.PictureBox()
        Me.PICTURE_ManoCobra = New System.Windows.Forms.PictureBox()
        Me.FRAME_PagoTarjeta = New System.Windows.Forms.GroupBox()
        Me.PICTURE_PagoTarjeta = New System.Windows.Forms.PictureBox()
        Me.FRAME_OtraForma = New System.Windows.Forms.GroupBox()
        Me.PICTURE_BuscarOtraForma = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Escapar = New System.Windows.Forms.PictureBox()
        Me.TIMER_Cerrar = New System.Windows.Forms.Timer(Me.components)
        Me.DATAGRID_FormasPago = New System.Windows.Forms.DataGridView()
        Me.FRAME_Cobrar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Aplicar = New System.Windows.Forms.PictureBox()
        Me.LABEL_TotalVenta = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FRAME_Detalle = New System.Windows.Forms.GroupBox()
        Me.LABEL_TotalCambio = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LABEL_TotalAbonado = New System.Windows.Forms.Label()
        Me.LABAL_TotalText = New System.Windows.Forms.Label()
        Me.LABEL_AbonadoTitulo = New System.Windows.Forms.Label()
        Me.LABEL_TotalPagar = New System.Windows.Forms.Label()
        Me.LABEL_TotalPagado = New System.Windows.Forms.Label()
        Me.LABAL_TotalVentaText = New System.Windows.Forms.Label()
        Me.FRAME_PagoEfectivo.SuspendLayout()
        CType(Me.PICTURE_Efectivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_ManoCobra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_PagoTarjeta.SuspendLayout()
        CType(Me.PICTURE_PagoTarjeta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_OtraForma.SuspendLayout()
        CType(Me.PICTURE_BuscarOtraForma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DATAGRID_FormasPago, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_Cobrar.SuspendLayout()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_Detalle.SuspendLayout()
        Me.SuspendLayout()
        '
        'FRAME_PagoEfectivo
        '
        Me.FRAME_PagoEfectivo.Controls.Add(Me.PICTURE_Efectivo)
        Me.FRAME_PagoEfectivo.Controls.Add(Me.PICTURE_ManoCobra)
        Me.FRAME_PagoEfectivo.Location = New System.Drawing.Point(155, 331)
        Me.FRAME_PagoEfectivo.Name = "FRAME_PagoEfectivo"
        Me.FRAME_PagoEfectivo.Size = New System.Drawing.Size(152, 169)
        Me.FRAME_PagoEfectivo.TabIndex = 12
        Me.FRAME_PagoEfectivo.TabStop = False
        Me.FRAME_PagoEfectivo.Text = "[F5] Pago en Efectivo"
        '
        'PICTURE_Efectivo
        '
        Me.PICTURE_Efectivo.Image = Global.CajaV10.My.Resources.Resources.dinero1
        Me.PICTURE_Efectivo.Location = New System.Drawing.Point(20, 31)
        Me.PICTURE_Efectivo.Name = "PICTURE_Efectivo"
        Me.PICTURE_Efectivo.Size = New System.Drawing.Size(114, 82)
        Me.PICTURE_Efectivo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Efectivo.TabIndex = 11
        Me.PICTURE_Efectivo.TabStop = False
        '
        'PICTURE_ManoCobra
        '
        Me.PICTURE_ManoCobra.Image = Global.CajaV10.My.Resources.Resources.Crystal_Clear_action_share
        Me.PICTURE_ManoCobra.Location = New System.Drawing.Point(13, 24)
        Me.PICTURE_ManoCobra.Name = "PICTURE_ManoCobra"
        Me.PICTURE_ManoCobra.Size = New System.Drawing.Size(130, 133)
        Me.PICTURE_ManoCobra.TabIndex = 10
        Me.PICTURE_ManoCobra.TabStop = False
        '
        'FRAME_PagoTarjeta
        '
        Me.FRAME_PagoTarjeta.Controls.Add(Me.PICTURE_PagoTarjeta)
        Me.FRAME_PagoTarjeta.Location = New System.Drawing.Point(312, 331)
        Me.FRAME_PagoTarjeta.Name = "FRAME_PagoTarjeta"
        Me.FRAME_PagoTarjeta.Size = New System.Drawing.Size(152, 169)
        Me.FRAME_PagoTarjeta.TabIndex = 13
        Me.FRAME_PagoTarjeta.TabStop = False
        Me.FRAME_PagoTarjeta.Text = "[F6] Pago con Tarjeta"
        '
        'PICTURE_PagoTarjeta
        '
        Me.PICTURE_PagoTarjeta.Image = Global.CajaV10.My.Resources.Resources.consejo_para_controlar_tu_gasto_en_compras_12_png_1253964887
        Me.PICTURE_PagoTarjeta.Location = New System.Drawing.Point(0, 24)
        Me.PICTURE_PagoTarjeta.Name = "PICTURE_PagoTarjeta"
        Me.PICTURE_PagoTarjeta.Size = New System.Drawing.Size(165, 133)
        Me.PICTURE_PagoTarjeta.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_PagoTarjeta.TabIndex = 11
        Me.PICTURE_PagoTarjeta.TabStop = False
        '
        'FRAME_OtraForma
        '
        Me.FRAME_OtraForma.Controls.Add(Me.PICTURE_BuscarOtraForma)
        Me.FRAME_OtraForma.Location = New System.Drawing.Point(469, 331)
        Me.FRAME_OtraForma.Name = "FRAME_OtraForma"
        Me.FRAME_OtraForma.Size = New System.Drawing.Size(152, 169)
        Me.FRAME_OtraForma.TabIndex = 14
        Me.FRAME_OtraForma.TabStop = False
        Me.FRAME_OtraForma.Text = "[F7] Otra Forma"
        '
        'PICTURE_BuscarOtraForma
        '
        Me.PICTURE_BuscarOtraForma.Image = Global.CajaV10.My.Resources.Resources.Crystal_Clear_app_help_index
        Me.PICTURE_BuscarOtraForma.Location = New System.Drawing.Point(13, 24)
        Me.PICTURE_BuscarOtraForma.Name = "PICTURE_BuscarOtraForma"
        Me.PICTURE_BuscarOtraForma.Size = New System.Drawing.Size(130, 133)
        Me.PICTURE_BuscarOtraForma.TabIndex = 12
        Me.PICTURE_BuscarOtraForma.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PICTURE_Escapar)
        Me.GroupBox4.Location = New System.Drawing.Point(625, 331)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(152, 169)
        Me.GroupBox4.TabIndex = 15
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "[ESC] Regresar sin Cobrar"
        '
        'PICTURE_Escapar
        '
        Me.PICTURE_Escapar.Image = Global.CajaV10.My.Resources.Resources.Crystal_Clear_app_desktop_enhancements
        Me.PICTURE_Escapar.Location = New System.Drawing.Point(6, 24)
        Me.PICTURE_Escapar.Name = "PICTURE_Escapar"
        Me.PICTURE_Escapar.Size = New System.Drawing.Size(130, 133)
        Me.PICTURE_Escapar.TabIndex = 8
        Me.PICTURE_Escapar.TabStop = False
        '
        'TIMER_Cerrar
        '
        '
        'DATAGRID_FormasPago
        '
        Me.DATAGRID_FormasPago.AllowUserToAddRows = False
        Me.DATAGRID_FormasPago.AllowUserToDeleteRows = False
        Me.DATAGRID_FormasPago.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DATAGRID_FormasPago.Location = New System.Drawing.Point(389, 12)
        Me.DATAGRID_FormasPago.Name = "DATAGRID_FormasPago"
        Me.DATAGRID_FormasPago.ReadOnly = True
        Me.DATAGRID_FormasPago.Size = New System.Drawing.Size(388, 289)
        Me.DATAGRID_FormasPago.TabIndex = 21
        '
        'FRAME_Cobrar
        '
        Me.FRAME_Cobrar.Controls.Add(Me.PICTURE_Aplicar)
        Me.FRAME_Cobrar.Location = New System.Drawing.Point(7, 331)
        Me.FRAME_Cobrar.Name = "FRAME_Cobrar"
        Me.FRAME_Cobrar.Size = New System.Drawing.Size(144, 169)
        Me.FRAME_Cobrar.TabIndex = 22
        Me.FRAME_Cobrar.TabStop = False
        Me.FRAME_Cobrar.Text = "[F4] Cobrar"
        '
        'PICTURE_Aplicar
        '
        Me.PICTURE_Aplicar.Image = Global.CajaV10.My.Resources.Resources.Crystal_Clear_action_apply
        Me.PICTURE_Aplicar.Location = New System.Drawing.Point(6, 19)
        Me.PICTURE_Aplicar.Name = "PICTURE_Aplicar"
        Me.PICTURE_Aplicar.Size = New System.Drawing.Size(130, 133)
        Me.PICTURE_Aplicar.TabIndex = 11
        Me.PICTURE_Aplicar.TabStop = False
        '
        'LABEL_TotalVenta
        '
        Me.LABEL_TotalVenta.AutoSize = True
        Me.LABEL_TotalVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalVenta.Location = New System.Drawing.Point(193, 24)
        Me.LABEL_TotalVenta.Name = "LABEL_TotalVenta"
        Me.LABEL_TotalVenta.Size = New System.Drawing.Size(84, 37)
        Me.LABEL_TotalVenta.TabIndex = 24
        Me.LABEL_TotalVenta.Text = "0.00"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(-1, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(205, 37)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Total Vta= $"
        '
        'FRAME_Detalle
        '
        Me.FRAME_Detalle.Controls.Add(Me.LABEL_TotalCambio)
        Me.FRAME_Detalle.Controls.Add(Me.Label2)
        Me.FRAME_Detalle.Controls.Add(Me.LABEL_TotalAbonado)
        Me.FRAME_Detalle.Controls.Add(Me.LABAL_TotalText)
        Me.FRAME_Detalle.Controls.Add(Me.LABEL_AbonadoTitulo)
        Me.FRAME_Detalle.Controls.Add(Me.LABEL_TotalPagar)
        Me.FRAME_Detalle.Controls.Add(Me.LABEL_TotalPagado)
        Me.FRAME_Detalle.Controls.Add(Me.LABAL_TotalVentaText)
        Me.FRAME_Detalle.Location = New System.Drawing.Point(1, 74)
        Me.FRAME_Detalle.Name = "FRAME_Detalle"
        Me.FRAME_Detalle.Size = New System.Drawing.Size(387, 227)
        Me.FRAME_Detalle.TabIndex = 25
        Me.FRAME_Detalle.TabStop = False
        Me.FRAME_Detalle.Text = "Detalle:"
        '
        'LABEL_TotalCambio
        '
        Me.LABEL_TotalCambio.AutoSize = True
        Me.LABEL_TotalCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalCambio.Location = New System.Drawing.Point(193, 123)
        Me.LABEL_TotalCambio.Name = "LABEL_TotalCambio"
        Me.LABEL_TotalCambio.Size = New System.Drawing.Size(84, 37)
        Me.LABEL_TotalCambio.TabIndex = 33
        Me.LABEL_TotalCambio.Text = "0.00"
        Me.LABEL_TotalCambio.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(-1, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(203, 37)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Abonado= $"
        Me.Label2.Visible = False
        '
        'LABEL_TotalAbonado
        '
        Me.LABEL_TotalAbonado.AutoSize = True
        Me.LABEL_TotalAbonado.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalAbonado.Location = New System.Drawing.Point(192, 171)
        Me.LABEL_TotalAbonado.Name = "LABEL_TotalAbonado"
        Me.LABEL_TotalAbonado.Size = New System.Drawing.Size(84, 37)
        Me.LABEL_TotalAbonado.TabIndex = 31
        Me.LABEL_TotalAbonado.Text = "0.00"
        '
        'LABAL_TotalText
        '
        Me.LABAL_TotalText.AutoSize = True
        Me.LABAL_TotalText.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABAL_TotalText.Location = New System.Drawing.Point(11, 19)
        Me.LABAL_TotalText.Name = "LABAL_TotalText"
        Me.LABAL_TotalText.Size = New System.Drawing.Size(186, 37)
        Me.LABAL_TotalText.TabIndex = 26
        Me.LABAL_TotalText.Text = "a Pagar= $"
        '
        'LABEL_AbonadoTitulo
        '
        Me.LABEL_AbonadoTitulo.AutoSize = True
        Me.LABEL_AbonadoTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_AbonadoTitulo.Location = New System.Drawing.Point(-2, 171)
        Me.LABEL_AbonadoTitulo.Name = "LABEL_AbonadoTitulo"
        Me.LABEL_AbonadoTitulo.Size = New System.Drawing.Size(203, 37)
        Me.LABEL_AbonadoTitulo.TabIndex = 30
        Me.LABEL_AbonadoTitulo.Text = "Abonado= $"
        '
        'LABEL_TotalPagar
        '
        Me.LABEL_TotalPagar.AutoSize = True
        Me.LABEL_TotalPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalPagar.Location = New System.Drawing.Point(193, 19)
        Me.LABEL_TotalPagar.Name = "LABEL_TotalPagar"
        Me.LABEL_TotalPagar.Size = New System.Drawing.Size(84, 37)
        Me.LABEL_TotalPagar.TabIndex = 27
        Me.LABEL_TotalPagar.Text = "0.00"
        '
        'LABEL_TotalPagado
        '
        Me.LABEL_TotalPagado.AutoSize = True
        Me.LABEL_TotalPagado.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalPagado.Location = New System.Drawing.Point(193, 74)
        Me.LABEL_TotalPagado.Name = "LABEL_TotalPagado"
        Me.LABEL_TotalPagado.Size = New System.Drawing.Size(84, 37)
        Me.LABEL_TotalPagado.TabIndex = 29
        Me.LABEL_TotalPagado.Text = "0.00"
        '
        'LABAL_TotalVentaText
        '
        Me.LABAL_TotalVentaText.AutoSize = True
        Me.LABAL_TotalVentaText.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABAL_TotalVentaText.Location = New System.Drawing.Point(11, 74)
        Me.LABAL_TotalVentaText.Name = "LABAL_TotalVentaText"
        Me.LABAL_TotalVentaText.Size = New System.Drawing.Size(183, 37)
        Me.LABAL_TotalVentaText.TabIndex = 28
        Me.LABAL_TotalVentaText.Text = "Pagado= $"
        '
        'CobrarVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 512)
        Me.ControlBox = False
        Me.Controls.Add(Me.FRAME_Detalle)
        Me.Controls.Add(Me.LABEL_TotalVenta)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.FRAME_Cobrar)
        Me.Controls.Add(Me.DATAGRID_FormasPago)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.FRAME_OtraForma)
        Me.Controls.Add(Me.FRAME_PagoTarjeta)
        Me.Controls.Add(Me.FRAME_PagoEfectivo)
        Me.Name = "CobrarVenta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CobrarVenta"
        Me.FRAME_PagoEfectivo.ResumeLayout(False)
        CType(Me.PICTURE_Efectivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_ManoCobra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_PagoTarjeta.ResumeLayout(False)
        CType(Me.PICTURE_PagoTarjeta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_OtraForma.ResumeLayout(False)
        CType(Me.PICTURE_BuscarOtraForma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DATAGRID_FormasPago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Cobrar.ResumeLayout(False)
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Detalle.ResumeLayout(False)
        Me.FRAME_Detalle.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FRAME_PagoEfectivo As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Efectivo As System.Windows.Forms.PictureBox
    Friend WithEvents PICTURE_ManoCobra As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_PagoTarjeta As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_PagoTarjeta As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_OtraForma As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_BuscarOtraForma As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Escapar As System.Windows.Forms.PictureBox
    Friend WithEvents TIMER_Cerrar As System.Windows.Forms.Timer
    Friend WithEvents DATAGRID_FormasPago As System.Windows.Forms.DataGridView
    Friend WithEvents FRAME_Cobrar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Aplicar As System.Windows.Forms.PictureBox
    Friend WithEvents LABEL_TotalVenta As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FRAME_Detalle As System.Windows.Forms.GroupBox
    Friend WithEvents LABEL_TotalAbonado As System.Windows.Forms.Label
    Friend WithEvents LABAL_TotalText As System.Windows.Forms.Label
    Friend WithEvents LABEL_AbonadoTitulo As System.Windows.Forms.Label
    Friend WithEvents LABEL_TotalPagar As System.Windows.Forms.Label
    Friend WithEvents LABEL_TotalPagado As System.Windows.Forms.Label
    Friend WithEvents LABAL_TotalVentaText As System.Windows.Forms.Label
    Friend WithEvents LABEL_TotalCambio As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
