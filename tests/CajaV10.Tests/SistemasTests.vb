Imports CajaV10

Public Class SistemasTests
    <Fact>
    Public Sub ConfiguracionGuardaYUsaCadaValor()
        Instalar()
        Arrancar()
        ' Otro arranque: los módulos leen lo que dejó la primera configuración.
        Responder(Login("Admin", "Admin2014"))
        Dim Principal = Arrancar(False)
        Responder(En(Of Configuracion)(Sub(C)
                                           C.TEXTBOX_Empresa.Text = "OTRA EMPRESA"
                                           C.TEXTBOX_Sucursal.Text = "5"
                                           C.TEXTBOX_EncabezadoTicket.Text = "MI TIENDA"
                                           C.TEXTBOX_PieTicket.Text = "VUELVA PRONTO"
                                           C.TEXTBOX_CopiasTicket.Text = "2"
                                           C.CHECKBOX_AbrirCajon.Checked = True
                                           C.CHECBOX_AplicaImpuesto.Checked = True
                                           C.TEXTBOX_PorcientoImpuesto.Text = "8"
                                           C.TEXTBOX_RutaPreventa.Text = Ruta & "/Preventa"
                                           C.TEXTBOX_RutaTickesRed.Text = Ruta & "/Red"
                                           C.OPTION_AbrirBusqueda.Checked = True
                                           C.BOTON_Aplicar.PerformClick()
                                       End Sub))
        Principal.ConfiguraciónToolStripMenuItem.PerformClick()
        Assert.Equal(0, SinResponder())
        Assert.Equal({"MI TIENDA", "VUELVA PRONTO", "2", "True", "True", "8", Ruta & "/Preventa", Ruta & "/Red", "ABRIRBUSQUEDA", Ruta & "/Impresora.prn", "True"},
                     {"EncabezadoTicket.txt", "PieDeTicket.txt", "CopiasTicket.txt", "AbrirCajon.txt", "AplicarImpuesto.txt", "ImpuestoPorciento.txt", "RutaPreventa.txt", "MoveTickets.red", "AccionProductoNoEncontrado.txt", "RutaPrinter.txt", "Printer.txt"}.Select(Function(A) ArchivosControl.AbrirFileTxt(Ruta & "/" & A)))
        Assert.Equal(2, CajaControlV10.CopiasTicket)
        Assert.Equal("8", ContableControlV10.ImpuestoPorciento)
        Assert.True(CajaControlV10.AbrirCajon AndAlso CajaControlV10.AplicarImpuesto)
        ' La empresa y la sucursal quedan en la base y siguen al volver a arrancar.
        Responder(Login("Admin", "Admin2014"))
        Arrancar(False)
        Assert.Equal("1|GRUPO|OTRA EMPRESA|||5|1", String.Join("|", DataBaseControl.AC_CFG.QueryExe(DataBaseControl.ConexionAccessCFG, "SELECT * FROM CONFIGURACION").Rows(0).ItemArray))
        Assert.Equal({"OTRA EMPRESA", "5"}, {CajaControlV10.Empresa, CajaControlV10.Sucursal})
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub ReciboEnModoCrudoLlegaALaImpresora()
        Instalar()
        Dim Principal = Arrancar()
        ' La impresora es un FIFO que lee cat, como un dispositivo: cada envío se suma a lo impreso.
        Dim Fifo = Ruta & "/ImpresoraCruda.prn", Salida = Ruta & "/ImpresoraCruda.out"
        File.Delete(Fifo) : File.Delete(Salida)
        Process.Start("mkfifo", Fifo).WaitForExit()
        Dim Lector = Process.Start("sh", "-c ""exec cat <> '" & Fifo & "' > '" & Salida & "'""")
        Try
            CajaControlV10.RutaPrinter = Fifo
            Principal.FondoDeCajaToolStripMenuItem.PerformClick()
            Dim Fondo = Global.CajaV10.My.MyProject.Forms.FondoCaja
            Fondo.TEXTBOX_100pesos.Text = "5"
            Responder(MsgBoxResult.Ok, MsgBoxResult.No, MsgBoxResult.Yes)
            Fondo.KeyDownPress(New KeyEventArgs(Keys.Enter))
            Assert.Equal(0, SinResponder())
            Esperar(Function() File.Exists(Salida) AndAlso New FileInfo(Salida).Length > 0 AndAlso File.ReadAllBytes(Salida).Last() = 109)
            Dim Bytes = File.ReadAllBytes(Salida)
            Dim Texto = Text.Encoding.Default.GetString(Bytes)
            Assert.Contains("TIENDA DEMO", Texto)
            Assert.Contains("Total de Efectivo Recibido= $ 500", Texto)
            Assert.Equal({13, 10, 27, 109}, Bytes.Skip(Bytes.Length - 4).Select(Function(B) CInt(B)))
            MiniPrinterControlV10.AbrirCajonMiniPrinterV10(CajaControlV10.RutaPrinter, "EPSON")
            Esperar(Function() New FileInfo(Salida).Length = Bytes.Length + 5)
            Assert.Equal({27, 112, 0, 40, 250}, File.ReadAllBytes(Salida).Skip(Bytes.Length).Select(Function(B) CInt(B)))
        Finally
            CajaControlV10.RutaPrinter = Ruta & "/Impresora.prn"
            Lector.Kill()
            File.Delete(Fifo)
        End Try
    End Sub

    <Fact>
    Public Sub ActualizarSistemaSinServidorSigue()
        Instalar()
        Dim Principal = Arrancar()
        Assert.Equal("2.6", File.ReadAllText(Ruta & "/CajaV10.vrs"))
        Principal.ActualizarSistemaToolStripMenuItem.PerformClick()
        Assert.False(File.Exists(Ruta & "/versiondisponiblecajav10.vrs"))
        ' La misma versión escrita por un servidor con coma decimal no ofrece actualizar.
        File.WriteAllText(Ruta & "/versiondisponiblecajav10.vrs", "2,6")
        Principal.ActualizarSistemaToolStripMenuItem.PerformClick()
        File.Delete(Ruta & "/versiondisponiblecajav10.vrs")
        Assert.True(Principal.Visible)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub SeguridadArrancaUsuariosYSinElAvisa()
        Instalar()
        Dim Principal = Arrancar()
        File.Delete(Ruta & "/USUARIOS.exe")
        Responder(MsgBoxResult.Ok)
        Principal.SeguridadToolStripMenuItem.PerformClick()
        Assert.Equal(0, SinResponder())
        File.Copy(AppDomain.CurrentDomain.BaseDirectory & "/USUARIOS.exe", Ruta & "/USUARIOS.exe", True)
        File.Delete(Ruta & "/USUARIOS.log")
        Principal.SeguridadToolStripMenuItem.PerformClick()
        Assert.Contains("USUARIOS iniciado", File.ReadAllText(Ruta & "/USUARIOS.log"))
    End Sub
End Class
