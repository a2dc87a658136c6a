<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuscarProducto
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
        Me.BOTON_Cancelar = New System.Windows.Forms.Button()
        Me.BOTON_Aplicar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.COMBO_CampoBusqueda = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DATAGRID_Producto = New System.Windows.Forms.DataGridView()
        Me.TEXTBOX_ClaveProducto = New System.Windows.Forms.TextBox()
        CType(Me.DATAGRID_Producto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BOTON_Cancelar
        '
        Me.BOTON_Cancelar.Location = New System.Drawing.Point(683, 10)
        Me.BOTON_Cancelar.Name = "BOTON_Cancelar"
        Me.BOTON_Cancelar.Size = New System.Drawing.Size(89, 40)
        Me.BOTON_Cancelar.TabIndex = 20
        Me.BOTON_Cancelar.Text = "Cancelar"
        Me.BOTON_Cancelar.UseVisualStyleBackColor = True
        '
        'BOTON_Aplicar
        '
        Me.BOTON_Aplicar.Location = New System.Drawing.Point(553, 10)
        Me.BOTON_Aplicar.Name = "BOTON_Aplicar"
        Me.BOTON_Aplicar.Size = New System.Drawing.Size(124, 40)
        Me.BOTON_Aplicar.TabIndex = 19
        Me.BOTON_Aplicar.Text = "Aplicar"
        Me.BOTON_Aplicar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Por:"
        '
        'COMBO_CampoBusqueda
        '
        Me.COMBO_CampoBusqueda.FormattingEnabled = True
        Me.COMBO_CampoBusqueda.Items.AddRange(New Object() {"DESCRIPCION", "CODIGO_BARRA", "ARTICULO_ID"})
        Me.COMBO_CampoBusqueda.Location = New System.Drawing.Point(44, 20)
        Me.COMBO_CampoBusqueda.Name = "COMBO_CampoBusqueda"
        Me.COMBO_CampoBusqueda.Size = New System.Drawing.Size(145, 21)
        Me.COMBO_CampoBusqueda.TabIndex = 14
        Me.COMBO_CampoBusqueda.Text = "DESCRIPCION"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(203, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Busqueda:"
        '
        'DATAGRID_Producto
        '
        Me.DATAGRID_Producto.AllowUserToAddRows = False
        Me.DATAGRID_Producto.AllowUserToDeleteRows = False
        Me.DATAGRID_Producto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DATAGRID_Producto.Location = New System.Drawing.Point(12, 57)
        Me.DATAGRID_Producto.Name = "DATAGRID_Producto"
        Me.DATAGRID_Producto.ReadOnly = True
        Me.DATAGRID_Producto.Size = New System.Drawing.Size(760, 393)
        Me.DATAGRID_Producto.TabIndex = 17
        '
        'TEXTBOX_ClaveProducto
        '
        Me.TEXTBOX_ClaveProducto.Location = New System.Drawing.Point(263, 20)
        Me.TEXTBOX_ClaveProducto.Name = "TEXTBOX_ClaveProducto"
        Me.TEXTBOX_ClaveProducto.Size = New System.Drawing.Size(273, 20)
        Me.TEXTBOX_ClaveProducto.TabIndex = 15
        '
        'BuscarProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 462)
        Me.Controls.Add(Me.BOTON_Cancelar)
        Me.Controls.Add(Me.BOTON_Aplicar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.COMBO_CampoBusqueda)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DATAGRID_Producto)
        Me.Controls.Add(Me.TEXTBOX_ClaveProducto)
        Me.Name = "BuscarProducto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Buscar Producto"
        CType(Me.DATAGRID_Producto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BOTON_Cancelar As System.Windows.Forms.Button
    Friend WithEvents BOTON_Aplicar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents COMBO_CampoBusqueda As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DATAGRID_Producto As System.Windows.Forms.DataGridView
    Friend WithEvents TEXTBOX_ClaveProducto As System.Windows.Forms.TextBox
End Class
