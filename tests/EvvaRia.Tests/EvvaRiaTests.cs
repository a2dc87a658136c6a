using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Xunit;
using Acceso = EvvaRia.EvvaRia.AccesoEBS;
using Personas = EvvaRia.EvvaRia.PersonsEBS;
using Tablas = EvvaRia.DbControlEBS.TablesEBS;

namespace EvvaRia.Tests
{
    // EvvaRia as another program calls it: users and login, persons, logs, version and table
    // templates, on the Jet stand-in, with paths built with '\'. Under dotnet test on Mono,
    // Application.StartupPath is the SDK's test host folder: the data goes beside the test dll
    // (DataTemplate is copied there); logs and version files go where the library puts them.
    public class EvvaRiaTests
    {
        static readonly string Inicio = AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/');
        static readonly string Plantillas = Inicio + "\\DataTemplate";

        static string Nueva(string carpeta, string inicio = null)
        {
            string dir = Path.Combine(inicio ?? Inicio, carpeta);
            if (Directory.Exists(dir)) Directory.Delete(dir, true);
            return (inicio ?? Inicio) + "\\" + carpeta;
        }

        [Fact]
        public void UsuarioNuevoEntraYCambiaSuContraseñaTrasUnNuevoArranque()
        {
            string data = Nueva("DataUsuarios");
            var acceso = new Acceso("Prueba", "Admin", data, Plantillas);
            Assert.True(acceso.ValidaUsuario("Admin", "Admin2014"));
            Assert.True(acceso.NuevoUsuario("cajero", "uno", "cajero@tienda.mx", null, null, null));
            Assert.True(acceso.ValidaUsuario("cajero", "uno"));
            Assert.False(acceso.NuevoUsuario("CAJERO", "otra", "", null, null, null));
            Assert.False(acceso.ValidaUsuario("CAJERO", "otra"));

            acceso = new Acceso("Prueba", "Admin", data, Plantillas);
            Assert.Equal(new[] { "Admin", "cajero" }, acceso.Users.Select(u => u.UserName));
            Assert.True(acceso.CambiaContraseña("cajero", "dos"));
            Assert.False(acceso.ValidaUsuario("cajero", "uno"));
            Assert.False(acceso.CambiaContraseña("nadie", "dos"));

            acceso = new Acceso("Prueba", "Admin", data, Plantillas);
            Assert.True(acceso.ValidaUsuario("cajero", "dos"));
            Assert.Equal("cajero@tienda.mx", acceso.ConsultaUsuario(acceso.UsuarioId("cajero")).Email);
        }

        [Fact]
        public void LoginRechazaLaContraseñaMalaYSigueAbiertoHastaLaBuena()
        {
            string data = Nueva("DataLogin");
            string aviso = null;
            int paso = 0, vueltas = 0;
            var timer = new Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                FORM_Login login = Application.OpenForms.OfType<FORM_Login>().FirstOrDefault();
                Form cuadro = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Text == "Acceso Denegado");
                if (login == null) return;
                if (++vueltas > 100) login.Close();
                else if (cuadro != null)
                {
                    // Mono draws the message box text itself and keeps it in msgbox_text
                    aviso = (string)cuadro.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(cuadro);
                    cuadro.Close();
                }
                else if (paso < 2 && (paso == 0 || aviso != null))
                {
                    login.TEXTBOX_Usuario.Text = "Admin";
                    login.TEXTBOX_Contraseña.Text = paso++ == 0 ? "mala" : "Admin2014";
                    login.BeginInvoke((Action)login.BOTON_IniciarSesion.PerformClick);
                }
            };
            timer.Start();
            Acceso.Usuario usuario = new Acceso("Prueba", "Admin", data, Plantillas).Login("Prueba", data, Plantillas);
            timer.Dispose();

