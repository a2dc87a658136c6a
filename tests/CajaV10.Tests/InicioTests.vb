Imports CajaV10

Public Class InicioTests
    <Fact>
    Public Sub PrimerArranqueHastaElMenuDeAdmin()
        Instalar()
        Dim Principal = Arrancar()
        Esperar(Function() Principal.VentaToolStripMenuItem.Enabled)
        Assert.True(Principal.VentaToolStripMenuItem.Enabled)
        Assert.Equal(1, DataBaseControl.AC_PDV.QueryExe(DataBaseControl.ConexionAccessPDV, "SELECT * FROM REGISTRO_CAJAS WHERE CAJA_ID=1").Rows.Count)
        Assert.Equal(1, DataBaseControl.AC_PDV.QueryExe(DataBaseControl.ConexionAccessPDV, "SELECT * FROM REGISTRO_APERTURAS WHERE ENABLE=1").Rows.Count)
        Assert.True(File.Exists(Ruta & "/Data/UV.ebsdb"))
        Assert.Equal("TIENDA DEMO", File.ReadAllText(Ruta & "/EncabezadoTicket.txt"))
    End Sub
End Class
