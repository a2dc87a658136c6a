Imports CajaV10

Public Class VentaTests
    ''' <summary>Arranca, abre Punto de Venta > Venta y espera la caja lista.</summary>
    Private Function AbrirCaja() As Global.CajaV10.CajaV10
        Instalar()
        Dim Principal = Arrancar()
        Principal.VentaToolStripMenuItem.PerformClick()
        Dim C = Global.CajaV10.My.MyProject.Forms.CajaV10
        Esperar(Function() C.Visible AndAlso C.LABEL_Cliente.Text <> "" AndAlso Not C.TIMER_FormLoad.Enabled)
        Return C
    End Function

    Private Sub Teclear(ByVal C As Global.CajaV10.CajaV10, ByVal Texto As String)
        For Each Ch In Texto & vbCr
            C.GrabaDato(Ch)
        Next
    End Sub

    ''' <summary>Una tecla a la forma, como la recibe su KeyDown.</summary>
    Private Sub Tecla(ByVal F As Control, ByVal K As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {New KeyEventArgs(K)})
    End Sub

    ''' <summary>
    ''' La impresora: cada trabajo se copia a RutaPrinter y un archivo común guarda solo el último;
    ''' una FIFO leída sin parar junta todo lo que llega, como lo recibe la impresora.
    ''' </summary>
    Private Function Impresora() As Text.StringBuilder
        Dim Recibido As New Text.StringBuilder
        Dim Fifo = Ruta & "/Impresora.fifo"
        File.Delete(Fifo)
        Process.Start("mkfifo", Fifo).WaitForExit()
        CajaControlV10.RutaPrinter = Fifo
        Dim Lector As New Threading.Thread(Sub()
                                               Do
                                                   Dim Bytes As New MemoryStream
                                                   Using F = File.OpenRead(Fifo)
                                                       F.CopyTo(Bytes)
                                                   End Using
                                                   Dim Texto = New String(Bytes.ToArray().Select(Function(B) ChrW(B)).ToArray())
                                                   SyncLock Recibido
                                                       Recibido.Append(Texto)
                                                   End SyncLock
                                               Loop
                                           End Sub) With {.IsBackground = True}
        Lector.Start()
        Return Recibido
    End Function

    Private Function Pdv(ByVal Sql As String) As DataTable
        Return DataBaseControl.AC_PDV.QueryExe(DataBaseControl.ConexionAccessPDV, Sql)
    End Function

    <Fact>
    Public Sub CobroEnEfectivoConCambio()
        Dim C = AbrirCaja()
        Teclear(C, "7501")
        Teclear(C, "7502")
        CajaControlV10.CopiasTicket = 1
        Dim Impreso = Impresora()
        Responder(En(Of CobrarVenta)(Sub(F) Tecla(F, Keys.F5)),
                  En(Of FormaPago)(Sub(F)
                                       F.TEXTBOX_TotalRecibido.Text = "50"
                                       Tecla(F, Keys.F4)
                                   End Sub),
                  MsgBoxResult.Ok)
        Tecla(C, Keys.F4)
        Esperar(Function() SinResponder() = 0)
        Assert.Equal(1, Pdv("SELECT * FROM REGISTRO_TICKETS").Rows.Count)
        Assert.Equal(2, Pdv("SELECT * FROM REGISTRO_VENTA").Rows.Count)
        Assert.Equal(1, Pdv("SELECT * FROM REGISTRO_PAGOS WHERE ENABLE=1").Rows.Count)
        Assert.True(File.Exists(Ruta & "/Tickets/Ticket1.tck"))
        Esperar(Function() Impreso.ToString().Contains("GRACIAS"))
        Assert.Contains("Su Cambio=$15.00", Impreso.ToString())
        Assert.Equal("0.00", C.LABEL_TotalPagar.Text)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub CodigoYEnterAgregaRenglon()
        Dim C = AbrirCaja()
        Teclear(C, "7501")
        Teclear(C, "7502")
        Assert.Equal(2, DataBaseControl.AC_TMP.QueryExe(DataBaseControl.ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP").Rows.Count)
        Assert.Equal("35.00", C.LABEL_TotalPagar.Text)
        Assert.Equal("2", C.LABEL_TotalCapturados.Text)
        Assert.Empty(Errores)
    End Sub
End Class
