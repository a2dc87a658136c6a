using System;
using System.Data;
using System.IO;
using System.Linq;
using Xunit;

namespace EvvaRia.Tests
{
    // EvvaRia's Access helpers running on the Jet stand-in (stubs/JetStandIn, SQLite underneath),
    // on an empty database file made as the program makes it.
    public class AccessControlTests : IDisposable
    {
        readonly string dir = Path.Combine(Path.GetTempPath(), "evvaria-tests-" + Guid.NewGuid().ToString("N"));
        readonly AccessControl ac = new AccessControl { MsgBoxesAccess = false };
        readonly string cnx;

        static readonly string[] Campos = { "RowId Autoincrement", "NOMBRE Char(50)", "CANTIDAD Int", "PRECIO Double", "FECHA Date" };

        public AccessControlTests()
        {
            Directory.CreateDirectory(dir);
            Assert.True(new AccessEBS().CreaFile_brasavik(dir + "/prueba.mdb"));
            // The program builds paths with '\'; the stand-in maps them for SQLite.
            cnx = ac.Access_Conexion(dir + "\\prueba.mdb");
        }

        public void Dispose() { Directory.Delete(dir, true); }

        bool Inserta(string nombre, int cantidad, double precio, DateTime fecha)
        {
            return ac.Access_InsertInTabla(cnx, "VENTAS", new[] { "NOMBRE", "CANTIDAD", "PRECIO", "FECHA" },
                new[] { "Char(50)", "Int", "Double", "Date" },
                new[] { nombre, cantidad.ToString(), precio.ToString(), fecha.ToString() });
        }

        [Fact]
        public void InsertedRowsComeBackTypedAndNumberedInDateOrder()
        {
            Assert.True(ac.Access_CrearTabla(cnx, "VENTAS", Campos, "NOMBRE"));
            Assert.True(Inserta("Pan", 3, 10.5, new DateTime(2026, 12, 15, 13, 5, 0)));
            Assert.True(Inserta("Leche", 1, 22.75, new DateTime(2026, 2, 1, 9, 0, 0)));

            DataTable dt = ac.Access_QueryExe(cnx, "SELECT * FROM VENTAS ORDER BY FECHA");

            Assert.Equal(2, dt.Rows.Count);
            Assert.Equal(typeof(int), dt.Columns["RowId"].DataType);
            Assert.Equal(typeof(DateTime), dt.Columns["FECHA"].DataType);
            Assert.Equal(new object[] { 2, "Leche", 1, 22.75 }, dt.Rows[0].ItemArray.Take(4).ToArray());
            Assert.Equal(new object[] { 1, "Pan", 3, 10.5 }, dt.Rows[1].ItemArray.Take(4).ToArray());
            Assert.Equal(new DateTime(2026, 12, 15, 13, 5, 0), dt.Rows[1]["FECHA"]);
            Assert.Equal(2, ac.Access_CountRegistros(cnx, "VENTAS"));
        }

        [Fact]
        public void TextComparesWithoutCaseAndUpdateAndDeleteReachTheRow()
        {
            Assert.True(ac.Access_CrearTabla(cnx, "VENTAS", Campos, "NOMBRE"));
            Assert.True(Inserta("Pan", 3, 10.5, new DateTime(2026, 12, 15)));

            Assert.True(ac.Access_UpdateInTabla(cnx, "VENTAS", new[] { "CANTIDAD", "FECHA" }, new[] { "Int", "Date" },
                new[] { "7", new DateTime(2027, 1, 2, 8, 30, 0).ToString() }, "NOMBRE='pan'"));
            DataRow row = ac.Access_QueryExe(cnx, "SELECT * FROM VENTAS WHERE NOMBRE LIKE '%AN%'").Rows[0];
            Assert.Equal(7, row["CANTIDAD"]);
            Assert.Equal(new DateTime(2027, 1, 2, 8, 30, 0), row["FECHA"]);

            Assert.Equal(true, ac.Access_DeleteInTabla(cnx, "VENTAS", "NOMBRE", "CHAR", "PAN"));
            Assert.Equal(0, ac.Access_CountRegistros(cnx, "VENTAS"));
        }

        [Fact]
        public void AutoincrementStartsAgainAtOneOnATableDroppedAndCreatedAgain()
        {
            Assert.True(ac.Access_CrearTabla(cnx, "VENTAS", Campos, "NOMBRE"));
            Assert.True(Inserta("Pan", 1, 1, DateTime.Today));
            Assert.True(Inserta("Leche", 1, 1, DateTime.Today));
            Assert.True(ac.Access_BorrarTabla(cnx, "VENTAS"));
            Assert.True(ac.Access_CrearTabla(cnx, "VENTAS", Campos, "NOMBRE"));
            Assert.True(Inserta("Huevo", 1, 1, DateTime.Today));

            DataTable dt = ac.Access_QueryExe(cnx, "SELECT RowId, NOMBRE FROM VENTAS");
            Assert.Equal(new object[] { 1, "Huevo" }, dt.Rows.Cast<DataRow>().Single().ItemArray);
        }

        [Fact]
        public void TableListHoldsTheProgramsTablesOnly()
        {
            Assert.Empty(ac.Access_ListaTablas(cnx));
            Assert.True(ac.Access_CrearTabla(cnx, "VENTAS", Campos, "NOMBRE"));
            Assert.True(Inserta("Pan", 1, 1, DateTime.Today));
            Assert.True(ac.Access_CopiarTabla(cnx, "VENTAS", "VENTAS_COPIA"));
            Assert.True(ac.Access_CampoExiste(cnx, "VENTAS_COPIA", "PRECIO"));

            Assert.Equal(new object[] { "VENTAS", "VENTAS_COPIA" }, ac.Access_ListaTablas(cnx).Cast<object>().ToArray());
            Assert.False(ac.Access_CrearTabla(cnx, "VENTAS", Campos, "NOMBRE"));
        }

        [Fact]
        public void BadStatementsAndMissingFilesFail()
        {
            Assert.Null(ac.Access_QueryExe(cnx, "SELECT * FROM NO_EXISTE"));
            Assert.False(ac.Access_AbrirConexion(ac.Access_Conexion(dir + "\\falta.mdb")));
            Assert.False(File.Exists(dir + "/falta.mdb"));
        }
    }
}
