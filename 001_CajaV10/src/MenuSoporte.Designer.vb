<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuSoporte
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
        Me.LISTBOX_MenuHerramientas.ItemHeight = 25
        Me.LISTBOX_MenuHerramientas.Items.AddRange(New Object() {"1- Lista de Articulos", "2- Salir"})
        Me.LISTBOX_MenuHerramientas.Location = New System.Drawing.Point(2, 4)
        Me.LISTBOX_MenuHerramientas.Name = "LISTBOX_MenuHerramientas"
        Me.LISTBOX_MenuHerramientas.Size = New System.Drawing.Size(580, 479)
        Me.LISTBOX_MenuHerramientas.TabIndex = 1
        '
        'MenuSoporte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 486)
        Me.Controls.Add(Me.LISTBOX_MenuHerramientas)
        Me.Name = "MenuSoporte"
        Me.Text = "MenuSoporte"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LISTBOX_MenuHerramientas As System.Windows.Forms.ListBox
End Class
