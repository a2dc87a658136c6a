using System;
using System.IO;
using System.Text;
using System.Windows.Forms;

namespace EvvaRia
{
    /// <summary>
    /// Archivos de texto, como el módulo ArchivosControl de la caja.
    /// EsProyecto: la ruta es relativa a la carpeta del ejecutable.
    /// </summary>
    public class FileControl
    {
        public string AbrirFileTxt(string Ruta, Encoding Codificacion, bool EsProyecto)
        {
            if (EsProyecto)
                Ruta = Application.StartupPath + @"\" + Ruta;
            if (!File.Exists(Ruta))
                return "";
            string texto = File.ReadAllText(Ruta, Codificacion).Replace("\r\n", "\n").Replace("\n", "\r\n");
            return RecortaTXT(texto, true, true);
        }

        public bool CreaArchivo(string RutaArchivo, string Contenido, bool AñadirLinea, bool EsProyecto)
        {
            if (EsProyecto)
                RutaArchivo = Application.StartupPath + @"\" + RutaArchivo;
            string texto = Contenido;
            if (AñadirLinea)
            {
                string anterior = RecortaTXT(AbrirFileTxt(RutaArchivo, Encoding.Default, false), true, true);
                if (anterior != "")
                    texto = (anterior + "\r\n" + Contenido).Trim();
            }
            File.WriteAllText(RutaArchivo, texto, Encoding.Default);
            return true;
        }

        public string RecortaTXT(string Texto, bool Espacios, bool SaltoLinea)
        {
            if (string.IsNullOrEmpty(Texto))
                return "";
            if (SaltoLinea)
            {
                if (Texto.EndsWith("\r\n"))
                    Texto = Texto.Substring(0, Texto.Length - 2);
                else if (Texto.EndsWith("\r") || Texto.EndsWith("\n"))
                    Texto = Texto.Substring(0, Texto.Length - 1);
            }
            if (Espacios)
                Texto = Texto.Trim();
            return Texto;
        }
    }
}
