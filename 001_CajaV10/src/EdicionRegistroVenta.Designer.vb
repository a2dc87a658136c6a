<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EdicionRegistroVenta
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
        Me.FRAME_SKU = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_SKU = New System.Windows.Forms.TextBox()
        Me.FRAME_Cantidad = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Cantidad = New System.Windows.Forms.TextBox()
        Me.FRAME_Descripcion = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Descripcion = New System.Windows.Forms.TextBox()
        Me.FRAME_Precio = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Precio = New System.Windows.Forms.TextBox()
        Me.FRAME_Importe = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Importe = New System.Windows.Forms.TextBox()
        Me.FRAME_Cancelar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Cancelar = New System.Windows.Forms.PictureBox()
        Me.FRAME_Imprimir = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Eliminar = New System.Windows.Forms.PictureBox()
        Me.FRAME_Aplicar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Aplicar = New System.Windows.Forms.PictureBox()
        Me.FRAME_Resta1 = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Resta1 = New System.Windows.Forms.PictureBox()
        Me.FRAME_Suma1 = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Suma1 = New System.Windows.Forms.PictureBox()
        Me.FRAME_PrecioFinal = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_PrecioFinal = New System.Windows.Forms.TextBox()
        Me.FRAME_SKU.SuspendLayout()
        Me.FRAME_Cantidad.SuspendLayout()
        Me.FRAME_Descripcion.SuspendLayout()
        Me.FRAME_Precio.SuspendLayout()
        Me.FRAME_Importe.SuspendLayout()
        Me.FRAME_Cancelar.SuspendLayout()
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_Imprimir.SuspendLayout()
        CType(Me.PICTURE_Eliminar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_Aplicar.SuspendLayout()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_Resta1.SuspendLayout()
        CType(Me.PICTURE_Resta1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_Suma1.SuspendLayout()
        CType(Me.PICTURE_Suma1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_PrecioFinal.SuspendLayout()
        Me.SuspendLayout()
        '
        'FRAME_SKU
        '
        Me.FRAME_SKU.Controls.Add(Me.TEXTBOX_SKU)
        Me.FRAME_SKU.Location = New System.Drawing.Point(2, 90)
        Me.FRAME_SKU.Name = "FRAME_SKU"
        Me.FRAME_SKU.Size = New System.Drawing.Size(91, 49)
        Me.FRAME_SKU.TabIndex = 0
        Me.FRAME_SKU.TabStop = False
        Me.FRAME_SKU.Text = "SKU"
        '
        'TEXTBOX_SKU
        '
        Me.TEXTBOX_SKU.Location = New System.Drawing.Point(5, 20)
        Me.TEXTBOX_SKU.Name = "TEXTBOX_SKU"
        Me.TEXTBOX_SKU.ReadOnly = True
        Me.TEXTBOX_SKU.Size = New System.Drawing.Size(82, 20)
        Me.TEXTBOX_SKU.TabIndex = 0
        '
        'FRAME_Cantidad
        '
        Me.FRAME_Cantidad.Controls.Add(Me.TEXTBOX_Cantidad)
        Me.FRAME_Cantidad.Location = New System.Drawing.Point(94, 90)
        Me.FRAME_Cantidad.Name = "FRAME_Cantidad"
        Me.FRAME_Cantidad.Size = New System.Drawing.Size(97, 49)
        Me.FRAME_Cantidad.TabIndex = 1
        Me.FRAME_Cantidad.TabStop = False
        Me.FRAME_Cantidad.Text = "CANTIDAD [F6]"
        '
        'TEXTBOX_Cantidad
        '
        Me.TEXTBOX_Cantidad.Location = New System.Drawing.Point(5, 20)
        Me.TEXTBOX_Cantidad.Name = "TEXTBOX_Cantidad"
        Me.TEXTBOX_Cantidad.Size = New System.Drawing.Size(86, 20)
        Me.TEXTBOX_Cantidad.TabIndex = 0
        '
        'FRAME_Descripcion
        '
        Me.FRAME_Descripcion.Controls.Add(Me.TEXTBOX_Descripcion)
        Me.FRAME_Descripcion.Location = New System.Drawing.Point(192, 90)
        Me.FRAME_Descripcion.Name = "FRAME_Descripcion"
        Me.FRAME_Descripcion.Size = New System.Drawing.Size(279, 49)
        Me.FRAME_Descripcion.TabIndex = 2
        Me.FRAME_Descripcion.TabStop = False
        Me.FRAME_Descripcion.Text = "DESCRIPCION"
        '
        'TEXTBOX_Descripcion
        '
        Me.TEXTBOX_Descripcion.Location = New System.Drawing.Point(5, 20)
        Me.TEXTBOX_Descripcion.Name = "TEXTBOX_Descripcion"
        Me.TEXTBOX_Descripcion.ReadOnly = True
        Me.TEXTBOX_Descripcion.Size = New System.Drawing.Size(268, 20)
        Me.TEXTBOX_Descripcion.TabIndex = 0
        '
        'FRAME_Precio
        '
        Me.FRAME_Precio.Controls.Add(Me.TEXTBOX_Precio)
        Me.FRAME_Precio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRAME_Precio.Location = New System.Drawing.Point(471, 90)
        Me.FRAME_Precio.Name = "FRAME_Precio"
        Me.FRAME_Precio.Size = New System.Drawing.Size(118, 49)
        Me.FRAME_Precio.TabIndex = 2
        Me.FRAME_Precio.TabStop = False
        Me.FRAME_Precio.Text = "PRECIO NORMAL"
        '
        'TEXTBOX_Precio
        '
        Me.TEXTBOX_Precio.Location = New System.Drawing.Point(5, 20)
        Me.TEXTBOX_Precio.Name = "TEXTBOX_Precio"
        Me.TEXTBOX_Precio.ReadOnly = True
        Me.TEXTBOX_Precio.Size = New System.Drawing.Size(107, 20)
        Me.TEXTBOX_Precio.TabIndex = 0
        '
        'FRAME_Importe
        '
        Me.FRAME_Importe.Controls.Add(Me.TEXTBOX_Importe)
        Me.FRAME_Importe.Location = New System.Drawing.Point(688, 90)
        Me.FRAME_Importe.Name = "FRAME_Importe"
        Me.FRAME_Importe.Size = New System.Drawing.Size(92, 49)
        Me.FRAME_Importe.TabIndex = 3
        Me.FRAME_Importe.TabStop = False
        Me.FRAME_Importe.Text = "IMPORTE"
        '
        'TEXTBOX_Importe
        '
        Me.TEXTBOX_Importe.Location = New System.Drawing.Point(5, 20)
        Me.TEXTBOX_Importe.Name = "TEXTBOX_Importe"
        Me.TEXTBOX_Importe.ReadOnly = True
        Me.TEXTBOX_Importe.Size = New System.Drawing.Size(83, 20)
        Me.TEXTBOX_Importe.TabIndex = 0
        '
        'FRAME_Cancelar
        '
        Me.FRAME_Cancelar.Controls.Add(Me.PICTURE_Cancelar)
        Me.FRAME_Cancelar.Location = New System.Drawing.Point(654, 152)
        Me.FRAME_Cancelar.Name = "FRAME_Cancelar"
        Me.FRAME_Cancelar.Size = New System.Drawing.Size(91, 89)
        Me.FRAME_Cancelar.TabIndex = 8
        Me.FRAME_Cancelar.TabStop = False
        Me.FRAME_Cancelar.Text = "[ESC] Salir"
        '
        'PICTURE_Cancelar
        '
        Me.PICTURE_Cancelar.Image = My.Resources.Resources.Crystal_Clear_app_desktop_enhancements
        Me.PICTURE_Cancelar.Location = New System.Drawing.Point(12, 16)
        Me.PICTURE_Cancelar.Name = "PICTURE_Cancelar"
        Me.PICTURE_Cancelar.Size = New System.Drawing.Size(64, 64)
        Me.PICTURE_Cancelar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Cancelar.TabIndex = 4
        Me.PICTURE_Cancelar.TabStop = False
        '
        'FRAME_Imprimir
        '
        Me.FRAME_Imprimir.Controls.Add(Me.PICTURE_Eliminar)
        Me.FRAME_Imprimir.Location = New System.Drawing.Point(550, 152)
        Me.FRAME_Imprimir.Name = "FRAME_Imprimir"
        Me.FRAME_Imprimir.Size = New System.Drawing.Size(96, 89)
        Me.FRAME_Imprimir.TabIndex = 7
        Me.FRAME_Imprimir.TabStop = False
        Me.FRAME_Imprimir.Text = "[SUPR] Eliminar"
        '
        'PICTURE_Eliminar
        '
        Me.PICTURE_Eliminar.Image = My.Resources.Resources.Crystal_Clear_action_button_cancel
        Me.PICTURE_Eliminar.Location = New System.Drawing.Point(17, 16)
        Me.PICTURE_Eliminar.Name = "PICTURE_Eliminar"
        Me.PICTURE_Eliminar.Size = New System.Drawing.Size(64, 64)
        Me.PICTURE_Eliminar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Eliminar.TabIndex = 3
        Me.PICTURE_Eliminar.TabStop = False
        '
        'FRAME_Aplicar
        '
        Me.FRAME_Aplicar.Controls.Add(Me.PICTURE_Aplicar)
        Me.FRAME_Aplicar.Location = New System.Drawing.Point(447, 152)
        Me.FRAME_Aplicar.Name = "FRAME_Aplicar"
        Me.FRAME_Aplicar.Size = New System.Drawing.Size(96, 89)
        Me.FRAME_Aplicar.TabIndex = 8
        Me.FRAME_Aplicar.TabStop = False
        Me.FRAME_Aplicar.Text = "[ENT] Aplicar"
        '
        'PICTURE_Aplicar
        '
        Me.PICTURE_Aplicar.Image = My.Resources.Resources.Crystal_Clear_action_apply
        Me.PICTURE_Aplicar.Location = New System.Drawing.Point(16, 16)
        Me.PICTURE_Aplicar.Name = "PICTURE_Aplicar"
        Me.PICTURE_Aplicar.Size = New System.Drawing.Size(64, 64)
        Me.PICTURE_Aplicar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Aplicar.TabIndex = 3
        Me.PICTURE_Aplicar.TabStop = False
        '
        'FRAME_Resta1
        '
        Me.FRAME_Resta1.Controls.Add(Me.PICTURE_Resta1)
        Me.FRAME_Resta1.Location = New System.Drawing.Point(107, 152)
        Me.FRAME_Resta1.Name = "FRAME_Resta1"
        Me.FRAME_Resta1.Size = New System.Drawing.Size(70, 73)
        Me.FRAME_Resta1.TabIndex = 9
        Me.FRAME_Resta1.TabStop = False
        Me.FRAME_Resta1.Text = "[-] Resta 1"
        '
        'PICTURE_Resta1
        '
        Me.PICTURE_Resta1.Image = My.Resources.Resources.Crystal_Clear_action_edit_remove
        Me.PICTURE_Resta1.Location = New System.Drawing.Point(10, 18)
        Me.PICTURE_Resta1.Name = "PICTURE_Resta1"
        Me.PICTURE_Resta1.Size = New System.Drawing.Size(48, 48)
        Me.PICTURE_Resta1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Resta1.TabIndex = 3
        Me.PICTURE_Resta1.TabStop = False
        '
        'FRAME_Suma1
        '
        Me.FRAME_Suma1.Controls.Add(Me.PICTURE_Suma1)
        Me.FRAME_Suma1.Location = New System.Drawing.Point(103, 4)
        Me.FRAME_Suma1.Name = "FRAME_Suma1"
        Me.FRAME_Suma1.Size = New System.Drawing.Size(79, 73)
        Me.FRAME_Suma1.TabIndex = 10
        Me.FRAME_Suma1.TabStop = False
        Me.FRAME_Suma1.Text = "[+] Suma 1"
        '
        'PICTURE_Suma1
        '
        Me.PICTURE_Suma1.Image = My.Resources.Resources.Crystal_Clear_action_edit_add
        Me.PICTURE_Suma1.Location = New System.Drawing.Point(16, 18)
        Me.PICTURE_Suma1.Name = "PICTURE_Suma1"
        Me.PICTURE_Suma1.Size = New System.Drawing.Size(48, 48)
        Me.PICTURE_Suma1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Suma1.TabIndex = 3
        Me.PICTURE_Suma1.TabStop = False
        '
        'FRAME_PrecioFinal
        '
        Me.FRAME_PrecioFinal.Controls.Add(Me.TEXTBOX_PrecioFinal)
        Me.FRAME_PrecioFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRAME_PrecioFinal.Location = New System.Drawing.Point(589, 90)
        Me.FRAME_PrecioFinal.Name = "FRAME_PrecioFinal"
        Me.FRAME_PrecioFinal.Size = New System.Drawing.Size(98, 49)
        Me.FRAME_PrecioFinal.TabIndex = 4
        Me.FRAME_PrecioFinal.TabStop = False
        Me.FRAME_PrecioFinal.Text = "PRECIO_FINAL"
        '
        'TEXTBOX_PrecioFinal
        '
        Me.TEXTBOX_PrecioFinal.Location = New System.Drawing.Point(5, 20)
        Me.TEXTBOX_PrecioFinal.Name = "TEXTBOX_PrecioFinal"
        Me.TEXTBOX_PrecioFinal.ReadOnly = True
        Me.TEXTBOX_PrecioFinal.Size = New System.Drawing.Size(88, 20)
        Me.TEXTBOX_PrecioFinal.TabIndex = 0
        '
        'EdicionRegistroVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 249)
        Me.ControlBox = False
        Me.Controls.Add(Me.FRAME_PrecioFinal)
        Me.Controls.Add(Me.FRAME_Suma1)
        Me.Controls.Add(Me.FRAME_Resta1)
        Me.Controls.Add(Me.FRAME_Aplicar)
        Me.Controls.Add(Me.FRAME_Cancelar)
        Me.Controls.Add(Me.FRAME_Imprimir)
        Me.Controls.Add(Me.FRAME_Importe)
        Me.Controls.Add(Me.FRAME_Precio)
        Me.Controls.Add(Me.FRAME_Descripcion)
        Me.Controls.Add(Me.FRAME_Cantidad)
        Me.Controls.Add(Me.FRAME_SKU)
        Me.Name = "EdicionRegistroVenta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EdicionRegistroVenta"
        Me.FRAME_SKU.ResumeLayout(False)
        Me.FRAME_SKU.PerformLayout()
        Me.FRAME_Cantidad.ResumeLayout(False)
        Me.FRAME_Cantidad.PerformLayout()
        Me.FRAME_Descripcion.ResumeLayout(False)
        Me.FRAME_Descripcion.PerformLayout()
        Me.FRAME_Precio.ResumeLayout(False)
        Me.FRAME_Precio.PerformLayout()
        Me.FRAME_Importe.ResumeLayout(False)
        Me.FRAME_Importe.PerformLayout()
        Me.FRAME_Cancelar.ResumeLayout(False)
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Imprimir.ResumeLayout(False)
        CType(Me.PICTURE_Eliminar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Aplicar.ResumeLayout(False)
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Resta1.ResumeLayout(False)
        CType(Me.PICTURE_Resta1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Suma1.ResumeLayout(False)
        CType(Me.PICTURE_Suma1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_PrecioFinal.ResumeLayout(False)
        Me.FRAME_PrecioFinal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FRAME_SKU As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_SKU As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Cantidad As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Cantidad As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Descripcion As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Descripcion As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Precio As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Precio As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Importe As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Importe As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Cancelar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Cancelar As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_Imprimir As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Eliminar As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_Aplicar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Aplicar As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_Resta1 As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Resta1 As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_Suma1 As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Suma1 As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_PrecioFinal As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_PrecioFinal As System.Windows.Forms.TextBox
End Class
