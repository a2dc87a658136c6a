<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CierreDiario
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
        Me.DATE_FechaSistema = New System.Windows.Forms.DateTimePicker()
        Me.DATAGRID_Venta = New System.Windows.Forms.DataGridView()
        Me.LABEL_Totalelectronico = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LABEL_TotalTarjeta = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LABEL_TotalEfectivo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LABEL_TotalVenta = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BOTON_Aceptar = New System.Windows.Forms.Button()
        Me.BOTON_Cancelar = New System.Windows.Forms.Button()
        Me.BAR_CerrarVenta = New System.Windows.Forms.ProgressBar()
        CType(Me.DATAGRID_Venta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DATE_FechaSistema
        '
        Me.DATE_FechaSistema.Enabled = False
        Me.DATE_FechaSistema.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DATE_FechaSistema.Location = New System.Drawing.Point(37, 2)
        Me.DATE_FechaSistema.Name = "DATE_FechaSistema"
        Me.DATE_FechaSistema.Size = New System.Drawing.Size(715, 49)
        Me.DATE_FechaSistema.TabIndex = 1
        '
        'DATAGRID_Venta
        '
        Me.DATAGRID_Venta.AllowUserToAddRows = False
        Me.DATAGRID_Venta.AllowUserToDeleteRows = False
        Me.DATAGRID_Venta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DATAGRID_Venta.Location = New System.Drawing.Point(14, 143)
        Me.DATAGRID_Venta.Name = "DATAGRID_Venta"
        Me.DATAGRID_Venta.ReadOnly = True
        Me.DATAGRID_Venta.Size = New System.Drawing.Size(758, 357)
        Me.DATAGRID_Venta.TabIndex = 19
        '
        'LABEL_Totalelectronico
        '
        Me.LABEL_Totalelectronico.AutoSize = True
        Me.LABEL_Totalelectronico.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_Totalelectronico.Location = New System.Drawing.Point(700, 117)
        Me.LABEL_Totalelectronico.Name = "LABEL_Totalelectronico"
        Me.LABEL_Totalelectronico.Size = New System.Drawing.Size(44, 20)
        Me.LABEL_Totalelectronico.TabIndex = 30
        Me.LABEL_Totalelectronico.Text = "0.00"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(545, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(159, 20)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "TotalElectronico=$"
        '
        'LABEL_TotalTarjeta
        '
        Me.LABEL_TotalTarjeta.AutoSize = True
        Me.LABEL_TotalTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalTarjeta.Location = New System.Drawing.Point(421, 119)
        Me.LABEL_TotalTarjeta.Name = "LABEL_TotalTarjeta"
        Me.LABEL_TotalTarjeta.Size = New System.Drawing.Size(44, 20)
        Me.LABEL_TotalTarjeta.TabIndex = 28
        Me.LABEL_TotalTarjeta.Text = "0.00"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(300, 119)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 20)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "TotalTarjeta=$"
        '
        'LABEL_TotalEfectivo
        '
        Me.LABEL_TotalEfectivo.AutoSize = True
        Me.LABEL_TotalEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalEfectivo.Location = New System.Drawing.Point(179, 119)
        Me.LABEL_TotalEfectivo.Name = "LABEL_TotalEfectivo"
        Me.LABEL_TotalEfectivo.Size = New System.Drawing.Size(44, 20)
        Me.LABEL_TotalEfectivo.TabIndex = 26
        Me.LABEL_TotalEfectivo.Text = "0.00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(49, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(134, 20)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "TotalEfectivo=$"
        '
        'LABEL_TotalVenta
        '
        Me.LABEL_TotalVenta.AutoSize = True
        Me.LABEL_TotalVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LABEL_TotalVenta.Location = New System.Drawing.Point(231, 73)
        Me.LABEL_TotalVenta.Name = "LABEL_TotalVenta"
        Me.LABEL_TotalVenta.Size = New System.Drawing.Size(71, 31)
        Me.LABEL_TotalVenta.TabIndex = 24
        Me.LABEL_TotalVenta.Text = "0.00"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(40, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(189, 31)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "TotalVenta=$"
        '
        'BOTON_Aceptar
        '
        Me.BOTON_Aceptar.Location = New System.Drawing.Point(472, 55)
        Me.BOTON_Aceptar.Name = "BOTON_Aceptar"
        Me.BOTON_Aceptar.Size = New System.Drawing.Size(145, 42)
        Me.BOTON_Aceptar.TabIndex = 31
        Me.BOTON_Aceptar.Text = "Aceptar"
        Me.BOTON_Aceptar.UseVisualStyleBackColor = True
        '
        'BOTON_Cancelar
        '
        Me.BOTON_Cancelar.Location = New System.Drawing.Point(623, 55)
        Me.BOTON_Cancelar.Name = "BOTON_Cancelar"
        Me.BOTON_Cancelar.Size = New System.Drawing.Size(145, 42)
        Me.BOTON_Cancelar.TabIndex = 32
        Me.BOTON_Cancelar.Text = "Cancelar"
        Me.BOTON_Cancelar.UseVisualStyleBackColor = True
        '
        'BAR_CerrarVenta
        '
        Me.BAR_CerrarVenta.Location = New System.Drawing.Point(473, 99)
        Me.BAR_CerrarVenta.Name = "BAR_CerrarVenta"
        Me.BAR_CerrarVenta.Size = New System.Drawing.Size(293, 11)
        Me.BAR_CerrarVenta.TabIndex = 33
        '
        'CierreDiario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 512)
        Me.Controls.Add(Me.BAR_CerrarVenta)
        Me.Controls.Add(Me.BOTON_Cancelar)
        Me.Controls.Add(Me.BOTON_Aceptar)
        Me.Controls.Add(Me.LABEL_Totalelectronico)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LABEL_TotalTarjeta)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LABEL_TotalEfectivo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LABEL_TotalVenta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DATAGRID_Venta)
        Me.Controls.Add(Me.DATE_FechaSistema)
        Me.Name = "CierreDiario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CierreDiario"
        CType(Me.DATAGRID_Venta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DATE_FechaSistema As System.Windows.Forms.DateTimePicker
    Friend WithEvents DATAGRID_Venta As System.Windows.Forms.DataGridView
    Friend WithEvents LABEL_Totalelectronico As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LABEL_TotalTarjeta As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LABEL_TotalEfectivo As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LABEL_TotalVenta As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BOTON_Aceptar As System.Windows.Forms.Button
    Friend WithEvents BOTON_Cancelar As System.Windows.Forms.Button
    Friend WithEvents BAR_CerrarVenta As System.Windows.Forms.ProgressBar
End Class
