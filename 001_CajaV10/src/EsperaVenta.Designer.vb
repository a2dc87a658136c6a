<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EsperaVenta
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
        Me.TIMER_ExeAplicaVenta = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_ExeCancelaTicket = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_ReiniciarVenta = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_ValidarCURP = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_CargarMunicipios = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_CargaEstados = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_CheckErrorCerrar = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_FiltrarCodigoPostal = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_ExeQuery = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_Inicializar = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_CargaAperturaCierre = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_CargaPromocionMensual = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_FondoCaja = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_CargarUsuarios = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_AplicaPreorden = New System.Windows.Forms.Timer(Me.components)
        Me.TIMER_ActualizaSistema = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(343, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Espere un momento por favor..."
        '
        'TIMER_ExeAplicaVenta
        '
        Me.TIMER_ExeAplicaVenta.Interval = 1
        '
        'TIMER_ExeCancelaTicket
        '
        Me.TIMER_ExeCancelaTicket.Interval = 1
        '
        'TIMER_ReiniciarVenta
        '
        Me.TIMER_ReiniciarVenta.Interval = 1
        '
        'TIMER_ValidarCURP
        '
        Me.TIMER_ValidarCURP.Interval = 1
        '
        'TIMER_CargarMunicipios
        '
        Me.TIMER_CargarMunicipios.Interval = 1
        '
        'TIMER_CargaEstados
        '
        Me.TIMER_CargaEstados.Interval = 1
        '
        'TIMER_CheckErrorCerrar
        '
        '
        'TIMER_FiltrarCodigoPostal
        '
        Me.TIMER_FiltrarCodigoPostal.Interval = 1
        '
        'TIMER_ExeQuery
        '
        Me.TIMER_ExeQuery.Interval = 1
        '
        'TIMER_Inicializar
        '
        Me.TIMER_Inicializar.Interval = 1
        '
        'TIMER_CargaAperturaCierre
        '
        Me.TIMER_CargaAperturaCierre.Interval = 1
        '
        'TIMER_CargaPromocionMensual
        '
        Me.TIMER_CargaPromocionMensual.Interval = 1
        '
        'TIMER_FondoCaja
        '
        Me.TIMER_FondoCaja.Interval = 1
        '
        'TIMER_CargarUsuarios
        '
        Me.TIMER_CargarUsuarios.Interval = 1
        '
        'TIMER_AplicaPreorden
        '
        Me.TIMER_AplicaPreorden.Interval = 1
        '
        'EsperaVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(383, 90)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Name = "EsperaVenta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EsperaVenta"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TIMER_ExeAplicaVenta As System.Windows.Forms.Timer
    Friend WithEvents TIMER_ExeCancelaTicket As System.Windows.Forms.Timer
    Friend WithEvents TIMER_ReiniciarVenta As System.Windows.Forms.Timer
    Friend WithEvents TIMER_ValidarCURP As System.Windows.Forms.Timer
    Friend WithEvents TIMER_CargarMunicipios As System.Windows.Forms.Timer
    Friend WithEvents TIMER_CargaEstados As System.Windows.Forms.Timer
    Friend WithEvents TIMER_CheckErrorCerrar As System.Windows.Forms.Timer
    Friend WithEvents TIMER_FiltrarCodigoPostal As System.Windows.Forms.Timer
    Friend WithEvents TIMER_ExeQuery As System.Windows.Forms.Timer
    Friend WithEvents TIMER_Inicializar As System.Windows.Forms.Timer
    Friend WithEvents TIMER_CargaAperturaCierre As System.Windows.Forms.Timer
    Friend WithEvents TIMER_CargaPromocionMensual As System.Windows.Forms.Timer
    Friend WithEvents TIMER_FondoCaja As System.Windows.Forms.Timer
    Friend WithEvents TIMER_CargarUsuarios As System.Windows.Forms.Timer
    Friend WithEvents TIMER_AplicaPreorden As System.Windows.Forms.Timer
    Friend WithEvents TIMER_ActualizaSistema As System.Windows.Forms.Timer
End Class
