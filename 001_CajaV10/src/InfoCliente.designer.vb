<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoCliente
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
        Me.FRAME_Cliente = New System.Windows.Forms.GroupBox
        Me.TEXTBOX_Cliente = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DATAGRID_Facturacion = New System.Windows.Forms.DataGridView
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DATAGRID_Direccionenvio = New System.Windows.Forms.DataGridView
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TEXTBOX_EstadoCuenta = New System.Windows.Forms.TextBox
        Me.FRAME_Cliente.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DATAGRID_Facturacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DATAGRID_Direccionenvio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'FRAME_Cliente
        '
        Me.FRAME_Cliente.Controls.Add(Me.TEXTBOX_Cliente)
        Me.FRAME_Cliente.Location = New System.Drawing.Point(5, 12)
        Me.FRAME_Cliente.Name = "FRAME_Cliente"
        Me.FRAME_Cliente.Size = New System.Drawing.Size(772, 121)
        Me.FRAME_Cliente.TabIndex = 0
        Me.FRAME_Cliente.TabStop = False
        Me.FRAME_Cliente.Text = "Cliente"
        '
        'TEXTBOX_Cliente
        '
        Me.TEXTBOX_Cliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TEXTBOX_Cliente.Location = New System.Drawing.Point(9, 18)
        Me.TEXTBOX_Cliente.Multiline = True
        Me.TEXTBOX_Cliente.Name = "TEXTBOX_Cliente"
        Me.TEXTBOX_Cliente.ReadOnly = True
        Me.TEXTBOX_Cliente.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TEXTBOX_Cliente.Size = New System.Drawing.Size(753, 93)
        Me.TEXTBOX_Cliente.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DATAGRID_Facturacion)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 243)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(772, 123)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Facturación [F2]"
        '
        'DATAGRID_Facturacion
        '
        Me.DATAGRID_Facturacion.AllowUserToAddRows = False
        Me.DATAGRID_Facturacion.AllowUserToDeleteRows = False
        Me.DATAGRID_Facturacion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DATAGRID_Facturacion.Location = New System.Drawing.Point(10, 18)
        Me.DATAGRID_Facturacion.Name = "DATAGRID_Facturacion"
        Me.DATAGRID_Facturacion.ReadOnly = True
        Me.DATAGRID_Facturacion.Size = New System.Drawing.Size(748, 94)
        Me.DATAGRID_Facturacion.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DATAGRID_Direccionenvio)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 372)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(772, 121)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Envío [F3]"
        '
        'DATAGRID_Direccionenvio
        '
        Me.DATAGRID_Direccionenvio.AllowUserToAddRows = False
        Me.DATAGRID_Direccionenvio.AllowUserToDeleteRows = False
        Me.DATAGRID_Direccionenvio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DATAGRID_Direccionenvio.Location = New System.Drawing.Point(9, 18)
        Me.DATAGRID_Direccionenvio.Name = "DATAGRID_Direccionenvio"
        Me.DATAGRID_Direccionenvio.ReadOnly = True
        Me.DATAGRID_Direccionenvio.Size = New System.Drawing.Size(748, 94)
        Me.DATAGRID_Direccionenvio.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TEXTBOX_EstadoCuenta)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 139)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(772, 97)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Estado de Cuenta"
        '
        'TEXTBOX_EstadoCuenta
        '
        Me.TEXTBOX_EstadoCuenta.Location = New System.Drawing.Point(6, 19)
        Me.TEXTBOX_EstadoCuenta.Multiline = True
        Me.TEXTBOX_EstadoCuenta.Name = "TEXTBOX_EstadoCuenta"
        Me.TEXTBOX_EstadoCuenta.ReadOnly = True
        Me.TEXTBOX_EstadoCuenta.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TEXTBOX_EstadoCuenta.Size = New System.Drawing.Size(753, 66)
        Me.TEXTBOX_EstadoCuenta.TabIndex = 4
        '
        'InfoCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 512)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FRAME_Cliente)
        Me.Name = "InfoCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "InfoCliente"
        Me.FRAME_Cliente.ResumeLayout(False)
        Me.FRAME_Cliente.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DATAGRID_Facturacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DATAGRID_Direccionenvio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FRAME_Cliente As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Cliente As System.Windows.Forms.TextBox
    Friend WithEvents TEXTBOX_EstadoCuenta As System.Windows.Forms.TextBox
    Friend WithEvents DATAGRID_Facturacion As System.Windows.Forms.DataGridView
    Friend WithEvents DATAGRID_Direccionenvio As System.Windows.Forms.DataGridView
End Class
