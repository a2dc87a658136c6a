<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReprocesarTickets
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
        Me.TEXTBOX_Ticket = New System.Windows.Forms.TextBox
        Me.BOTON_ProcesarTicket = New System.Windows.Forms.Button
        Me.TEXTBOX_DetalleTicket = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'TEXTBOX_Ticket
        '
        Me.TEXTBOX_Ticket.Location = New System.Drawing.Point(31, 35)
        Me.TEXTBOX_Ticket.Name = "TEXTBOX_Ticket"
        Me.TEXTBOX_Ticket.Size = New System.Drawing.Size(111, 20)
        Me.TEXTBOX_Ticket.TabIndex = 0
        '
        'BOTON_ProcesarTicket
        '
        Me.BOTON_ProcesarTicket.Location = New System.Drawing.Point(159, 25)
        Me.BOTON_ProcesarTicket.Name = "BOTON_ProcesarTicket"
        Me.BOTON_ProcesarTicket.Size = New System.Drawing.Size(92, 38)
        Me.BOTON_ProcesarTicket.TabIndex = 1
        Me.BOTON_ProcesarTicket.Text = "Procesar Ticket"
        Me.BOTON_ProcesarTicket.UseVisualStyleBackColor = True
        '
        'TEXTBOX_DetalleTicket
        '
        Me.TEXTBOX_DetalleTicket.Location = New System.Drawing.Point(8, 85)
        Me.TEXTBOX_DetalleTicket.Multiline = True
        Me.TEXTBOX_DetalleTicket.Name = "TEXTBOX_DetalleTicket"
        Me.TEXTBOX_DetalleTicket.Size = New System.Drawing.Size(771, 367)
        Me.TEXTBOX_DetalleTicket.TabIndex = 2
        '
        'ReprocesarTickets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 512)
        Me.Controls.Add(Me.TEXTBOX_DetalleTicket)
        Me.Controls.Add(Me.BOTON_ProcesarTicket)
        Me.Controls.Add(Me.TEXTBOX_Ticket)
        Me.Name = "ReprocesarTickets"
        Me.Text = "ReprocesarTickets"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TEXTBOX_Ticket As System.Windows.Forms.TextBox
    Friend WithEvents BOTON_ProcesarTicket As System.Windows.Forms.Button
    Friend WithEvents TEXTBOX_DetalleTicket As System.Windows.Forms.TextBox
End Class
