<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuOtrasFormasPago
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
        Me.LISTBOX_MenuHerramientas = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'LISTBOX_MenuHerramientas
        '
        Me.LISTBOX_MenuHerramientas.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LISTBOX_MenuHerramientas.FormattingEnabled = True
        Me.LISTBOX_MenuHerramientas.ItemHeight = 25
        Me.LISTBOX_MenuHerramientas.Items.AddRange(New Object() {"1- Saldo a Favor", "2- Monedero", "3- Cupon", "4- Salir"})
        Me.LISTBOX_MenuHerramientas.Location = New System.Drawing.Point(2, 1)
        Me.LISTBOX_MenuHerramientas.Name = "LISTBOX_MenuHerramientas"
        Me.LISTBOX_MenuHerramientas.Size = New System.Drawing.Size(580, 479)
        Me.LISTBOX_MenuHerramientas.TabIndex = 1
        '
        'MenuOtrasFormasPago
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 485)
        Me.Controls.Add(Me.LISTBOX_MenuHerramientas)
        Me.Name = "MenuOtrasFormasPago"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MenuOtrasFormasPago"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LISTBOX_MenuHerramientas As System.Windows.Forms.ListBox
End Class
