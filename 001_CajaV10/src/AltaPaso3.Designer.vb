<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AltaPaso3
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LABEL_TextoAltaPaso1 = New System.Windows.Forms.Label()
        Me.Datos = New System.Windows.Forms.DataGridView()
        Me.FRAME_Aplicar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Aplicar = New System.Windows.Forms.PictureBox()
        Me.FRAME_Cancelar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Cancelar = New System.Windows.Forms.PictureBox()
        Me.TEXTBOX_Buscar = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.Datos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_Aplicar.SuspendLayout()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_Cancelar.SuspendLayout()
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "País"
        '
        'LABEL_TextoAltaPaso1
        '
        Me.LABEL_TextoAltaPaso1.AutoSize = True
        Me.LABEL_TextoAltaPaso1.Location = New System.Drawing.Point(16, 52)
        Me.LABEL_TextoAltaPaso1.Name = "LABEL_TextoAltaPaso1"
        Me.LABEL_TextoAltaPaso1.Size = New System.Drawing.Size(179, 13)
        Me.LABEL_TextoAltaPaso1.TabIndex = 13
        Me.LABEL_TextoAltaPaso1.Text = "Elija el Pais donde Radica el Cliente."
        '
        'Datos
        '
        Me.Datos.AllowUserToAddRows = False
        Me.Datos.AllowUserToDeleteRows = False
        Me.Datos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Datos.Location = New System.Drawing.Point(3, 107)
        Me.Datos.Name = "Datos"
        Me.Datos.ReadOnly = True
        Me.Datos.Size = New System.Drawing.Size(773, 247)
        Me.Datos.TabIndex = 2
        '
        'FRAME_Aplicar
        '
        Me.FRAME_Aplicar.Controls.Add(Me.PICTURE_Aplicar)
        Me.FRAME_Aplicar.Location = New System.Drawing.Point(573, 12)
        Me.FRAME_Aplicar.Name = "FRAME_Aplicar"
        Me.FRAME_Aplicar.Size = New System.Drawing.Size(96, 89)
        Me.FRAME_Aplicar.TabIndex = 22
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
        'FRAME_Cancelar
        '
        Me.FRAME_Cancelar.Controls.Add(Me.PICTURE_Cancelar)
        Me.FRAME_Cancelar.Location = New System.Drawing.Point(686, 12)
        Me.FRAME_Cancelar.Name = "FRAME_Cancelar"
        Me.FRAME_Cancelar.Size = New System.Drawing.Size(91, 89)
        Me.FRAME_Cancelar.TabIndex = 21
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
        'TEXTBOX_Buscar
        '
        Me.TEXTBOX_Buscar.Location = New System.Drawing.Point(65, 81)
        Me.TEXTBOX_Buscar.Name = "TEXTBOX_Buscar"
        Me.TEXTBOX_Buscar.Size = New System.Drawing.Size(331, 20)
        Me.TEXTBOX_Buscar.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Buscar:"
        '
        'AltaPaso3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 362)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TEXTBOX_Buscar)
        Me.Controls.Add(Me.FRAME_Aplicar)
        Me.Controls.Add(Me.FRAME_Cancelar)
        Me.Controls.Add(Me.Datos)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LABEL_TextoAltaPaso1)
        Me.Name = "AltaPaso3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AltaPaso3"
        CType(Me.Datos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Aplicar.ResumeLayout(False)
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Cancelar.ResumeLayout(False)
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LABEL_TextoAltaPaso1 As System.Windows.Forms.Label
    Friend WithEvents Datos As System.Windows.Forms.DataGridView
    Friend WithEvents FRAME_Aplicar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Aplicar As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_Cancelar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Cancelar As System.Windows.Forms.PictureBox
    Friend WithEvents TEXTBOX_Buscar As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
