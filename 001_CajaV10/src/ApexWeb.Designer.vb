<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApexWeb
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
        Me.WEB_Apex = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'WEB_Apex
        '
        Me.WEB_Apex.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WEB_Apex.Location = New System.Drawing.Point(0, 0)
        Me.WEB_Apex.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WEB_Apex.Name = "WEB_Apex"
        Me.WEB_Apex.Size = New System.Drawing.Size(784, 512)
        Me.WEB_Apex.TabIndex = 0
        '
        'ApexWeb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 512)
        Me.Controls.Add(Me.WEB_Apex)
        Me.Name = "ApexWeb"
        Me.Text = "ApexWeb"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WEB_Apex As System.Windows.Forms.WebBrowser
End Class