            Assert.Equal("Usuario o contraseña inválido.", aviso);
            Assert.Equal("Admin", usuario.UserName);
        }

        [Fact]
        public void PersonaNuevaVuelveConSusNombresYCredencialesTrasUnNuevoArranque()
        {
            string data = Nueva("DataPersonas");
            var p = new Personas("Prueba", "Admin", data, Plantillas);
            string grupo = p.GrupoPersonaId("CLIENTE PUBLICO EN GENERAL", p.TipoPersonaId("FISICA"), p.TipoGrupoId("CLIENTE"));
            Assert.True(p.NuevaPersona("Ana Ruiz", grupo, new[] { p.GeneraNombre("NOMBRE", "Ana", null), p.GeneraNombre("APELLIDO", "Ruiz", null) },
                new[] { p.GeneraCredencial("RFC", "RUAA800101XX1", null) }));
            Assert.True(p.NuevaPersona("Luis", grupo, new[] { p.GeneraNombre("NOMBRE", "Luis", null) }, null));
            Assert.Equal(new[] { "Luis" }, p.Persons[1].Nombre.Select(n => n.Nombre));

            p = new Personas("Prueba", "Admin", data, Plantillas);
            Assert.Equal(new[] { "FISICA", "MORAL" }, p.PersonsType.Select(t => t.TipoPersona));
            Assert.Equal(new[] { "CLIENTE", "PROVEEDOR" }, p.GroupType.Select(t => t.TipoGrupo));
            Assert.Equal(new[] { "CLIENTE PUBLICO EN GENERAL", "PROVEEDOR PUBLICO EN GENERAL" }, p.GroupsPersons.Select(g => g.Name));
            var ana = p.ConsultaPersona(p.PersonaId("Ana Ruiz", grupo));
            Assert.Equal("CLIENTE", ana.GrupoPersona.TipoGrupo.TipoGrupo);
            Assert.Equal(new[] { "NOMBRE Ana", "APELLIDO Ruiz" }, p.ConsultaNombres(ana.Id).Select(n => n.TipoNombre + " " + n.Nombre));
            Assert.Equal("RUAA800101XX1", p.ConsultaCredenciales(ana.Id).Single().Clave);
            Assert.Equal(new[] { "Ana Ruiz", "Luis" }, p.Persons.Select(x => x.Name));
        }

        [Fact]
        public void BitacoraAñadeLasEntradasConSuHora()
        {
            var log = new LogEBS();
            string dir = Nueva(log.NombreFileLog + "_Log", Application.StartupPath);
            Assert.True(log.Log("apagada", "EVENTO"));
            Assert.False(Directory.Exists(dir));

            log.LogEnable = true;
            DateTime antes = DateTime.Now;
            Assert.True(log.LogInicio("10.5", "01/01/2026", "Autor", "Tienda", "S", "R", "V"));
            Assert.True(log.Log("venta 1", "EVENTO"));
            Assert.True(log.LogMultiLine("linea 1\r\nlinea 2", "EVENTO"));
            Assert.Equal("26", log.Year2DigLogControl(new DateTime(2026, 12, 17)));
            DateTime despues = DateTime.Now;

            string texto = File.ReadAllText(dir + "\\" + antes.ToString("yyMMdd") + "\\" + log.NombreFileLog + "_EVENTO" + antes.Hour + ".log");
            Assert.Contains("Version 10.5", texto);
            Assert.Contains("EVENTO: venta 1 ; ", texto);
            Assert.Contains("linea 2", texto);
            var fechas = Regex.Matches(texto, @" ; ([^;]+) ; (\d+:\d\d:\d\d[.\d]*)\r?$", RegexOptions.Multiline).Cast<Match>().ToList();
            Assert.Equal(3, fechas.Count);
            Assert.All(fechas, m => Assert.Equal(antes.ToShortDateString(), m.Groups[1].Value));
            Assert.All(fechas, m => Assert.InRange(TimeSpan.Parse(m.Groups[2].Value), antes.TimeOfDay.Subtract(TimeSpan.FromSeconds(1)), despues.TimeOfDay));
            Nueva(log.NombreFileLog + "_Log", Application.StartupPath);
        }

        [Fact]
        public void VersionAppGrabaElArchivoDeVersion()
        {
            Assert.Equal(10.5, new VersionEBS().VersionApp(10.5, "PruebaVersion"));
            string archivo = Path.Combine(Application.StartupPath, "PruebaVersion.vrs");
            Assert.Equal("10.5", File.ReadAllText(archivo));
            File.Delete(archivo);
        }

        [Fact]
        public void PlantillaGrabadaSeLeeYCreaSusTablas()
        {
            string data = Nueva("DataPlantilla");
            Directory.CreateDirectory(data);
            var tablas = new Tablas();
            var tabla = new Tablas.TableEBS { TableName = "PRODUCTO" };
            foreach (string[] c in new[] { new[] { "NOMBRE", "CHAR(80)" }, new[] { "PRECIO", "DOUBLE" } })
            {
                var campo = new Tablas.TableEBS.CampoEBS { Campo = c[0] };
                campo.Tipo.TipoDato = c[1];
                tabla.AgregaCampo(campo);
            }
            Assert.True(tablas.CreaTabla(tabla));
            tablas.GrabaScriptXml(data + "\\PRODUCTO.xml");
            Assert.Contains("<NOMBRE>CHAR(80)</NOMBRE>", tablas.GeneraScriptXml());

            var leidas = new Tablas();
            leidas.CargaScriptXml(data + "\\PRODUCTO.xml");
            var ct = new DbControlEBS.CreateTablesEBS("Prueba", "Admin");
            Assert.True(ct.CrearTablas(data + "\\PRODUCTO.ebsdb", leidas));
            var r = new DbControlEBS.CreateTablesEBS.Registro(leidas["PRODUCTO"]);
            r["NOMBRE"] = "Pan";
            r["PRECIO"] = 10.5;
            Assert.True(ct.Insert(r, data + "\\PRODUCTO.ebsdb"));

            var ac = new AccessControl();
            var fila = ac.Access_QueryExe(ac.Access_Conexion(data + "\\PRODUCTO.ebsdb"), "SELECT * FROM PRODUCTO").Rows.Cast<System.Data.DataRow>().Single();
            Assert.Equal(new object[] { 1, "Pan", 10.5, 1 }, new[] { fila["RowId"], fila["NOMBRE"], fila["PRECIO"], fila["EnableSystem"] });
        }
    }
}
