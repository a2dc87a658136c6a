<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AltaPaso4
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LABEL_TextoAltaPaso1 = New System.Windows.Forms.Label()
        Me.LABEL_Pais = New System.Windows.Forms.Label()
        Me.LABEL_CodigoPostal = New System.Windows.Forms.Label()
        Me.TEXTBOX_CodigoPostal = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.COMBO_LugNac = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TEXTBOX_Buscar = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.COMBO_Municipio = New System.Windows.Forms.ComboBox()
        Me.FRAME_Aplicar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Aplicar = New System.Windows.Forms.PictureBox()
        Me.FRAME_Cancelar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Cancelar = New System.Windows.Forms.PictureBox()
        Me.FRAME_Aplicar.SuspendLayout()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_Cancelar.SuspendLayout()
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Estado y Municipio"
        '
        'LABEL_TextoAltaPaso1
        '
        Me.LABEL_TextoAltaPaso1.AutoSize = True
        Me.LABEL_TextoAltaPaso1.Location = New System.Drawing.Point(12, 52)
        Me.LABEL_TextoAltaPaso1.Name = "LABEL_TextoAltaPaso1"
        Me.LABEL_TextoAltaPaso1.Size = New System.Drawing.Size(270, 13)
        Me.LABEL_TextoAltaPaso1.TabIndex = 13
        Me.LABEL_TextoAltaPaso1.Text = "Elija el Estado y el Municipio donde Radica el Cliente."
        '
        'LABEL_Pais
        '
        Me.LABEL_Pais.AutoSize = True
        Me.LABEL_Pais.Location = New System.Drawing.Point(12, 70)
        Me.LABEL_Pais.Name = "LABEL_Pais"
        Me.LABEL_Pais.Size = New System.Drawing.Size(32, 13)
        Me.LABEL_Pais.TabIndex = 15
        Me.LABEL_Pais.Text = "País:"
        '
        'LABEL_CodigoPostal
        '
        Me.LABEL_CodigoPostal.AutoSize = True
        Me.LABEL_CodigoPostal.Location = New System.Drawing.Point(7, 100)
        Me.LABEL_CodigoPostal.Name = "LABEL_CodigoPostal"
        Me.LABEL_CodigoPostal.Size = New System.Drawing.Size(75, 13)
        Me.LABEL_CodigoPostal.TabIndex = 16
        Me.LABEL_CodigoPostal.Text = "Codigo Postal:"
        '
        'TEXTBOX_CodigoPostal
        '
        Me.TEXTBOX_CodigoPostal.Location = New System.Drawing.Point(88, 97)
        Me.TEXTBOX_CodigoPostal.Name = "TEXTBOX_CodigoPostal"
        Me.TEXTBOX_CodigoPostal.Size = New System.Drawing.Size(207, 20)
        Me.TEXTBOX_CodigoPostal.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(39, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Estado:"
        '
        'COMBO_LugNac
        '
        Me.COMBO_LugNac.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.COMBO_LugNac.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.COMBO_LugNac.FormattingEnabled = True
        Me.COMBO_LugNac.Location = New System.Drawing.Point(88, 123)
        Me.COMBO_LugNac.Name = "COMBO_LugNac"
        Me.COMBO_LugNac.Size = New System.Drawing.Size(207, 21)
        Me.COMBO_LugNac.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(39, 153)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Buscar:"
        '
        'TEXTBOX_Buscar
        '
        Me.TEXTBOX_Buscar.Location = New System.Drawing.Point(88, 150)
        Me.TEXTBOX_Buscar.Name = "TEXTBOX_Buscar"
        Me.TEXTBOX_Buscar.Size = New System.Drawing.Size(207, 20)
        Me.TEXTBOX_Buscar.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 179)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Municipio/Delg:"
        '
        'COMBO_Municipio
        '
        Me.COMBO_Municipio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.COMBO_Municipio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.COMBO_Municipio.FormattingEnabled = True
        Me.COMBO_Municipio.Location = New System.Drawing.Point(88, 176)
        Me.COMBO_Municipio.Name = "COMBO_Municipio"
        Me.COMBO_Municipio.Size = New System.Drawing.Size(207, 21)
        Me.COMBO_Municipio.TabIndex = 4
        '
        'FRAME_Aplicar
        '
        Me.FRAME_Aplicar.Controls.Add(Me.PICTURE_Aplicar)
        Me.FRAME_Aplicar.Location = New System.Drawing.Point(87, 215)
        Me.FRAME_Aplicar.Name = "FRAME_Aplicar"
        Me.FRAME_Aplicar.Size = New System.Drawing.Size(96, 89)
        Me.FRAME_Aplicar.TabIndex = 22
        Me.FRAME_Aplicar.TabStop = False
        Me.FRAME_Aplicar.Text = "[ENT] Aplicar"
        '
        'PICTURE_Aplicar
        '
        Me.PICTURE_Aplicar.Location = New System.Drawing.Point(16, 16)
        Me.PICTURE_Aplicar.Name = "PICTURE_Aplicar"
        Me.PICTURE_Aplicar.Size = New System.Drawing.Size(64, 64)
        Me.PICTURE_Aplicar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Aplicar.TabIndex = 5
        Me.PICTURE_Aplicar.TabStop = False
        '
        'FRAME_Cancelar
        '
        Me.FRAME_Cancelar.Controls.Add(Me.PICTURE_Cancelar)
        Me.FRAME_Cancelar.Location = New System.Drawing.Point(200, 215)
        Me.FRAME_Cancelar.Name = "FRAME_Cancelar"
        Me.FRAME_Cancelar.Size = New System.Drawing.Size(91, 89)
        Me.FRAME_Cancelar.TabIndex = 21
        Me.FRAME_Cancelar.TabStop = False
        Me.FRAME_Cancelar.Text = "[ESC] Salir"
        '
        'PICTURE_Cancelar
        '
        Me.PICTURE_Cancelar.Location = New System.Drawing.Point(12, 16)
        Me.PICTURE_Cancelar.Name = "PICTURE_Cancelar"
        Me.PICTURE_Cancelar.Size = New System.Drawing.Size(64, 64)
        Me.PICTURE_Cancelar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Cancelar.TabIndex = 6
        Me.PICTURE_Cancelar.TabStop = False
        '
        'AltaPaso4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(348, 316)
        Me.ControlBox = False
        Me.Controls.Add(Me.FRAME_Aplicar)
        Me.Controls.Add(Me.FRAME_Cancelar)
        Me.Controls.Add(Me.COMBO_Municipio)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TEXTBOX_Buscar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.COMBO_LugNac)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TEXTBOX_CodigoPostal)
        Me.Controls.Add(Me.LABEL_CodigoPostal)
        Me.Controls.Add(Me.LABEL_Pais)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LABEL_TextoAltaPaso1)
        Me.Name = "AltaPaso4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AltaPaso4"
        Me.FRAME_Aplicar.ResumeLayout(False)
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Cancelar.ResumeLayout(False)
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LABEL_TextoAltaPaso1 As System.Windows.Forms.Label
    Friend WithEvents LABEL_Pais As System.Windows.Forms.Label
    Friend WithEvents LABEL_CodigoPostal As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_CodigoPostal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents COMBO_LugNac As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_Buscar As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents COMBO_Municipio As System.Windows.Forms.ComboBox
    Friend WithEvents FRAME_Aplicar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Aplicar As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_Cancelar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Cancelar As System.Windows.Forms.PictureBox
End Class
