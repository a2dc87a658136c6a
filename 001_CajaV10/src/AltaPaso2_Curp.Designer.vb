<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AltaPaso2_Curp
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
        Me.FRAME_Aplicar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Aplicar = New System.Windows.Forms.PictureBox()
        Me.FRAME_Cancelar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Cancelar = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LABEL_TextoAltaPaso1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TEXTBOX_RFC = New System.Windows.Forms.TextBox()
        Me.TEXTBOX_CURP = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LABEL_AltaPaso2 = New System.Windows.Forms.Label()
        Me.FRAME_Aplicar.SuspendLayout()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_Cancelar.SuspendLayout()
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FRAME_Aplicar
        '
        Me.FRAME_Aplicar.Controls.Add(Me.PICTURE_Aplicar)
        Me.FRAME_Aplicar.Location = New System.Drawing.Point(179, 159)
        Me.FRAME_Aplicar.Name = "FRAME_Aplicar"
        Me.FRAME_Aplicar.Size = New System.Drawing.Size(96, 89)
        Me.FRAME_Aplicar.TabIndex = 20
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
        Me.FRAME_Cancelar.Location = New System.Drawing.Point(292, 159)
        Me.FRAME_Cancelar.Name = "FRAME_Cancelar"
        Me.FRAME_Cancelar.Size = New System.Drawing.Size(91, 89)
        Me.FRAME_Cancelar.TabIndex = 19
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(351, 20)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "¿Tienes a la Mano alguno de estos Datos?"
        '
        'LABEL_TextoAltaPaso1
        '
        Me.LABEL_TextoAltaPaso1.AutoSize = True
        Me.LABEL_TextoAltaPaso1.Location = New System.Drawing.Point(19, 54)
        Me.LABEL_TextoAltaPaso1.Name = "LABEL_TextoAltaPaso1"
        Me.LABEL_TextoAltaPaso1.Size = New System.Drawing.Size(160, 13)
        Me.LABEL_TextoAltaPaso1.TabIndex = 17
        Me.LABEL_TextoAltaPaso1.Text = "Elija el tipo de cliente adecuado."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(19, 97)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "RFC:"
        '
        'TEXTBOX_RFC
        '
        Me.TEXTBOX_RFC.Location = New System.Drawing.Point(64, 94)
        Me.TEXTBOX_RFC.Name = "TEXTBOX_RFC"
        Me.TEXTBOX_RFC.Size = New System.Drawing.Size(196, 20)
        Me.TEXTBOX_RFC.TabIndex = 21
        '
        'TEXTBOX_CURP
        '
        Me.TEXTBOX_CURP.Location = New System.Drawing.Point(64, 125)
        Me.TEXTBOX_CURP.Name = "TEXTBOX_CURP"
        Me.TEXTBOX_CURP.Size = New System.Drawing.Size(196, 20)
        Me.TEXTBOX_CURP.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(19, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "CURP:"
        '
        'LABEL_AltaPaso2
        '
        Me.LABEL_AltaPaso2.AutoSize = True
        Me.LABEL_AltaPaso2.Location = New System.Drawing.Point(19, 70)
        Me.LABEL_AltaPaso2.Name = "LABEL_AltaPaso2"
        Me.LABEL_AltaPaso2.Size = New System.Drawing.Size(160, 13)
        Me.LABEL_AltaPaso2.TabIndex = 24
        Me.LABEL_AltaPaso2.Text = "Elija el tipo de cliente adecuado."
        '
        'AltaPaso2_Curp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 257)
        Me.Controls.Add(Me.LABEL_AltaPaso2)
        Me.Controls.Add(Me.TEXTBOX_CURP)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TEXTBOX_RFC)
        Me.Controls.Add(Me.FRAME_Aplicar)
        Me.Controls.Add(Me.FRAME_Cancelar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LABEL_TextoAltaPaso1)
        Me.Controls.Add(Me.Label12)
        Me.Name = "AltaPaso2_Curp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AltaPaso2_Curp"
        Me.FRAME_Aplicar.ResumeLayout(False)
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Cancelar.ResumeLayout(False)
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FRAME_Aplicar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Aplicar As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_Cancelar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Cancelar As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LABEL_TextoAltaPaso1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_RFC As System.Windows.Forms.TextBox
    Friend WithEvents TEXTBOX_CURP As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LABEL_AltaPaso2 As System.Windows.Forms.Label
End Class
