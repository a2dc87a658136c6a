<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsuarioLog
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TEXTBOX_Usuario = New System.Windows.Forms.TextBox()
        Me.TEXTBOX_Password = New System.Windows.Forms.TextBox()
        Me.BOTON_Aceptar = New System.Windows.Forms.Button()
        Me.BOTON_Cancelar = New System.Windows.Forms.Button()
        Me.TIMER_ActualizaInventario = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_CalculaInventario = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(44, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Usuario:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(34, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Password:"
        '
        'TEXTBOX_Usuario
        '
        Me.TEXTBOX_Usuario.Location = New System.Drawing.Point(96, 14)
        Me.TEXTBOX_Usuario.Name = "TEXTBOX_Usuario"
        Me.TEXTBOX_Usuario.Size = New System.Drawing.Size(213, 20)
        Me.TEXTBOX_Usuario.TabIndex = 2
        '
        'TEXTBOX_Password
        '
        Me.TEXTBOX_Password.Location = New System.Drawing.Point(96, 44)
        Me.TEXTBOX_Password.Name = "TEXTBOX_Password"
        Me.TEXTBOX_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TEXTBOX_Password.Size = New System.Drawing.Size(213, 20)
        Me.TEXTBOX_Password.TabIndex = 3
        '
        'BOTON_Aceptar
        '
        Me.BOTON_Aceptar.Location = New System.Drawing.Point(37, 89)
        Me.BOTON_Aceptar.Name = "BOTON_Aceptar"
        Me.BOTON_Aceptar.Size = New System.Drawing.Size(119, 43)
        Me.BOTON_Aceptar.TabIndex = 4
        Me.BOTON_Aceptar.Text = "Aceptar"
        Me.BOTON_Aceptar.UseVisualStyleBackColor = True
        '
        'BOTON_Cancelar
        '
        Me.BOTON_Cancelar.Location = New System.Drawing.Point(190, 89)
        Me.BOTON_Cancelar.Name = "BOTON_Cancelar"
        Me.BOTON_Cancelar.Size = New System.Drawing.Size(119, 43)
        Me.BOTON_Cancelar.TabIndex = 5
        Me.BOTON_Cancelar.Text = "Cancelar"
        Me.BOTON_Cancelar.UseVisualStyleBackColor = True
        '
        'TIMER_ActualizaInventario
        '
        Me.TIMER_ActualizaInventario.Interval = 1
        '
        'UsuarioLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 155)
        Me.ControlBox = False
        Me.Controls.Add(Me.BOTON_Cancelar)
        Me.Controls.Add(Me.BOTON_Aceptar)
        Me.Controls.Add(Me.TEXTBOX_Password)
        Me.Controls.Add(Me.TEXTBOX_Usuario)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "UsuarioLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Usuario"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_Usuario As System.Windows.Forms.TextBox
    Friend WithEvents TEXTBOX_Password As System.Windows.Forms.TextBox
    Friend WithEvents BOTON_Aceptar As System.Windows.Forms.Button
    Friend WithEvents BOTON_Cancelar As System.Windows.Forms.Button
    Friend WithEvents TIMER_ActualizaInventario As System.Windows.Forms.Timer
    Friend WithEvents TIMER_CalculaInventario As System.Windows.Forms.Timer
End Class
