<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Herramientas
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
        Me.PICTURE_Editar = New System.Windows.Forms.PictureBox()
        Me.PICTURE_Escapar = New System.Windows.Forms.PictureBox()
        Me.PICTURE_Corte = New System.Windows.Forms.PictureBox()
        Me.TIMER_Cerrar = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PICTURE_Editar, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PICTURE_Corte, System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'PICTURE_Editar
        '
        Me.PICTURE_Editar.Image = My.Resources.Resources.Crystal_Clear_app_kwrite
        Me.PICTURE_Editar.Location = New System.Drawing.Point(203, 12)
        Me.PICTURE_Editar.Name = "PICTURE_Editar"
        Me.PICTURE_Editar.Size = New System.Drawing.Size(129, 129)
        Me.PICTURE_Editar.TabIndex = 13
        Me.PICTURE_Editar.TabStop = false
        '
        'PICTURE_Escapar
        '
        Me.PICTURE_Escapar.Image = My.Resources.Resources.Crystal_Clear_app_desktop_enhancements
        Me.PICTURE_Escapar.Location = New System.Drawing.Point(395, 12)
        Me.PICTURE_Escapar.Name = "PICTURE_Escapar"
        Me.PICTURE_Escapar.Size = New System.Drawing.Size(129, 129)
        Me.PICTURE_Escapar.TabIndex = 12
        Me.PICTURE_Escapar.TabStop = false
        '
        'PICTURE_Corte
        '
        Me.PICTURE_Corte.Image = My.Resources.Resources.Quick_restart
        Me.PICTURE_Corte.Location = New System.Drawing.Point(8, 12)
        Me.PICTURE_Corte.Name = "PICTURE_Corte"
        Me.PICTURE_Corte.Size = New System.Drawing.Size(129, 129)
        Me.PICTURE_Corte.TabIndex = 11
        Me.PICTURE_Corte.TabStop = false
        Me.PICTURE_Corte.Visible = false
        '
        'Herramientas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 159)
        Me.ControlBox = false
        Me.Controls.Add(Me.PICTURE_Editar)
        Me.Controls.Add(Me.PICTURE_Escapar)
        Me.Controls.Add(Me.PICTURE_Corte)
        Me.Name = "Herramientas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Herramientas"
        CType(Me.PICTURE_Editar, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PICTURE_Escapar, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PICTURE_Corte, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents PICTURE_Editar As System.Windows.Forms.PictureBox
    Friend WithEvents PICTURE_Escapar As System.Windows.Forms.PictureBox
    Friend WithEvents PICTURE_Corte As System.Windows.Forms.PictureBox
    Friend WithEvents TIMER_Cerrar As System.Windows.Forms.Timer
End Class
