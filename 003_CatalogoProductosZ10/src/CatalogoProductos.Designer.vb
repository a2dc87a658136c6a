<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CatalogoProductos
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DATAGRID_ProductosDetalle = New System.Windows.Forms.DataGridView()
        Me.BOTON_ListaPreciosPDV = New System.Windows.Forms.Button()
        Me.BOTON_DetalleProductos = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LABEL_TotalProductos = New System.Windows.Forms.Label()
        Me.BOTON_BorrarTodos = New System.Windows.Forms.Button()
        Me.BOTON_Guardar = New System.Windows.Forms.Button()
        Me.BOTON_GuardarEntrada = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BOTON_CatalogoProductos = New System.Windows.Forms.Button()
        CType(Me.DATAGRID_ProductosDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DATAGRID_ProductosDetalle
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DATAGRID_ProductosDetalle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DATAGRID_ProductosDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DATAGRID_ProductosDetalle.DefaultCellStyle = DataGridViewCellStyle2
        Me.DATAGRID_ProductosDetalle.Location = New System.Drawing.Point(17, 55)
        Me.DATAGRID_ProductosDetalle.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.DATAGRID_ProductosDetalle.Name = "DATAGRID_ProductosDetalle"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DATAGRID_ProductosDetalle.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DATAGRID_ProductosDetalle.RowTemplate.Height = 28
        Me.DATAGRID_ProductosDetalle.Size = New System.Drawing.Size(980, 445)
        Me.DATAGRID_ProductosDetalle.TabIndex = 0
        '
        'BOTON_ListaPreciosPDV
        '
        Me.BOTON_ListaPreciosPDV.Location = New System.Drawing.Point(17, 8)
        Me.BOTON_ListaPreciosPDV.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BOTON_ListaPreciosPDV.Name = "BOTON_ListaPreciosPDV"
        Me.BOTON_ListaPreciosPDV.Size = New System.Drawing.Size(95, 34)
        Me.BOTON_ListaPreciosPDV.TabIndex = 1
        Me.BOTON_ListaPreciosPDV.Text = "Lista de Precios PDV"
        Me.BOTON_ListaPreciosPDV.UseVisualStyleBackColor = True
        '
        'BOTON_DetalleProductos
        '
        Me.BOTON_DetalleProductos.Location = New System.Drawing.Point(420, 8)
        Me.BOTON_DetalleProductos.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BOTON_DetalleProductos.Name = "BOTON_DetalleProductos"
        Me.BOTON_DetalleProductos.Size = New System.Drawing.Size(95, 34)
        Me.BOTON_DetalleProductos.TabIndex = 2
        Me.BOTON_DetalleProductos.Text = "Entrada de Productos"
        Me.BOTON_DetalleProductos.UseVisualStyleBackColor = True
        Me.BOTON_DetalleProductos.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(586, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Total Productos:"
        '
        'LABEL_TotalProductos
        '
        Me.LABEL_TotalProductos.AutoSize = True
        Me.LABEL_TotalProductos.Location = New System.Drawing.Point(668, 18)
        Me.LABEL_TotalProductos.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LABEL_TotalProductos.Name = "LABEL_TotalProductos"
        Me.LABEL_TotalProductos.Size = New System.Drawing.Size(13, 13)
        Me.LABEL_TotalProductos.TabIndex = 4
        Me.LABEL_TotalProductos.Text = "0"
        '
        'BOTON_BorrarTodos
        '
        Me.BOTON_BorrarTodos.Location = New System.Drawing.Point(699, 8)
        Me.BOTON_BorrarTodos.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BOTON_BorrarTodos.Name = "BOTON_BorrarTodos"
        Me.BOTON_BorrarTodos.Size = New System.Drawing.Size(50, 34)
        Me.BOTON_BorrarTodos.TabIndex = 5
        Me.BOTON_BorrarTodos.Text = "Borrar Todos"
        Me.BOTON_BorrarTodos.UseVisualStyleBackColor = True
        '
        'BOTON_Guardar
        '
        Me.BOTON_Guardar.Location = New System.Drawing.Point(116, 8)
        Me.BOTON_Guardar.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BOTON_Guardar.Name = "BOTON_Guardar"
        Me.BOTON_Guardar.Size = New System.Drawing.Size(57, 34)
        Me.BOTON_Guardar.TabIndex = 6
        Me.BOTON_Guardar.Text = "Guardar"
        Me.BOTON_Guardar.UseVisualStyleBackColor = True
        '
        'BOTON_GuardarEntrada
        '
        Me.BOTON_GuardarEntrada.Location = New System.Drawing.Point(519, 8)
        Me.BOTON_GuardarEntrada.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BOTON_GuardarEntrada.Name = "BOTON_GuardarEntrada"
        Me.BOTON_GuardarEntrada.Size = New System.Drawing.Size(57, 34)
        Me.BOTON_GuardarEntrada.TabIndex = 7
        Me.BOTON_GuardarEntrada.Text = "Guardar"
        Me.BOTON_GuardarEntrada.UseVisualStyleBackColor = True
        Me.BOTON_GuardarEntrada.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(345, 8)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(57, 34)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'BOTON_CatalogoProductos
        '
        Me.BOTON_CatalogoProductos.Location = New System.Drawing.Point(245, 8)
        Me.BOTON_CatalogoProductos.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BOTON_CatalogoProductos.Name = "BOTON_CatalogoProductos"
        Me.BOTON_CatalogoProductos.Size = New System.Drawing.Size(95, 34)
        Me.BOTON_CatalogoProductos.TabIndex = 8
        Me.BOTON_CatalogoProductos.Text = "Catalogo de Productos"
        Me.BOTON_CatalogoProductos.UseVisualStyleBackColor = True
        Me.BOTON_CatalogoProductos.Visible = False
        '
        'CatalogoProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 511)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.BOTON_CatalogoProductos)
        Me.Controls.Add(Me.BOTON_GuardarEntrada)
        Me.Controls.Add(Me.BOTON_Guardar)
        Me.Controls.Add(Me.BOTON_BorrarTodos)
        Me.Controls.Add(Me.LABEL_TotalProductos)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BOTON_DetalleProductos)
        Me.Controls.Add(Me.BOTON_ListaPreciosPDV)
        Me.Controls.Add(Me.DATAGRID_ProductosDetalle)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "CatalogoProductos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Catalogo de Productos"
        CType(Me.DATAGRID_ProductosDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DATAGRID_ProductosDetalle As System.Windows.Forms.DataGridView
    Friend WithEvents BOTON_ListaPreciosPDV As System.Windows.Forms.Button
    Friend WithEvents BOTON_DetalleProductos As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LABEL_TotalProductos As System.Windows.Forms.Label
    Friend WithEvents BOTON_BorrarTodos As System.Windows.Forms.Button
    Friend WithEvents BOTON_Guardar As System.Windows.Forms.Button
    Friend WithEvents BOTON_GuardarEntrada As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BOTON_CatalogoProductos As System.Windows.Forms.Button

End Class
