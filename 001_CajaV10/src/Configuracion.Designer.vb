<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configuracion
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_GrupoEmpresa = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Empresa = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_UnidadNegocio = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Canal = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Sucursal = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_Caja = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.CHECK_RutaPrinter = New System.Windows.Forms.CheckBox()
        Me.BOTON_BusPrinter = New System.Windows.Forms.Button()
        Me.TEXTBOX_RutaPrinter = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_PorcientoImpuesto = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CHECBOX_AplicaImpuesto = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_EncabezadoTicket = New System.Windows.Forms.TextBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TEXTBOX_PieTicket = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.BOTON_RutaPreventa = New System.Windows.Forms.Button()
        Me.TEXTBOX_RutaPreventa = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.CHECKBOX_AbrirCajon = New System.Windows.Forms.CheckBox()
        Me.TEXTBOX_CopiasTicket = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.BOTON_RutaTiccketsRed = New System.Windows.Forms.Button()
        Me.TEXTBOX_RutaTickesRed = New System.Windows.Forms.TextBox()
        Me.BOTON_Aplicar = New System.Windows.Forms.Button()
        Me.BOTON_Cancelar = New System.Windows.Forms.Button()
        Me.TAB_Configuracion = New System.Windows.Forms.TabControl()
        Me.TAB_Empresa = New System.Windows.Forms.TabPage()
        Me.TAB_Caja = New System.Windows.Forms.TabPage()
        Me.TAB_Ticket = New System.Windows.Forms.TabPage()
        Me.TAB_PDV = New System.Windows.Forms.TabPage()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.OPTION_ErrorPlay = New System.Windows.Forms.RadioButton()
        Me.OPTION_AbrirBusqueda = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TAB_Configuracion.SuspendLayout()
        Me.TAB_Empresa.SuspendLayout()
        Me.TAB_Ticket.SuspendLayout()
        Me.TAB_PDV.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TEXTBOX_GrupoEmpresa)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(220, 52)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GrupoEmpresa"
        '
        'TEXTBOX_GrupoEmpresa
        '
        Me.TEXTBOX_GrupoEmpresa.Location = New System.Drawing.Point(12, 24)
        Me.TEXTBOX_GrupoEmpresa.Name = "TEXTBOX_GrupoEmpresa"
        Me.TEXTBOX_GrupoEmpresa.Size = New System.Drawing.Size(194, 20)
        Me.TEXTBOX_GrupoEmpresa.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TEXTBOX_Empresa)
        Me.GroupBox2.Location = New System.Drawing.Point(242, 14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(220, 52)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Empresa"
        '
        'TEXTBOX_Empresa
        '
        Me.TEXTBOX_Empresa.Location = New System.Drawing.Point(12, 24)
        Me.TEXTBOX_Empresa.Name = "TEXTBOX_Empresa"
        Me.TEXTBOX_Empresa.Size = New System.Drawing.Size(194, 20)
        Me.TEXTBOX_Empresa.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TEXTBOX_UnidadNegocio)
        Me.GroupBox3.Location = New System.Drawing.Point(468, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(220, 52)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Unidad de Negocio"
        '
        'TEXTBOX_UnidadNegocio
        '
        Me.TEXTBOX_UnidadNegocio.Location = New System.Drawing.Point(6, 24)
        Me.TEXTBOX_UnidadNegocio.Mask = "999"
        Me.TEXTBOX_UnidadNegocio.Name = "TEXTBOX_UnidadNegocio"
        Me.TEXTBOX_UnidadNegocio.Size = New System.Drawing.Size(200, 20)
        Me.TEXTBOX_UnidadNegocio.TabIndex = 2
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TEXTBOX_Canal)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 82)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(220, 52)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Canal"
        '
        'TEXTBOX_Canal
        '
        Me.TEXTBOX_Canal.Location = New System.Drawing.Point(6, 19)
        Me.TEXTBOX_Canal.Mask = "999"
        Me.TEXTBOX_Canal.Name = "TEXTBOX_Canal"
        Me.TEXTBOX_Canal.Size = New System.Drawing.Size(200, 20)
        Me.TEXTBOX_Canal.TabIndex = 3
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TEXTBOX_Sucursal)
        Me.GroupBox5.Location = New System.Drawing.Point(242, 82)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(220, 52)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Sucursal"
        '
        'TEXTBOX_Sucursal
        '
        Me.TEXTBOX_Sucursal.Location = New System.Drawing.Point(10, 20)
        Me.TEXTBOX_Sucursal.Mask = "999"
        Me.TEXTBOX_Sucursal.Name = "TEXTBOX_Sucursal"
        Me.TEXTBOX_Sucursal.Size = New System.Drawing.Size(200, 20)
        Me.TEXTBOX_Sucursal.TabIndex = 4
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TEXTBOX_Caja)
        Me.GroupBox6.Location = New System.Drawing.Point(468, 82)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(220, 52)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Caja"
        '
        'TEXTBOX_Caja
        '
        Me.TEXTBOX_Caja.Location = New System.Drawing.Point(6, 20)
        Me.TEXTBOX_Caja.Mask = "99"
        Me.TEXTBOX_Caja.Name = "TEXTBOX_Caja"
        Me.TEXTBOX_Caja.Size = New System.Drawing.Size(200, 20)
        Me.TEXTBOX_Caja.TabIndex = 5
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CHECK_RutaPrinter)
        Me.GroupBox7.Controls.Add(Me.BOTON_BusPrinter)
        Me.GroupBox7.Controls.Add(Me.TEXTBOX_RutaPrinter)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 183)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(287, 52)
        Me.GroupBox7.TabIndex = 6
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Printer"
        '
        'CHECK_RutaPrinter
        '
        Me.CHECK_RutaPrinter.AutoSize = True
        Me.CHECK_RutaPrinter.Location = New System.Drawing.Point(50, -1)
        Me.CHECK_RutaPrinter.Name = "CHECK_RutaPrinter"
        Me.CHECK_RutaPrinter.Size = New System.Drawing.Size(49, 17)
        Me.CHECK_RutaPrinter.TabIndex = 8
        Me.CHECK_RutaPrinter.Text = "Ruta"
        Me.CHECK_RutaPrinter.UseVisualStyleBackColor = True
        '
        'BOTON_BusPrinter
        '
        Me.BOTON_BusPrinter.Location = New System.Drawing.Point(238, 23)
        Me.BOTON_BusPrinter.Name = "BOTON_BusPrinter"
        Me.BOTON_BusPrinter.Size = New System.Drawing.Size(43, 23)
        Me.BOTON_BusPrinter.TabIndex = 7
        Me.BOTON_BusPrinter.Text = "..."
        Me.BOTON_BusPrinter.UseVisualStyleBackColor = True
        '
        'TEXTBOX_RutaPrinter
        '
        Me.TEXTBOX_RutaPrinter.Location = New System.Drawing.Point(12, 24)
        Me.TEXTBOX_RutaPrinter.Name = "TEXTBOX_RutaPrinter"
        Me.TEXTBOX_RutaPrinter.Size = New System.Drawing.Size(220, 20)
        Me.TEXTBOX_RutaPrinter.TabIndex = 6
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TEXTBOX_PorcientoImpuesto)
        Me.GroupBox8.Controls.Add(Me.Label1)
        Me.GroupBox8.Controls.Add(Me.CHECBOX_AplicaImpuesto)
        Me.GroupBox8.Location = New System.Drawing.Point(310, 183)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(153, 52)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Aplica Impuesto"
        '
        'TEXTBOX_PorcientoImpuesto
        '
        Me.TEXTBOX_PorcientoImpuesto.Location = New System.Drawing.Point(97, 23)
        Me.TEXTBOX_PorcientoImpuesto.Mask = "99"
        Me.TEXTBOX_PorcientoImpuesto.Name = "TEXTBOX_PorcientoImpuesto"
        Me.TEXTBOX_PorcientoImpuesto.Size = New System.Drawing.Size(25, 20)
        Me.TEXTBOX_PorcientoImpuesto.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(128, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "%"
        '
        'CHECBOX_AplicaImpuesto
        '
        Me.CHECBOX_AplicaImpuesto.AutoSize = True
        Me.CHECBOX_AplicaImpuesto.Location = New System.Drawing.Point(6, 26)
        Me.CHECBOX_AplicaImpuesto.Name = "CHECBOX_AplicaImpuesto"
        Me.CHECBOX_AplicaImpuesto.Size = New System.Drawing.Size(95, 17)
        Me.CHECBOX_AplicaImpuesto.TabIndex = 8
        Me.CHECBOX_AplicaImpuesto.Text = "Aplica IVA del "
        Me.CHECBOX_AplicaImpuesto.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.TEXTBOX_EncabezadoTicket)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 13)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(295, 159)
        Me.GroupBox9.TabIndex = 4
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Encabezado de Ticket"
        '
        'TEXTBOX_EncabezadoTicket
        '
        Me.TEXTBOX_EncabezadoTicket.Location = New System.Drawing.Point(12, 24)
        Me.TEXTBOX_EncabezadoTicket.Multiline = True
        Me.TEXTBOX_EncabezadoTicket.Name = "TEXTBOX_EncabezadoTicket"
        Me.TEXTBOX_EncabezadoTicket.Size = New System.Drawing.Size(269, 129)
        Me.TEXTBOX_EncabezadoTicket.TabIndex = 12
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TEXTBOX_PieTicket)
        Me.GroupBox10.Location = New System.Drawing.Point(309, 13)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(295, 159)
        Me.GroupBox10.TabIndex = 5
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Pie de Ticket"
        '
        'TEXTBOX_PieTicket
        '
        Me.TEXTBOX_PieTicket.Location = New System.Drawing.Point(12, 24)
        Me.TEXTBOX_PieTicket.Multiline = True
        Me.TEXTBOX_PieTicket.Name = "TEXTBOX_PieTicket"
        Me.TEXTBOX_PieTicket.Size = New System.Drawing.Size(269, 129)
        Me.TEXTBOX_PieTicket.TabIndex = 13
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.BOTON_RutaPreventa)
        Me.GroupBox11.Controls.Add(Me.TEXTBOX_RutaPreventa)
        Me.GroupBox11.Location = New System.Drawing.Point(469, 183)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(287, 52)
        Me.GroupBox11.TabIndex = 7
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "RutaPreventa"
        '
        'BOTON_RutaPreventa
        '
        Me.BOTON_RutaPreventa.Location = New System.Drawing.Point(238, 23)
        Me.BOTON_RutaPreventa.Name = "BOTON_RutaPreventa"
        Me.BOTON_RutaPreventa.Size = New System.Drawing.Size(43, 23)
        Me.BOTON_RutaPreventa.TabIndex = 11
        Me.BOTON_RutaPreventa.Text = "..."
        Me.BOTON_RutaPreventa.UseVisualStyleBackColor = True
        '
        'TEXTBOX_RutaPreventa
        '
        Me.TEXTBOX_RutaPreventa.Location = New System.Drawing.Point(12, 24)
        Me.TEXTBOX_RutaPreventa.Name = "TEXTBOX_RutaPreventa"
        Me.TEXTBOX_RutaPreventa.Size = New System.Drawing.Size(220, 20)
        Me.TEXTBOX_RutaPreventa.TabIndex = 10
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.CHECKBOX_AbrirCajon)
        Me.GroupBox12.Controls.Add(Me.TEXTBOX_CopiasTicket)
        Me.GroupBox12.Controls.Add(Me.Label2)
        Me.GroupBox12.Location = New System.Drawing.Point(610, 19)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(153, 159)
        Me.GroupBox12.TabIndex = 8
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Impresiones"
        '
        'CHECKBOX_AbrirCajon
        '
        Me.CHECKBOX_AbrirCajon.AutoSize = True
        Me.CHECKBOX_AbrirCajon.Location = New System.Drawing.Point(6, 52)
        Me.CHECKBOX_AbrirCajon.Name = "CHECKBOX_AbrirCajon"
        Me.CHECKBOX_AbrirCajon.Size = New System.Drawing.Size(77, 17)
        Me.CHECKBOX_AbrirCajon.TabIndex = 15
        Me.CHECKBOX_AbrirCajon.Text = "Abrir Cajon"
        Me.CHECKBOX_AbrirCajon.UseVisualStyleBackColor = True
        '
        'TEXTBOX_CopiasTicket
        '
        Me.TEXTBOX_CopiasTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TEXTBOX_CopiasTicket.Location = New System.Drawing.Point(6, 20)
        Me.TEXTBOX_CopiasTicket.Mask = "9"
        Me.TEXTBOX_CopiasTicket.Name = "TEXTBOX_CopiasTicket"
        Me.TEXTBOX_CopiasTicket.Size = New System.Drawing.Size(19, 26)
        Me.TEXTBOX_CopiasTicket.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Copias de Ticket"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.BOTON_RutaTiccketsRed)
        Me.GroupBox13.Controls.Add(Me.TEXTBOX_RutaTickesRed)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 241)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(287, 52)
        Me.GroupBox13.TabIndex = 9
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Ruta Tickets Red"
        '
        'BOTON_RutaTiccketsRed
        '
        Me.BOTON_RutaTiccketsRed.Location = New System.Drawing.Point(238, 23)
        Me.BOTON_RutaTiccketsRed.Name = "BOTON_RutaTiccketsRed"
        Me.BOTON_RutaTiccketsRed.Size = New System.Drawing.Size(43, 23)
        Me.BOTON_RutaTiccketsRed.TabIndex = 17
        Me.BOTON_RutaTiccketsRed.Text = "..."
        Me.BOTON_RutaTiccketsRed.UseVisualStyleBackColor = True
        '
        'TEXTBOX_RutaTickesRed
        '
        Me.TEXTBOX_RutaTickesRed.Location = New System.Drawing.Point(12, 24)
        Me.TEXTBOX_RutaTickesRed.Name = "TEXTBOX_RutaTickesRed"
        Me.TEXTBOX_RutaTickesRed.Size = New System.Drawing.Size(220, 20)
        Me.TEXTBOX_RutaTickesRed.TabIndex = 16
        '
        'BOTON_Aplicar
        '
        Me.BOTON_Aplicar.Location = New System.Drawing.Point(532, 429)
        Me.BOTON_Aplicar.Name = "BOTON_Aplicar"
        Me.BOTON_Aplicar.Size = New System.Drawing.Size(115, 51)
        Me.BOTON_Aplicar.TabIndex = 18
        Me.BOTON_Aplicar.Text = "Aplicar"
        Me.BOTON_Aplicar.UseVisualStyleBackColor = True
        '
        'BOTON_Cancelar
        '
        Me.BOTON_Cancelar.Location = New System.Drawing.Point(660, 429)
        Me.BOTON_Cancelar.Name = "BOTON_Cancelar"
        Me.BOTON_Cancelar.Size = New System.Drawing.Size(115, 51)
        Me.BOTON_Cancelar.TabIndex = 19
        Me.BOTON_Cancelar.Text = "Cancelar"
        Me.BOTON_Cancelar.UseVisualStyleBackColor = True
        '
        'TAB_Configuracion
        '
        Me.TAB_Configuracion.Controls.Add(Me.TAB_Empresa)
        Me.TAB_Configuracion.Controls.Add(Me.TAB_PDV)
        Me.TAB_Configuracion.Controls.Add(Me.TAB_Caja)
        Me.TAB_Configuracion.Controls.Add(Me.TAB_Ticket)
        Me.TAB_Configuracion.Location = New System.Drawing.Point(-2, 12)
        Me.TAB_Configuracion.Name = "TAB_Configuracion"
        Me.TAB_Configuracion.SelectedIndex = 0
        Me.TAB_Configuracion.Size = New System.Drawing.Size(787, 411)
        Me.TAB_Configuracion.TabIndex = 20
        '
        'TAB_Empresa
        '
        Me.TAB_Empresa.Controls.Add(Me.GroupBox1)
        Me.TAB_Empresa.Controls.Add(Me.GroupBox4)
        Me.TAB_Empresa.Controls.Add(Me.GroupBox2)
        Me.TAB_Empresa.Controls.Add(Me.GroupBox3)
        Me.TAB_Empresa.Controls.Add(Me.GroupBox5)
        Me.TAB_Empresa.Controls.Add(Me.GroupBox6)
        Me.TAB_Empresa.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Empresa.Name = "TAB_Empresa"
        Me.TAB_Empresa.Padding = New System.Windows.Forms.Padding(3)
        Me.TAB_Empresa.Size = New System.Drawing.Size(779, 385)
        Me.TAB_Empresa.TabIndex = 0
        Me.TAB_Empresa.Text = "Empresa"
        Me.TAB_Empresa.UseVisualStyleBackColor = True
        '
        'TAB_Caja
        '
        Me.TAB_Caja.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Caja.Name = "TAB_Caja"
        Me.TAB_Caja.Padding = New System.Windows.Forms.Padding(3)
        Me.TAB_Caja.Size = New System.Drawing.Size(779, 385)
        Me.TAB_Caja.TabIndex = 1
        Me.TAB_Caja.Text = "Caja"
        Me.TAB_Caja.UseVisualStyleBackColor = True
        '
        'TAB_Ticket
        '
        Me.TAB_Ticket.Controls.Add(Me.GroupBox9)
        Me.TAB_Ticket.Controls.Add(Me.GroupBox10)
        Me.TAB_Ticket.Controls.Add(Me.GroupBox12)
        Me.TAB_Ticket.Controls.Add(Me.GroupBox13)
        Me.TAB_Ticket.Controls.Add(Me.GroupBox11)
        Me.TAB_Ticket.Controls.Add(Me.GroupBox7)
        Me.TAB_Ticket.Controls.Add(Me.GroupBox8)
        Me.TAB_Ticket.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Ticket.Name = "TAB_Ticket"
        Me.TAB_Ticket.Padding = New System.Windows.Forms.Padding(3)
        Me.TAB_Ticket.Size = New System.Drawing.Size(779, 385)
        Me.TAB_Ticket.TabIndex = 2
        Me.TAB_Ticket.Text = "Ticket"
        Me.TAB_Ticket.UseVisualStyleBackColor = True
        '
        'TAB_PDV
        '
        Me.TAB_PDV.Controls.Add(Me.GroupBox14)
        Me.TAB_PDV.Location = New System.Drawing.Point(4, 22)
        Me.TAB_PDV.Name = "TAB_PDV"
        Me.TAB_PDV.Size = New System.Drawing.Size(779, 385)
        Me.TAB_PDV.TabIndex = 3
        Me.TAB_PDV.Text = "PDV"
        Me.TAB_PDV.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.OPTION_AbrirBusqueda)
        Me.GroupBox14.Controls.Add(Me.OPTION_ErrorPlay)
        Me.GroupBox14.Location = New System.Drawing.Point(40, 31)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(200, 85)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "AccionProductoNoEncontrado"
        '
        'OPTION_ErrorPlay
        '
        Me.OPTION_ErrorPlay.AutoSize = True
        Me.OPTION_ErrorPlay.Location = New System.Drawing.Point(17, 26)
        Me.OPTION_ErrorPlay.Name = "OPTION_ErrorPlay"
        Me.OPTION_ErrorPlay.Size = New System.Drawing.Size(67, 17)
        Me.OPTION_ErrorPlay.TabIndex = 0
        Me.OPTION_ErrorPlay.TabStop = True
        Me.OPTION_ErrorPlay.Text = "ErrorPlay"
        Me.OPTION_ErrorPlay.UseVisualStyleBackColor = True
        '
        'OPTION_AbrirBusqueda
        '
        Me.OPTION_AbrirBusqueda.AutoSize = True
        Me.OPTION_AbrirBusqueda.Location = New System.Drawing.Point(17, 52)
        Me.OPTION_AbrirBusqueda.Name = "OPTION_AbrirBusqueda"
        Me.OPTION_AbrirBusqueda.Size = New System.Drawing.Size(97, 17)
        Me.OPTION_AbrirBusqueda.TabIndex = 1
        Me.OPTION_AbrirBusqueda.TabStop = True
        Me.OPTION_AbrirBusqueda.Text = "Abrir Busqueda"
        Me.OPTION_AbrirBusqueda.UseVisualStyleBackColor = True
        '
        'Configuracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 511)
        Me.Controls.Add(Me.TAB_Configuracion)
        Me.Controls.Add(Me.BOTON_Cancelar)
        Me.Controls.Add(Me.BOTON_Aplicar)
        Me.Name = "Configuracion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuracion"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.TAB_Configuracion.ResumeLayout(False)
        Me.TAB_Empresa.ResumeLayout(False)
        Me.TAB_Ticket.ResumeLayout(False)
        Me.TAB_PDV.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_Caja As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_RutaPrinter As System.Windows.Forms.TextBox
    Friend WithEvents BOTON_BusPrinter As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents CHECBOX_AplicaImpuesto As System.Windows.Forms.CheckBox
    Friend WithEvents TEXTBOX_PorcientoImpuesto As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_EncabezadoTicket As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_PieTicket As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents BOTON_RutaPreventa As System.Windows.Forms.Button
    Friend WithEvents TEXTBOX_RutaPreventa As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents TEXTBOX_CopiasTicket As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CHECKBOX_AbrirCajon As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents BOTON_RutaTiccketsRed As System.Windows.Forms.Button
    Friend WithEvents TEXTBOX_RutaTickesRed As System.Windows.Forms.TextBox
    Friend WithEvents BOTON_Aplicar As System.Windows.Forms.Button
    Friend WithEvents BOTON_Cancelar As System.Windows.Forms.Button
    Friend WithEvents TEXTBOX_Sucursal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TEXTBOX_GrupoEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents TEXTBOX_Empresa As System.Windows.Forms.TextBox
    Friend WithEvents TEXTBOX_UnidadNegocio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TEXTBOX_Canal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CHECK_RutaPrinter As System.Windows.Forms.CheckBox
    Friend WithEvents TAB_Configuracion As System.Windows.Forms.TabControl
    Friend WithEvents TAB_Empresa As System.Windows.Forms.TabPage
    Friend WithEvents TAB_PDV As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Caja As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Ticket As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents OPTION_AbrirBusqueda As System.Windows.Forms.RadioButton
    Friend WithEvents OPTION_ErrorPlay As System.Windows.Forms.RadioButton
End Class
