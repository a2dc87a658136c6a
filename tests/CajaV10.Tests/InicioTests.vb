Imports CajaV10

Public Class InicioTests
    <Fact>
    Public Sub PrimerArranqueHastaElMenuDeAdminYSegundoArranque()
        Instalar()
        Dim Principal = Arrancar()
        Esperar(Function() Principal.VentaToolStripMenuItem.Enabled)
        Assert.True(Principal.VentaToolStripMenuItem.Enabled)
        For Each Db In {"DB_PDV", "DB_TMP", "DB_CTG", "DB_CFG"}
            Assert.True(File.Exists(Ruta & "/Data/" & Db & ".mdb"))
        Next
        Assert.Equal(1, Pdv("SELECT * FROM REGISTRO_CAJAS WHERE CAJA_ID=1").Rows.Count)
        Assert.Equal(1, Pdv("SELECT * FROM REGISTRO_APERTURAS WHERE ENABLE=1").Rows.Count)
        Assert.True(File.Exists(Ruta & "/Data/UV.ebsdb"))
        Assert.Equal("TIENDA DEMO", File.ReadAllText(Ruta & "/EncabezadoTicket.txt"))

        ' El segundo arranque no pide configuración, caja ni fecha (el día ya está abierto); una
        ' contraseña errónea se rechaza y el login sigue.
        Responder(Login("Admin", "malo"), MsgBoxResult.Ok, Login("Admin", "Admin2014"))
        Principal = Arrancar(False)
        Esperar(Function() Principal.VentaToolStripMenuItem.Enabled)
        Assert.Equal(0, SinResponder())
        Assert.True(Principal.VentaToolStripMenuItem.Enabled)
        Assert.Equal(1, Pdv("SELECT * FROM REGISTRO_APERTURAS").Rows.Count)
        Assert.Empty(Errores)
    End Sub

    <Fact>
    Public Sub AccessControlSobreElMotor()
        Dim Db = Ruta & "\Data\Prueba.mdb"
        Directory.CreateDirectory(Ruta & "/Data")
        File.Delete(Ruta & "/Data/Prueba.mdb")
        Assert.True(CreaFile_brasavik(Db))
        Dim AC As New AccessControl
        Dim Cnx = AC.Conexion(Db, "", "")
        Assert.True(AC.CrearTabla(Cnx, "T", {"ID AUTOINCREMENT", "NOMBRE CHAR(20)", "CANT INT", "PRECIO DOUBLE", "FECHA DATE"}, "NOMBRE"))
        Assert.True(AC.TablaExiste(Cnx, "T"))
        AC.InsertInTabla(Cnx, "T", {"NOMBRE", "CANT", "PRECIO", "FECHA"}, {"CHAR(20)", "INT", "DOUBLE", "DATE"}, {"O'Hara", "3", "12.5", "02/01/2026"})
        AC.InsertInTabla(Cnx, "T", {"NOMBRE", "CANT", "PRECIO", "FECHA"}, {"CHAR(20)", "INT", "DOUBLE", "DATE"}, {"B", "4", "1", "01/02/2026"})
        Dim Dt = AC.QueryExe(Cnx, "SELECT * FROM T ORDER BY FECHA")
        Assert.Equal(Of Object)(1, Dt.Rows(0)("ID"))
        Assert.Equal(Of Object)(New Date(2026, 1, 2), Dt.Rows(0)("FECHA"))
        Assert.Equal(Of Object)("O'Hara", Dt.Rows(0)("NOMBRE"))
        Assert.Equal(Of Object)(3, Dt.Rows(0)("CANT"))
        Assert.Equal(Of Object)(12.5, Dt.Rows(0)("PRECIO"))
        Assert.Equal(Of Object)(2, Dt.Rows(1)("ID"))
        AC.UpdateInTabla(Cnx, "T", {"CANT"}, {"INT"}, {"7"}, "ID=1")
        AC.DeleteInTabla(Cnx, "T", "NOMBRE", "CHAR", "B")
        Assert.Equal(Of Object)(7, AC.QueryExe(Cnx, "SELECT * FROM T").Rows.Cast(Of DataRow).Single()("CANT"))
        Assert.Equal(1, AC.CountRegistros(Cnx, "T"))
        AC.BorrarTabla(Cnx, "T")
        Assert.False(AC.TablaExiste(Cnx, "T"))
        AC.CrearTabla(Cnx, "T", {"ID AUTOINCREMENT", "NOMBRE CHAR(20)"}, "ID")
        AC.InsertInTabla(Cnx, "T", {"NOMBRE"}, {"CHAR(20)"}, {"C"})
        Assert.Equal(Of Object)(1, AC.QueryExe(Cnx, "SELECT * FROM T").Rows(0)("ID"))
    End Sub

    <Fact>
    Public Sub CadaFormaSeConstruyeConSusRecursos()
        For Each T In GetType(Fondo).Assembly.GetTypes().Where(Function(X) X.IsSubclassOf(GetType(Form)))
            Using F = CType(Activator.CreateInstance(T), Form)
                Assert.NotNull(F)
            End Using
        Next
        Assert.NotNull(Global.CajaV10.My.Resources.Resources.Crystal_Clear_action_find)
    End Sub
End Class
