<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProductoNuevo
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Descripcion = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_UnidadMedida = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Precio = New System.Windows.Forms.TextBox()
        Me.BOTON_Aplicar = New System.Windows.Forms.Button()
        Me.BOTON_Cancelar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TEXTBOX_Descripcion)
        Me.GroupBox1.Location = New System.Drawing.Point(44, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(394, 73)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Descripción"
        '
        'TEXTBOX_Descripcion
        '
        Me.TEXTBOX_Descripcion.Location = New System.Drawing.Point(11, 33)
        Me.TEXTBOX_Descripcion.Name = "TEXTBOX_Descripcion"
        Me.TEXTBOX_Descripcion.Size = New System.Drawing.Size(374, 26)
        Me.TEXTBOX_Descripcion.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TEXTBOX_UnidadMedida)
        Me.GroupBox2.Location = New System.Drawing.Point(444, 31)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(231, 73)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Unidad de Medida (ej. PZA)"
        '
        'TEXTBOX_UnidadMedida
        '
        Me.TEXTBOX_UnidadMedida.Location = New System.Drawing.Point(11, 33)
        Me.TEXTBOX_UnidadMedida.Name = "TEXTBOX_UnidadMedida"
        Me.TEXTBOX_UnidadMedida.Size = New System.Drawing.Size(207, 26)
        Me.TEXTBOX_UnidadMedida.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TEXTBOX_Precio)
        Me.GroupBox3.Location = New System.Drawing.Point(681, 31)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(126, 73)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Precio"
        '
        'TEXTBOX_Precio
        '
        Me.TEXTBOX_Precio.Location = New System.Drawing.Point(11, 33)
        Me.TEXTBOX_Precio.Name = "TEXTBOX_Precio"
        Me.TEXTBOX_Precio.Size = New System.Drawing.Size(102, 26)
        Me.TEXTBOX_Precio.TabIndex = 0
        '
        'BOTON_Aplicar
        '
        Me.BOTON_Aplicar.Location = New System.Drawing.Point(444, 115)
        Me.BOTON_Aplicar.Name = "BOTON_Aplicar"
        Me.BOTON_Aplicar.Size = New System.Drawing.Size(163, 49)
        Me.BOTON_Aplicar.TabIndex = 3
        Me.BOTON_Aplicar.Text = "Aplicar"
        Me.BOTON_Aplicar.UseVisualStyleBackColor = True
        '
        'BOTON_Cancelar
        '
        Me.BOTON_Cancelar.Location = New System.Drawing.Point(644, 115)
        Me.BOTON_Cancelar.Name = "BOTON_Cancelar"
        Me.BOTON_Cancelar.Size = New System.Drawing.Size(163, 49)
        Me.BOTON_Cancelar.TabIndex = 4
        Me.BOTON_Cancelar.Text = "Cancelar"
        Me.BOTON_Cancelar.UseVisualStyleBackColor = True
        '
        'ProductoNuevo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 174)
        Me.ControlBox = False
        Me.Controls.Add(Me.BOTON_Cancelar)
        Me.Controls.Add(Me.BOTON_Aplicar)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ProductoNuevo"
        Me.Text = "ProductoNuevo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Descripcion As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_UnidadMedida As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Precio As System.Windows.Forms.TextBox
    Friend WithEvents BOTON_Aplicar As System.Windows.Forms.Button
    Friend WithEvents BOTON_Cancelar As System.Windows.Forms.Button
End Class
