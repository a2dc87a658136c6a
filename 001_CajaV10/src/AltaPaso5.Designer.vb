<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AltaPaso5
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LABEL_TextoAltaPaso1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TEXTBOX_Calle = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TEXTBOX_NumExt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TEXTBOX_NumInt = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TEXTBOX_Tel1 = New System.Windows.Forms.TextBox()
        Me.LABEL_Asentamiento = New System.Windows.Forms.Label()
        Me.COMBO_Pais = New System.Windows.Forms.ComboBox()
        Me.COMBO_Estado = New System.Windows.Forms.ComboBox()
        Me.COMBO_Municipio = New System.Windows.Forms.ComboBox()
        Me.COMBO_Ciudad = New System.Windows.Forms.ComboBox()
        Me.COMBO_Asenta = New System.Windows.Forms.ComboBox()
        Me.LABEL_CodigoPostal = New System.Windows.Forms.Label()
        Me.TEXTBOX_CodigoPostal = New System.Windows.Forms.TextBox()
        Me.FRAME_Aplicar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Aplicar = New System.Windows.Forms.PictureBox()
        Me.FRAME_Cancelar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Cancelar = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TEXTBOX_Tel2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TEXTBOX_Email = New System.Windows.Forms.TextBox()
        Me.TOOLTIP_Campos = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.Label1.Size = New System.Drawing.Size(84, 20)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Dirección"
        '
        'LABEL_TextoAltaPaso1
        '
        Me.LABEL_TextoAltaPaso1.AutoSize = True
        Me.LABEL_TextoAltaPaso1.Location = New System.Drawing.Point(12, 52)
        Me.LABEL_TextoAltaPaso1.Name = "LABEL_TextoAltaPaso1"
        Me.LABEL_TextoAltaPaso1.Size = New System.Drawing.Size(136, 13)
        Me.LABEL_TextoAltaPaso1.TabIndex = 29
        Me.LABEL_TextoAltaPaso1.Text = "Llene los Datos Necesarios"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(50, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "País:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(39, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Estado:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Municipio/Delg:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(39, 175)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Ciudad:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(49, 254)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "Calle:"
        '
        'TEXTBOX_Calle
        '
        Me.TEXTBOX_Calle.Location = New System.Drawing.Point(88, 251)
        Me.TEXTBOX_Calle.Name = "TEXTBOX_Calle"
        Me.TEXTBOX_Calle.Size = New System.Drawing.Size(207, 20)
        Me.TEXTBOX_Calle.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 280)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Num Exterior:"
        '
        'TEXTBOX_NumExt
        '
        Me.TEXTBOX_NumExt.Location = New System.Drawing.Point(88, 277)
        Me.TEXTBOX_NumExt.Name = "TEXTBOX_NumExt"
        Me.TEXTBOX_NumExt.Size = New System.Drawing.Size(207, 20)
        Me.TEXTBOX_NumExt.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 306)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Num Interior:"
        '
        'TEXTBOX_NumInt
        '
        Me.TEXTBOX_NumInt.Location = New System.Drawing.Point(88, 303)
        Me.TEXTBOX_NumInt.Name = "TEXTBOX_NumInt"
        Me.TEXTBOX_NumInt.Size = New System.Drawing.Size(207, 20)
        Me.TEXTBOX_NumInt.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(30, 332)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 46
        Me.Label9.Text = "Telefono1:"
        '
        'TEXTBOX_Tel1
        '
        Me.TEXTBOX_Tel1.Location = New System.Drawing.Point(88, 329)
        Me.TEXTBOX_Tel1.Name = "TEXTBOX_Tel1"
        Me.TEXTBOX_Tel1.Size = New System.Drawing.Size(207, 20)
        Me.TEXTBOX_Tel1.TabIndex = 10
        '
        'LABEL_Asentamiento
        '
        Me.LABEL_Asentamiento.AutoSize = True
        Me.LABEL_Asentamiento.Location = New System.Drawing.Point(8, 228)
        Me.LABEL_Asentamiento.Name = "LABEL_Asentamiento"
        Me.LABEL_Asentamiento.Size = New System.Drawing.Size(74, 13)
        Me.LABEL_Asentamiento.TabIndex = 48
        Me.LABEL_Asentamiento.Text = "Asentamiento:"
        '
        'COMBO_Pais
        '
        Me.COMBO_Pais.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.COMBO_Pais.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.COMBO_Pais.FormattingEnabled = True
        Me.COMBO_Pais.Location = New System.Drawing.Point(88, 89)
        Me.COMBO_Pais.Name = "COMBO_Pais"
        Me.COMBO_Pais.Size = New System.Drawing.Size(206, 21)
        Me.COMBO_Pais.TabIndex = 1
        '
        'COMBO_Estado
        '
        Me.COMBO_Estado.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.COMBO_Estado.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.COMBO_Estado.FormattingEnabled = True
        Me.COMBO_Estado.Location = New System.Drawing.Point(88, 145)
        Me.COMBO_Estado.Name = "COMBO_Estado"
        Me.COMBO_Estado.Size = New System.Drawing.Size(206, 21)
        Me.COMBO_Estado.TabIndex = 3
        '
        'COMBO_Municipio
        '
        Me.COMBO_Municipio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.COMBO_Municipio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.COMBO_Municipio.FormattingEnabled = True
        Me.COMBO_Municipio.Location = New System.Drawing.Point(89, 198)
        Me.COMBO_Municipio.Name = "COMBO_Municipio"
        Me.COMBO_Municipio.Size = New System.Drawing.Size(206, 21)
        Me.COMBO_Municipio.TabIndex = 5
        '
        'COMBO_Ciudad
        '
        Me.COMBO_Ciudad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.COMBO_Ciudad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.COMBO_Ciudad.FormattingEnabled = True
        Me.COMBO_Ciudad.Location = New System.Drawing.Point(89, 172)
        Me.COMBO_Ciudad.Name = "COMBO_Ciudad"
        Me.COMBO_Ciudad.Size = New System.Drawing.Size(206, 21)
        Me.COMBO_Ciudad.TabIndex = 4
        '
        'COMBO_Asenta
        '
        Me.COMBO_Asenta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.COMBO_Asenta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.COMBO_Asenta.FormattingEnabled = True
        Me.COMBO_Asenta.Location = New System.Drawing.Point(89, 225)
        Me.COMBO_Asenta.Name = "COMBO_Asenta"
        Me.COMBO_Asenta.Size = New System.Drawing.Size(206, 21)
        Me.COMBO_Asenta.TabIndex = 6
        '
        'LABEL_CodigoPostal
        '
        Me.LABEL_CodigoPostal.AutoSize = True
        Me.LABEL_CodigoPostal.Location = New System.Drawing.Point(7, 119)
        Me.LABEL_CodigoPostal.Name = "LABEL_CodigoPostal"
        Me.LABEL_CodigoPostal.Size = New System.Drawing.Size(75, 13)
        Me.LABEL_CodigoPostal.TabIndex = 54
        Me.LABEL_CodigoPostal.Text = "Codigo Postal:"
        '
        'TEXTBOX_CodigoPostal
        '
        Me.TEXTBOX_CodigoPostal.Location = New System.Drawing.Point(87, 116)
        Me.TEXTBOX_CodigoPostal.Name = "TEXTBOX_CodigoPostal"
        Me.TEXTBOX_CodigoPostal.Size = New System.Drawing.Size(207, 20)
        Me.TEXTBOX_CodigoPostal.TabIndex = 2
        '
        'FRAME_Aplicar
        '
        Me.FRAME_Aplicar.Controls.Add(Me.PICTURE_Aplicar)
        Me.FRAME_Aplicar.Location = New System.Drawing.Point(87, 411)
        Me.FRAME_Aplicar.Name = "FRAME_Aplicar"
        Me.FRAME_Aplicar.Size = New System.Drawing.Size(96, 89)
        Me.FRAME_Aplicar.TabIndex = 56
        Me.FRAME_Aplicar.TabStop = False
        Me.FRAME_Aplicar.Text = "[ENT] Aplicar"
        '
        'PICTURE_Aplicar
        '
        Me.PICTURE_Aplicar.Image = Global.CajaV10.My.Resources.Resources.Crystal_Clear_action_apply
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
        Me.FRAME_Cancelar.Location = New System.Drawing.Point(200, 411)
        Me.FRAME_Cancelar.Name = "FRAME_Cancelar"
        Me.FRAME_Cancelar.Size = New System.Drawing.Size(91, 89)
        Me.FRAME_Cancelar.TabIndex = 55
        Me.FRAME_Cancelar.TabStop = False
        Me.FRAME_Cancelar.Text = "[ESC] Salir"
        '
        'PICTURE_Cancelar
        '
        Me.PICTURE_Cancelar.Image = Global.CajaV10.My.Resources.Resources.Crystal_Clear_app_desktop_enhancements
        Me.PICTURE_Cancelar.Location = New System.Drawing.Point(12, 16)
        Me.PICTURE_Cancelar.Name = "PICTURE_Cancelar"
        Me.PICTURE_Cancelar.Size = New System.Drawing.Size(64, 64)
        Me.PICTURE_Cancelar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICTURE_Cancelar.TabIndex = 4
        Me.PICTURE_Cancelar.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(31, 358)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 58
        Me.Label12.Text = "Telefono2:"
        '
        'TEXTBOX_Tel2
        '
        Me.TEXTBOX_Tel2.Location = New System.Drawing.Point(89, 355)
        Me.TEXTBOX_Tel2.Name = "TEXTBOX_Tel2"
        Me.TEXTBOX_Tel2.Size = New System.Drawing.Size(207, 20)
        Me.TEXTBOX_Tel2.TabIndex = 57
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(47, 384)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 60
        Me.Label13.Text = "Email:"
        '
        'TEXTBOX_Email
        '
        Me.TEXTBOX_Email.Location = New System.Drawing.Point(89, 381)
        Me.TEXTBOX_Email.Name = "TEXTBOX_Email"
        Me.TEXTBOX_Email.Size = New System.Drawing.Size(207, 20)
        Me.TEXTBOX_Email.TabIndex = 59
        '
        'TOOLTIP_Campos
        '
        Me.TOOLTIP_Campos.ShowAlways = True
        '
        'AltaPaso5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(348, 512)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TEXTBOX_Email)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TEXTBOX_Tel2)
        Me.Controls.Add(Me.FRAME_Aplicar)
        Me.Controls.Add(Me.FRAME_Cancelar)
        Me.Controls.Add(Me.TEXTBOX_CodigoPostal)
        Me.Controls.Add(Me.LABEL_CodigoPostal)
        Me.Controls.Add(Me.COMBO_Asenta)
        Me.Controls.Add(Me.COMBO_Ciudad)
        Me.Controls.Add(Me.COMBO_Municipio)
        Me.Controls.Add(Me.COMBO_Estado)
        Me.Controls.Add(Me.COMBO_Pais)
        Me.Controls.Add(Me.LABEL_Asentamiento)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TEXTBOX_Tel1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TEXTBOX_NumInt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TEXTBOX_NumExt)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TEXTBOX_Calle)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LABEL_TextoAltaPaso1)
        Me.Name = "AltaPaso5"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AltaPaso5"
        Me.FRAME_Aplicar.ResumeLayout(False)
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Cancelar.ResumeLayout(False)
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LABEL_TextoAltaPaso1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_Calle As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_NumExt As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_NumInt As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_Tel1 As System.Windows.Forms.TextBox
    Friend WithEvents LABEL_Asentamiento As System.Windows.Forms.Label
    Friend WithEvents COMBO_Pais As System.Windows.Forms.ComboBox
    Friend WithEvents COMBO_Estado As System.Windows.Forms.ComboBox
    Friend WithEvents COMBO_Municipio As System.Windows.Forms.ComboBox
    Friend WithEvents COMBO_Ciudad As System.Windows.Forms.ComboBox
    Friend WithEvents COMBO_Asenta As System.Windows.Forms.ComboBox
    Friend WithEvents LABEL_CodigoPostal As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_CodigoPostal As System.Windows.Forms.TextBox
    Friend WithEvents FRAME_Aplicar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Aplicar As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_Cancelar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Cancelar As System.Windows.Forms.PictureBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_Tel2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_Email As System.Windows.Forms.TextBox
    Friend WithEvents TOOLTIP_Campos As System.Windows.Forms.ToolTip
End Class
