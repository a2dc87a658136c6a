<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PagoTarjeta
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PICTURE_Escapar = New System.Windows.Forms.PictureBox()
        Me.PICTURE_Aplicar = New System.Windows.Forms.PictureBox()
        Me.TEXTBOX_Autorizacion = New System.Windows.Forms.TextBox()
        Me.LABEL_Autorizacion = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TEXTBOX_TotalRecibido = New System.Windows.Forms.TextBox()
        Me.LABEL_Total = New System.Windows.Forms.Label()
        Me.LABEL_TotalPagar = New System.Windows.Forms.Label()
        Me.LABAL_TotalText = New System.Windows.Forms.Label()
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PICTURE_Escapar
        '
        Me.PICTURE_Escapar.Image = My.Resources.Resources.Crystal_Clear_app_desktop_enhancements
        Me.PICTURE_Escapar.Location = New System.Drawing.Point(210, 252)
        Me.PICTURE_Escapar.Name = "PICTURE_Escapar"
        Me.PICTURE_Escapar.Size = New System.Drawing.Size(130, 133)
        Me.PICTURE_Escapar.TabIndex = 13
        Me.PICTURE_Escapar.TabStop = False
        '
        'PICTURE_Aplicar
        '
        Me.PICTURE_Aplicar.Image = My.Resources.Resources.Crystal_Clear_action_apply
        Me.PICTURE_Aplicar.Location = New System.Drawing.Point(28, 252)
        Me.PICTURE_Aplicar.Name = "PICTURE_Aplicar"
        Me.PICTURE_Aplicar.Size = New System.Drawing.Size(130, 133)
        Me.PICTURE_Aplicar.TabIndex = 12
        Me.PICTURE_Aplicar.TabStop = False
        '
        'TEXTBOX_Autorizacion
        '
        Me.TEXTBOX_Autorizacion.Location = New System.Drawing.Point(105, 84)
        Me.TEXTBOX_Autorizacion.Name = "TEXTBOX_Autorizacion"
        Me.TEXTBOX_Autorizacion.Size = New System.Drawing.Size(235, 20)
        Me.TEXTBOX_Autorizacion.TabIndex = 14
        '
        'LABEL_Autorizacion
        '
        Me.LABEL_Autorizacion.AutoSize = True
        Me.LABEL_Autorizacion.Location = New System.Drawing.Point(25, 87)
        Me.LABEL_Autorizacion.Name = "LABEL_Autorizacion"
        Me.LABEL_Autorizacion.Size = New System.Drawing.Size(68, 13)
        Me.LABEL_Autorizacion.TabIndex = 15
        Me.LABEL_Autorizacion.Text = "Autorizacion:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 122)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Monto:"
        '
        'TEXTBOX_TotalRecibido
        '
        Me.TEXTBOX_TotalRecibido.Location = New System.Drawing.Point(105, 119)
        Me.TEXTBOX_TotalRecibido.Name = "TEXTBOX_TotalRecibido"
        Me.TEXTBOX_TotalRecibido.Size = New System.Drawing.Size(235, 20)
        Me.TEXTBOX_TotalRecibido.TabIndex = 16
        '
        'LABEL_Total
        '
        Me.LABEL_Total.AutoSize = True
        Me.LABEL_Total.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_Total.Location = New System.Drawing.Point(35, 25)
        Me.LABEL_Total.Name = "LABEL_Total"
        Me.LABEL_Total.Size = New System.Drawing.Size(143, 37)
        Me.LABEL_Total.TabIndex = 20
        Me.LABEL_Total.Text = "Total= $"
        '
        'LABEL_TotalPagar
        '
        Me.LABEL_TotalPagar.AutoSize = True
        Me.LABEL_TotalPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalPagar.Location = New System.Drawing.Point(226, 178)
        Me.LABEL_TotalPagar.Name = "LABEL_TotalPagar"
        Me.LABEL_TotalPagar.Size = New System.Drawing.Size(84, 37)
        Me.LABEL_TotalPagar.TabIndex = 22
        Me.LABEL_TotalPagar.Text = "0.00"
        '
        'LABAL_TotalText
        '
        Me.LABAL_TotalText.AutoSize = True
        Me.LABAL_TotalText.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABAL_TotalText.Location = New System.Drawing.Point(35, 178)
        Me.LABAL_TotalText.Name = "LABAL_TotalText"
        Me.LABAL_TotalText.Size = New System.Drawing.Size(190, 37)
        Me.LABAL_TotalText.TabIndex = 21
        Me.LABAL_TotalText.Text = "Faltante= $"
        '
        'PagoTarjeta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 416)
        Me.ControlBox = False
        Me.Controls.Add(Me.LABEL_TotalPagar)
        Me.Controls.Add(Me.LABAL_TotalText)
        Me.Controls.Add(Me.LABEL_Total)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TEXTBOX_TotalRecibido)
        Me.Controls.Add(Me.LABEL_Autorizacion)
        Me.Controls.Add(Me.TEXTBOX_Autorizacion)
        Me.Controls.Add(Me.PICTURE_Escapar)
        Me.Controls.Add(Me.PICTURE_Aplicar)
        Me.Name = "PagoTarjeta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PagoTarjeta"
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PICTURE_Escapar As System.Windows.Forms.PictureBox
    Friend WithEvents PICTURE_Aplicar As System.Windows.Forms.PictureBox
    Friend WithEvents TEXTBOX_Autorizacion As System.Windows.Forms.TextBox
    Friend WithEvents LABEL_Autorizacion As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_TotalRecibido As System.Windows.Forms.TextBox
    Friend WithEvents LABEL_Total As System.Windows.Forms.Label
    Friend WithEvents LABEL_TotalPagar As System.Windows.Forms.Label
    Friend WithEvents LABAL_TotalText As System.Windows.Forms.Label
End Class
