<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuHerramientas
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
        Me.LISTBOX_MenuHerramientas = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'LISTBOX_MenuHerramientas
        '
        Me.LISTBOX_MenuHerramientas.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LISTBOX_MenuHerramientas.FormattingEnabled = True
        Me.LISTBOX_MenuHerramientas.ItemHeight = 37
        Me.LISTBOX_MenuHerramientas.Items.AddRange(New Object() {"1- Edicion Personalizada", "2- Eliminar Registro", "3- Editar Cantidad Capturada", "4- Paqueteria", "5- Descuento Especial", "6- Pago con Monedero", "7- Producto Nuevo", "8- Salir"})
        Me.LISTBOX_MenuHerramientas.Location = New System.Drawing.Point(3, 5)
        Me.LISTBOX_MenuHerramientas.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LISTBOX_MenuHerramientas.Name = "LISTBOX_MenuHerramientas"
        Me.LISTBOX_MenuHerramientas.Size = New System.Drawing.Size(868, 707)
        Me.LISTBOX_MenuHerramientas.TabIndex = 0
        '
        'MenuHerramientas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(876, 748)
        Me.ControlBox = False
        Me.Controls.Add(Me.LISTBOX_MenuHerramientas)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "MenuHerramientas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MenuHerramientas"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LISTBOX_MenuHerramientas As System.Windows.Forms.ListBox
End Class
