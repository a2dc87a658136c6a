<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cancelaciones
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
        Me.TEXTBOX_Ticket = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TEXTBOX_NumTicket = New System.Windows.Forms.TextBox()
        Me.FRAME_CancelarTicket = New System.Windows.Forms.GroupBox()
        Me.FRAME_Cancelar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Cancelar = New System.Windows.Forms.PictureBox()
        Me.PICTURE_CancelarTicket = New System.Windows.Forms.PictureBox()
        Me.FRAME_CancelarTicket.SuspendLayout()
        Me.FRAME_Cancelar.SuspendLayout()
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICTURE_CancelarTicket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TEXTBOX_Ticket
        '
        Me.TEXTBOX_Ticket.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TEXTBOX_Ticket.Location = New System.Drawing.Point(12, 40)
        Me.TEXTBOX_Ticket.Multiline = True
        Me.TEXTBOX_Ticket.Name = "TEXTBOX_Ticket"
        Me.TEXTBOX_Ticket.ReadOnly = True
        Me.TEXTBOX_Ticket.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TEXTBOX_Ticket.Size = New System.Drawing.Size(352, 460)
        Me.TEXTBOX_Ticket.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Ticket:"
        '
        'TEXTBOX_NumTicket
        '
        Me.TEXTBOX_NumTicket.Location = New System.Drawing.Point(58, 9)
        Me.TEXTBOX_NumTicket.Name = "TEXTBOX_NumTicket"
        Me.TEXTBOX_NumTicket.Size = New System.Drawing.Size(87, 20)
        Me.TEXTBOX_NumTicket.TabIndex = 1
        '
        'FRAME_CancelarTicket
        '
        Me.FRAME_CancelarTicket.Controls.Add(Me.PICTURE_CancelarTicket)
        Me.FRAME_CancelarTicket.Location = New System.Drawing.Point(382, 40)
        Me.FRAME_CancelarTicket.Name = "FRAME_CancelarTicket"
        Me.FRAME_CancelarTicket.Size = New System.Drawing.Size(91, 89)
        Me.FRAME_CancelarTicket.TabIndex = 5
        Me.FRAME_CancelarTicket.TabStop = False
        Me.FRAME_CancelarTicket.Text = "[F4] Cancelar"
        '
        'FRAME_Cancelar
        '
        Me.FRAME_Cancelar.Controls.Add(Me.PICTURE_Cancelar)
        Me.FRAME_Cancelar.Location = New System.Drawing.Point(382, 148)
        Me.FRAME_Cancelar.Name = "FRAME_Cancelar"
        Me.FRAME_Cancelar.Size = New System.Drawing.Size(91, 89)
        Me.FRAME_Cancelar.TabIndex = 6
        Me.FRAME_Cancelar.TabStop = False
        Me.FRAME_Cancelar.Text = "[ESC] Salir"
        '
        'PICTURE_Cancelar
        '
        Me.PICTURE_Cancelar.Location = New System.Drawing.Point(8, 15)
        Me.PICTURE_Cancelar.Name = "PICTURE_Cancelar"
        Me.PICTURE_Cancelar.Size = New System.Drawing.Size(77, 68)
        Me.PICTURE_Cancelar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Cancelar.TabIndex = 4
        Me.PICTURE_Cancelar.TabStop = False
        '
        'PICTURE_CancelarTicket
        '
        Me.PICTURE_CancelarTicket.Location = New System.Drawing.Point(6, 15)
        Me.PICTURE_CancelarTicket.Name = "PICTURE_CancelarTicket"
        Me.PICTURE_CancelarTicket.Size = New System.Drawing.Size(77, 68)
        Me.PICTURE_CancelarTicket.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_CancelarTicket.TabIndex = 3
        Me.PICTURE_CancelarTicket.TabStop = False
        '
        'Cancelaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 512)
        Me.Controls.Add(Me.FRAME_Cancelar)
        Me.Controls.Add(Me.FRAME_CancelarTicket)
        Me.Controls.Add(Me.TEXTBOX_NumTicket)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TEXTBOX_Ticket)
        Me.Name = "Cancelaciones"
        Me.Text = "Cancelaciones"
        Me.FRAME_CancelarTicket.ResumeLayout(False)
        Me.FRAME_Cancelar.ResumeLayout(False)
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICTURE_CancelarTicket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TEXTBOX_Ticket As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_NumTicket As System.Windows.Forms.TextBox
    Friend WithEvents PICTURE_CancelarTicket As System.Windows.Forms.PictureBox
    Friend WithEvents PICTURE_Cancelar As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_CancelarTicket As System.Windows.Forms.GroupBox
    Friend WithEvents FRAME_Cancelar As System.Windows.Forms.GroupBox
End Class
