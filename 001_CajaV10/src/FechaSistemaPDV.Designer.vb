<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FechaSistemaPDV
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
        Me.DATE_FechaSistema = New System.Windows.Forms.DateTimePicker()
        Me.BOTON_Aceptar = New System.Windows.Forms.Button()
        Me.BOTON_Cancelar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'DATE_FechaSistema
        '
        Me.DATE_FechaSistema.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DATE_FechaSistema.Location = New System.Drawing.Point(34, 56)
        Me.DATE_FechaSistema.Name = "DATE_FechaSistema"
        Me.DATE_FechaSistema.Size = New System.Drawing.Size(715, 49)
        Me.DATE_FechaSistema.TabIndex = 0
        '
        'BOTON_Aceptar
        '
        Me.BOTON_Aceptar.Location = New System.Drawing.Point(77, 126)
        Me.BOTON_Aceptar.Name = "BOTON_Aceptar"
        Me.BOTON_Aceptar.Size = New System.Drawing.Size(266, 77)
        Me.BOTON_Aceptar.TabIndex = 1
        Me.BOTON_Aceptar.Text = "ACEPTAR"
        Me.BOTON_Aceptar.UseVisualStyleBackColor = True
        '
        'BOTON_Cancelar
        '
        Me.BOTON_Cancelar.Location = New System.Drawing.Point(424, 126)
        Me.BOTON_Cancelar.Name = "BOTON_Cancelar"
        Me.BOTON_Cancelar.Size = New System.Drawing.Size(266, 77)
        Me.BOTON_Cancelar.TabIndex = 2
        Me.BOTON_Cancelar.Text = "CANCELAR"
        Me.BOTON_Cancelar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(451, 25)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Elija la Fecha de Apertura de la Sucursal:"
        '
        'FechaSistemaPDV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 219)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BOTON_Cancelar)
        Me.Controls.Add(Me.BOTON_Aceptar)
        Me.Controls.Add(Me.DATE_FechaSistema)
        Me.Name = "FechaSistemaPDV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FechaSistemaPDV"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DATE_FechaSistema As System.Windows.Forms.DateTimePicker
    Friend WithEvents BOTON_Aceptar As System.Windows.Forms.Button
    Friend WithEvents BOTON_Cancelar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
