// Sustituto de USUARIOS.exe, el administrador de usuarios de la suite (Sistemas > Seguridad de la caja):
// solo deja constancia de que se arrancó, en USUARIOS.log junto a sí mismo, y termina.
using System;
using System.IO;

static class Program
{
    static void Main(string[] args)
    {
        // La caja lo arranca como "<carpeta>\USUARIOS.exe": bajo Mono la "\" no separa carpetas.
        string carpeta = Path.GetDirectoryName(typeof(Program).Assembly.Location.Replace('\\', '/'));
        File.AppendAllText(Path.Combine(carpeta, "USUARIOS.log"),
            DateTime.Now.ToString("s") + " USUARIOS iniciado " + string.Join(" ", args) + Environment.NewLine);
    }
}
