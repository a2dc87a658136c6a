<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FiltraAsentamientos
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TEXTBOX_Buscar = New System.Windows.Forms.TextBox()
        Me.FRAME_Aplicar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Aplicar = New System.Windows.Forms.PictureBox()
        Me.FRAME_Cancelar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Cancelar = New System.Windows.Forms.PictureBox()
        Me.Datos = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.COMBO_Campo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FRAME_Aplicar.SuspendLayout()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_Cancelar.SuspendLayout()
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Buscar:"
        '
        'TEXTBOX_Buscar
        '
        Me.TEXTBOX_Buscar.Location = New System.Drawing.Point(61, 109)
        Me.TEXTBOX_Buscar.Name = "TEXTBOX_Buscar"
        Me.TEXTBOX_Buscar.Size = New System.Drawing.Size(292, 20)
        Me.TEXTBOX_Buscar.TabIndex = 32
        '
        'FRAME_Aplicar
        '
        Me.FRAME_Aplicar.Controls.Add(Me.PICTURE_Aplicar)
        Me.FRAME_Aplicar.Location = New System.Drawing.Point(573, 18)
        Me.FRAME_Aplicar.Name = "FRAME_Aplicar"
        Me.FRAME_Aplicar.Size = New System.Drawing.Size(96, 89)
        Me.FRAME_Aplicar.TabIndex = 36
        Me.FRAME_Aplicar.TabStop = False
        Me.FRAME_Aplicar.Text = "[ENT] Aplicar"
        '
        'PICTURE_Aplicar
        '
        Me.PICTURE_Aplicar.Image = My.Resources.Resources.Crystal_Clear_action_apply
        Me.PICTURE_Aplicar.Location = New System.Drawing.Point(16, 16)
        Me.PICTURE_Aplicar.Name = "PICTURE_Aplicar"
        Me.PICTURE_Aplicar.Size = New System.Drawing.Size(64, 64)
        Me.PICTURE_Aplicar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Aplicar.TabIndex = 3
        Me.PICTURE_Aplicar.TabStop = False
        '
        'FRAME_Cancelar
        '
        Me.FRAME_Cancelar.Controls.Add(Me.PICTURE_Cancelar)
        Me.FRAME_Cancelar.Location = New System.Drawing.Point(686, 18)
        Me.FRAME_Cancelar.Name = "FRAME_Cancelar"
        Me.FRAME_Cancelar.Size = New System.Drawing.Size(91, 89)
        Me.FRAME_Cancelar.TabIndex = 35
        Me.FRAME_Cancelar.TabStop = False
        Me.FRAME_Cancelar.Text = "[ESC] Salir"
        '
        'PICTURE_Cancelar
        '
        Me.PICTURE_Cancelar.Image = My.Resources.Resources.Crystal_Clear_app_desktop_enhancements
        Me.PICTURE_Cancelar.Location = New System.Drawing.Point(12, 16)
        Me.PICTURE_Cancelar.Name = "PICTURE_Cancelar"
        Me.PICTURE_Cancelar.Size = New System.Drawing.Size(64, 64)
        Me.PICTURE_Cancelar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Cancelar.TabIndex = 4
        Me.PICTURE_Cancelar.TabStop = False
        '
        'Datos
        '
        Me.Datos.AllowUserToAddRows = False
        Me.Datos.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Datos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.Datos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Datos.DefaultCellStyle = DataGridViewCellStyle5
        Me.Datos.Location = New System.Drawing.Point(5, 146)
        Me.Datos.Name = "Datos"
        Me.Datos.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Datos.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.Datos.Size = New System.Drawing.Size(773, 247)
        Me.Datos.TabIndex = 33
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(324, 20)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Búsqueda de Avanzada Asentamientos"
        '
        'COMBO_Campo
        '
        Me.COMBO_Campo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.COMBO_Campo.FormattingEnabled = True
        Me.COMBO_Campo.Items.AddRange(New Object() {"CODIGO_POSTAL", "ASENTAMIENTO"})
        Me.COMBO_Campo.Location = New System.Drawing.Point(61, 67)
        Me.COMBO_Campo.Name = "COMBO_Campo"
        Me.COMBO_Campo.Size = New System.Drawing.Size(169, 21)
        Me.COMBO_Campo.TabIndex = 38
        Me.COMBO_Campo.Text = "ASENTAMIENTO"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(29, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Por:"
        '
        'FiltraAsentamientos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 512)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.COMBO_Campo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TEXTBOX_Buscar)
        Me.Controls.Add(Me.FRAME_Aplicar)
        Me.Controls.Add(Me.FRAME_Cancelar)
        Me.Controls.Add(Me.Datos)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FiltraAsentamientos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FiltraAsentamientos"
        Me.FRAME_Aplicar.ResumeLayout(False)
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Cancelar.ResumeLayout(False)
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_Buscar As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Aplicar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Aplicar As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_Cancelar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Cancelar As System.Windows.Forms.PictureBox
    Friend WithEvents Datos As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents COMBO_Campo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
