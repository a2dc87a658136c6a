<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AltaPaso2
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
        Me.TEXTBOX_CURP = New System.Windows.Forms.TextBox()
        Me.LABEL_SegApe = New System.Windows.Forms.Label()
        Me.LABEL_LugNac = New System.Windows.Forms.Label()
        Me.TEXTBOX_SegApe = New System.Windows.Forms.TextBox()
        Me.DateTime_FecNac = New System.Windows.Forms.DateTimePicker()
        Me.LABEL_PrimApe = New System.Windows.Forms.Label()
        Me.LABEL_FecNac = New System.Windows.Forms.Label()
        Me.TEXTBOX_Nombres = New System.Windows.Forms.TextBox()
        Me.COMBO_LugNac = New System.Windows.Forms.ComboBox()
        Me.LABEL_Nombres = New System.Windows.Forms.Label()
        Me.LABEL_Sexo = New System.Windows.Forms.Label()
        Me.TEXTBOX_PrimApe = New System.Windows.Forms.TextBox()
        Me.COMBO_Sexo = New System.Windows.Forms.ComboBox()
        Me.LABEL_CURP = New System.Windows.Forms.Label()
        Me.B_FechaNac = New System.Windows.Forms.Label()
        Me.BOTON_ConsultarCurp = New System.Windows.Forms.Button()
        Me.B_Control_Fecha = New System.Windows.Forms.Label()
        Me.FRAME_Cancelar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Cancelar = New System.Windows.Forms.PictureBox()
        Me.FRAME_Aplicar = New System.Windows.Forms.GroupBox()
        Me.PICTURE_Aplicar = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LABEL_TextoAltaPaso1 = New System.Windows.Forms.Label()
        Me.FRAME_Cancelar.SuspendLayout()
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRAME_Aplicar.SuspendLayout()
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TEXTBOX_CURP
        '
        Me.TEXTBOX_CURP.Location = New System.Drawing.Point(54, 236)
        Me.TEXTBOX_CURP.Name = "TEXTBOX_CURP"
        Me.TEXTBOX_CURP.ReadOnly = True
        Me.TEXTBOX_CURP.Size = New System.Drawing.Size(142, 20)
        Me.TEXTBOX_CURP.TabIndex = 6
        '
        'LABEL_SegApe
        '
        Me.LABEL_SegApe.AutoSize = True
        Me.LABEL_SegApe.Location = New System.Drawing.Point(11, 134)
        Me.LABEL_SegApe.Name = "LABEL_SegApe"
        Me.LABEL_SegApe.Size = New System.Drawing.Size(90, 13)
        Me.LABEL_SegApe.TabIndex = 9
        Me.LABEL_SegApe.Text = "Segundo Apellido"
        '
        'LABEL_LugNac
        '
        Me.LABEL_LugNac.AutoSize = True
        Me.LABEL_LugNac.Location = New System.Drawing.Point(11, 187)
        Me.LABEL_LugNac.Name = "LABEL_LugNac"
        Me.LABEL_LugNac.Size = New System.Drawing.Size(60, 13)
        Me.LABEL_LugNac.TabIndex = 11
        Me.LABEL_LugNac.Text = "Lugar Nac."
        '
        'TEXTBOX_SegApe
        '
        Me.TEXTBOX_SegApe.Location = New System.Drawing.Point(104, 131)
        Me.TEXTBOX_SegApe.Name = "TEXTBOX_SegApe"
        Me.TEXTBOX_SegApe.ReadOnly = True
        Me.TEXTBOX_SegApe.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_SegApe.TabIndex = 2
        '
        'DateTime_FecNac
        '
        Me.DateTime_FecNac.Location = New System.Drawing.Point(74, 210)
        Me.DateTime_FecNac.Name = "DateTime_FecNac"
        Me.DateTime_FecNac.Size = New System.Drawing.Size(205, 20)
        Me.DateTime_FecNac.TabIndex = 5
        '
        'LABEL_PrimApe
        '
        Me.LABEL_PrimApe.AutoSize = True
        Me.LABEL_PrimApe.Location = New System.Drawing.Point(10, 109)
        Me.LABEL_PrimApe.Name = "LABEL_PrimApe"
        Me.LABEL_PrimApe.Size = New System.Drawing.Size(76, 13)
        Me.LABEL_PrimApe.TabIndex = 7
        Me.LABEL_PrimApe.Text = "Primer Apellido"
        '
        'LABEL_FecNac
        '
        Me.LABEL_FecNac.AutoSize = True
        Me.LABEL_FecNac.Location = New System.Drawing.Point(11, 216)
        Me.LABEL_FecNac.Name = "LABEL_FecNac"
        Me.LABEL_FecNac.Size = New System.Drawing.Size(63, 13)
        Me.LABEL_FecNac.TabIndex = 13
        Me.LABEL_FecNac.Text = "Fecha Nac."
        '
        'TEXTBOX_Nombres
        '
        Me.TEXTBOX_Nombres.Location = New System.Drawing.Point(89, 80)
        Me.TEXTBOX_Nombres.Name = "TEXTBOX_Nombres"
        Me.TEXTBOX_Nombres.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_Nombres.TabIndex = 0
        '
        'COMBO_LugNac
        '
        Me.COMBO_LugNac.AutoCompleteCustomSource.AddRange(New String() {"AS-AGUASCALIENTES", "BC-BAJA CALIFORNIA", "BS-BAJA CALIFORNIA SUR", "CC-CAMPECHE", "CL-COAHUILA DE ZARAGOZA", "CM-COLIMA", "CS-CHIAPAS", "CH-CHIHUAHUA", "DF-DISTRITO FEDERAL", "DG-DURANGO", "GT-GUANAJUATO", "GR-GUERRERO", "HG-HIDALGO", "JC-JALISCO", "MC-MEXICO", "MN-MICHOACAN DE OCAMPO", "MS-MORELOS", "NT-NAYARIT", "NL-NUEVO LEON", "OC-OAXACA", "PL-PUEBLA", "QT-QUERETARO DE ARTEAGA", "QR-QUINTANA ROO", "SP-SAN LUIS POTOSI", "SL-SINALOA", "SR-SONORA", "TC-TABASCO", "TS-TAMAULIPAS", "TL-TLAXCALA", "VZ-VERACRUZ", "YN-YUCATAN", "ZS-ZACATECAS", "NE-NACIDO EN EL EXTRANJERO"})
        Me.COMBO_LugNac.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.COMBO_LugNac.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.COMBO_LugNac.Enabled = False
        Me.COMBO_LugNac.FormattingEnabled = True
        Me.COMBO_LugNac.Items.AddRange(New Object() {"AS-AGUASCALIENTES", "BC-BAJA CALIFORNIA", "BS-BAJA CALIFORNIA SUR", "CC-CAMPECHE", "CL-COAHUILA DE ZARAGOZA", "CM-COLIMA", "CS-CHIAPAS", "CH-CHIHUAHUA", "DF-DISTRITO FEDERAL", "DG-DURANGO", "GT-GUANAJUATO", "GR-GUERRERO", "HG-HIDALGO", "JC-JALISCO", "MC-MEXICO", "MN-MICHOACAN DE OCAMPO", "MS-MORELOS", "NT-NAYARIT", "NL-NUEVO LEON", "OC-OAXACA", "PL-PUEBLA", "QT-QUERETARO DE ARTEAGA", "QR-QUINTANA ROO", "SP-SAN LUIS POTOSI", "SL-SINALOA", "SR-SONORA", "TC-TABASCO", "TS-TAMAULIPAS", "TL-TLAXCALA", "VZ-VERACRUZ", "YN-YUCATAN", "ZS-ZACATECAS", "NE-NACIDO EN EL EXTRANJERO"})
        Me.COMBO_LugNac.Location = New System.Drawing.Point(74, 184)
        Me.COMBO_LugNac.Name = "COMBO_LugNac"
        Me.COMBO_LugNac.Size = New System.Drawing.Size(205, 21)
        Me.COMBO_LugNac.TabIndex = 4
        Me.COMBO_LugNac.Text = "Elija una Opción"
        '
        'LABEL_Nombres
        '
        Me.LABEL_Nombres.AutoSize = True
        Me.LABEL_Nombres.Location = New System.Drawing.Point(11, 83)
        Me.LABEL_Nombres.Name = "LABEL_Nombres"
        Me.LABEL_Nombres.Size = New System.Drawing.Size(55, 13)
        Me.LABEL_Nombres.TabIndex = 5
        Me.LABEL_Nombres.Text = "Nombre(s)"
        '
        'LABEL_Sexo
        '
        Me.LABEL_Sexo.AutoSize = True
        Me.LABEL_Sexo.Location = New System.Drawing.Point(10, 162)
        Me.LABEL_Sexo.Name = "LABEL_Sexo"
        Me.LABEL_Sexo.Size = New System.Drawing.Size(31, 13)
        Me.LABEL_Sexo.TabIndex = 15
        Me.LABEL_Sexo.Text = "Sexo"
        '
        'TEXTBOX_PrimApe
        '
        Me.TEXTBOX_PrimApe.Location = New System.Drawing.Point(89, 106)
        Me.TEXTBOX_PrimApe.Name = "TEXTBOX_PrimApe"
        Me.TEXTBOX_PrimApe.ReadOnly = True
        Me.TEXTBOX_PrimApe.Size = New System.Drawing.Size(149, 20)
        Me.TEXTBOX_PrimApe.TabIndex = 1
        '
        'COMBO_Sexo
        '
        Me.COMBO_Sexo.AutoCompleteCustomSource.AddRange(New String() {"HOMBRE", "MUJER"})
        Me.COMBO_Sexo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.COMBO_Sexo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.COMBO_Sexo.Enabled = False
        Me.COMBO_Sexo.FormattingEnabled = True
        Me.COMBO_Sexo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.COMBO_Sexo.Items.AddRange(New Object() {"HOMBRE", "MUJER"})
        Me.COMBO_Sexo.Location = New System.Drawing.Point(47, 157)
        Me.COMBO_Sexo.Name = "COMBO_Sexo"
        Me.COMBO_Sexo.Size = New System.Drawing.Size(149, 21)
        Me.COMBO_Sexo.TabIndex = 3
        Me.COMBO_Sexo.Text = "Elija una Opción"
        '
        'LABEL_CURP
        '
        Me.LABEL_CURP.AutoSize = True
        Me.LABEL_CURP.Location = New System.Drawing.Point(11, 239)
        Me.LABEL_CURP.Name = "LABEL_CURP"
        Me.LABEL_CURP.Size = New System.Drawing.Size(40, 13)
        Me.LABEL_CURP.TabIndex = 2
        Me.LABEL_CURP.Text = "CURP:"
        '
        'B_FechaNac
        '
        Me.B_FechaNac.AutoSize = True
        Me.B_FechaNac.Location = New System.Drawing.Point(38, 277)
        Me.B_FechaNac.Name = "B_FechaNac"
        Me.B_FechaNac.Size = New System.Drawing.Size(37, 13)
        Me.B_FechaNac.TabIndex = 18
        Me.B_FechaNac.Text = "Fecha"
        Me.B_FechaNac.Visible = False
        '
        'BOTON_ConsultarCurp
        '
        Me.BOTON_ConsultarCurp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BOTON_ConsultarCurp.ForeColor = System.Drawing.Color.Black
        Me.BOTON_ConsultarCurp.Location = New System.Drawing.Point(201, 236)
        Me.BOTON_ConsultarCurp.Name = "BOTON_ConsultarCurp"
        Me.BOTON_ConsultarCurp.Size = New System.Drawing.Size(108, 27)
        Me.BOTON_ConsultarCurp.TabIndex = 7
        Me.BOTON_ConsultarCurp.Text = "CONSULTAR [F4]"
        Me.BOTON_ConsultarCurp.UseVisualStyleBackColor = False
        '
        'B_Control_Fecha
        '
        Me.B_Control_Fecha.AutoSize = True
        Me.B_Control_Fecha.Location = New System.Drawing.Point(12, 277)
        Me.B_Control_Fecha.Name = "B_Control_Fecha"
        Me.B_Control_Fecha.Size = New System.Drawing.Size(13, 13)
        Me.B_Control_Fecha.TabIndex = 17
        Me.B_Control_Fecha.Text = "0"
        Me.B_Control_Fecha.Visible = False
        '
        'FRAME_Cancelar
        '
        Me.FRAME_Cancelar.Controls.Add(Me.PICTURE_Cancelar)
        Me.FRAME_Cancelar.Location = New System.Drawing.Point(170, 306)
        Me.FRAME_Cancelar.Name = "FRAME_Cancelar"
        Me.FRAME_Cancelar.Size = New System.Drawing.Size(91, 89)
        Me.FRAME_Cancelar.TabIndex = 19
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
        'FRAME_Aplicar
        '
        Me.FRAME_Aplicar.Controls.Add(Me.PICTURE_Aplicar)
        Me.FRAME_Aplicar.Location = New System.Drawing.Point(57, 306)
        Me.FRAME_Aplicar.Name = "FRAME_Aplicar"
        Me.FRAME_Aplicar.Size = New System.Drawing.Size(96, 89)
        Me.FRAME_Aplicar.TabIndex = 20
        Me.FRAME_Aplicar.TabStop = False
        Me.FRAME_Aplicar.Text = "[F5] Aplicar"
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 20)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Consulta de CURP"
        '
        'LABEL_TextoAltaPaso1
        '
        Me.LABEL_TextoAltaPaso1.AutoSize = True
        Me.LABEL_TextoAltaPaso1.Location = New System.Drawing.Point(16, 43)
        Me.LABEL_TextoAltaPaso1.Name = "LABEL_TextoAltaPaso1"
        Me.LABEL_TextoAltaPaso1.Size = New System.Drawing.Size(225, 13)
        Me.LABEL_TextoAltaPaso1.TabIndex = 21
        Me.LABEL_TextoAltaPaso1.Text = "Rellene los datos para la consulta de la CURP"
        '
        'AltaPaso2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(321, 404)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LABEL_TextoAltaPaso1)
        Me.Controls.Add(Me.FRAME_Aplicar)
        Me.Controls.Add(Me.FRAME_Cancelar)
        Me.Controls.Add(Me.B_Control_Fecha)
        Me.Controls.Add(Me.BOTON_ConsultarCurp)
        Me.Controls.Add(Me.B_FechaNac)
        Me.Controls.Add(Me.LABEL_CURP)
        Me.Controls.Add(Me.COMBO_Sexo)
        Me.Controls.Add(Me.TEXTBOX_PrimApe)
        Me.Controls.Add(Me.LABEL_Sexo)
        Me.Controls.Add(Me.LABEL_Nombres)
        Me.Controls.Add(Me.COMBO_LugNac)
        Me.Controls.Add(Me.TEXTBOX_Nombres)
        Me.Controls.Add(Me.LABEL_FecNac)
        Me.Controls.Add(Me.LABEL_PrimApe)
        Me.Controls.Add(Me.DateTime_FecNac)
        Me.Controls.Add(Me.TEXTBOX_SegApe)
        Me.Controls.Add(Me.LABEL_LugNac)
        Me.Controls.Add(Me.LABEL_SegApe)
        Me.Controls.Add(Me.TEXTBOX_CURP)
        Me.Name = "AltaPaso2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AltaPaso2"
        Me.FRAME_Cancelar.ResumeLayout(False)
        CType(Me.PICTURE_Cancelar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRAME_Aplicar.ResumeLayout(False)
        CType(Me.PICTURE_Aplicar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TEXTBOX_CURP As System.Windows.Forms.TextBox
    Friend WithEvents LABEL_SegApe As System.Windows.Forms.Label
    Friend WithEvents LABEL_LugNac As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_SegApe As System.Windows.Forms.TextBox
    Friend WithEvents DateTime_FecNac As System.Windows.Forms.DateTimePicker
    Friend WithEvents LABEL_PrimApe As System.Windows.Forms.Label
    Friend WithEvents LABEL_FecNac As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_Nombres As System.Windows.Forms.TextBox
    Friend WithEvents COMBO_LugNac As System.Windows.Forms.ComboBox
    Friend WithEvents LABEL_Nombres As System.Windows.Forms.Label
    Friend WithEvents LABEL_Sexo As System.Windows.Forms.Label
    Friend WithEvents TEXTBOX_PrimApe As System.Windows.Forms.TextBox
    Friend WithEvents COMBO_Sexo As System.Windows.Forms.ComboBox
    Friend WithEvents LABEL_CURP As System.Windows.Forms.Label
    Friend WithEvents B_FechaNac As System.Windows.Forms.Label
    Friend WithEvents BOTON_ConsultarCurp As System.Windows.Forms.Button
    Friend WithEvents B_Control_Fecha As System.Windows.Forms.Label
    Friend WithEvents PICTURE_Cancelar As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_Cancelar As System.Windows.Forms.GroupBox
    Friend WithEvents PICTURE_Aplicar As System.Windows.Forms.PictureBox
    Friend WithEvents FRAME_Aplicar As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LABEL_TextoAltaPaso1 As System.Windows.Forms.Label
End Class
