/*
 * Checks a server for a newer build of an application and, if the user agrees, downloads an update
 * package and hands over to a separate updater program. VersionApp stores the installed version in
 * "<AppId>.vrs" in the startup folder. ActualizaSistema compares that file with a
 * "versiondisponible" file fetched from the host, so VersionApp has to run first. On failure,
 * ActualizaSistema returns false and leaves the exception message in ErrorMjActualizaSistema.
 */
using System;
using System.Windows.Forms;
using System.Diagnostics;
using System.Net;
using System.Text;
using System.IO;
using System.Globalization;


namespace EvvaRia
{

    public class VersionEBS
    {
        
        
        /// <summary>
        /// Set only on failure paths and never cleared, so it can still hold an older message after
        /// a later successful call.
        /// </summary>
        public string ErrorMjActualizaSistema;

        /// <summary>
        /// The current culture is tried first, then the invariant culture. Under a Spanish culture,
        /// "1,5" parses as 1.5 on the first try, while "1.5" fails the first try and parses as 1.5
        /// on the second.
        /// </summary>
        private static bool TryParseVersion(string texto, out double valor)
        {
            return double.TryParse(texto, NumberStyles.Float, CultureInfo.CurrentCulture, out valor)
                || double.TryParse(texto, NumberStyles.Float, CultureInfo.InvariantCulture, out valor);
        }


        /// <summary>
        /// Debemos llamar a esta clase en el Main de nuestro programa
        /// </summary>
        /// <param name="version">version de aplicativo que actualmente deseamos actualizar</param>
        /// <param name="AppId">id de la aplicación a eactualizar</param>
        /// <returns>Devuelve la versión actual instalada</returns>
        public double VersionApp(double version, string AppId)
        {
            FileControl LC = new FileControl();
            // Convert.ToString formats the number with the current culture, which matches
            // TryParseVersion trying the current culture first when reading it back.
            LC.CreaArchivo(Application.StartupPath + @"\"+AppId+".vrs", Convert.ToString(version), false, false);
            return version;
        }


        /// <summary>
        /// Debemos llamar a esta clase en el Main de nuestro programa
        /// </summary>
        /// <param name="host">Dirección URL sin / final de el servidor donde se desa actualizar</param>
        /// <param name="AppId">id de la aplicación a eactualizar</param>
        /// <param name="AppActuName">Aplicativo que ejecutará la actualización</param>
        /// <returns>true o false si la actualización se pudo hacer o no</returns>
        public bool ActualizaSistema(string host,string AppId, string AppActuName)
        {
            HttpPageCodeEBS hp = new HttpPageCodeEBS();
            string talkback;
                try
                {
                    talkback = hp.Code(host + "/testok.html");
                }
                catch (Exception ex)
                {
                    ErrorMjActualizaSistema = ex.Message;
                    talkback = "";
                    return false;
                }
            
                
                WebClient myWebClient = new WebClient();
                FileControl LC = new FileControl();

                // Only a reply of exactly "ok", after lowercasing and RecortaTXT, starts a fresh
                // download. Any other reply, including an error message returned by Code, skips
                // the download, and the comparison below then uses whatever version file is
                // already on disk.
                if (LC.RecortaTXT(talkback.ToLower(), true, true) == "ok")
                {

                    try
                    {

                        if (File.Exists(Application.StartupPath + @"\versiondisponible"+AppId.ToLower()+".vrs"))
                        {
                            File.Delete(Application.StartupPath + @"\versiondisponible"+AppId.ToLower()+".vrs");
                        }

                        myWebClient.DownloadFile(host + "/versiondisponible" + AppId.ToLower() + ".vrs", Application.StartupPath + @"\versiondisponible" + AppId.ToLower() + ".vrs");

                    }
                    catch (Exception ex)
                    {
                        ErrorMjActualizaSistema = ex.Message;
                        talkback = "";
                        return false;
                    }

                }


                string verWeb = LC.AbrirFileTxt(Application.StartupPath + @"\versiondisponible" + AppId.ToLower() + ".vrs", Encoding.UTF8,false);
                string verAct = LC.AbrirFileTxt(Application.StartupPath + @"\" + AppId + ".vrs", Encoding.UTF8,false);

                if (verWeb != "" & verAct != "")
                {
                    double numWeb, numAct;
                    // An update is offered only when both texts parse and the remote number is
                    // strictly greater, for example 1.3 against 1.2. Equal or unparsable versions
                    // fall through to return true.
                    if (TryParseVersion(verWeb, out numWeb) && TryParseVersion(verAct, out numAct) && numWeb > numAct)
                    {
                        DialogResult respuesta = MessageBox.Show("Existe una nueva version del programa, ¿Desea descargar la actualización?. (El programa se cerrará y se perderan datos no guardados.)", "Nueva Version", MessageBoxButtons.YesNo);


                        if (respuesta == System.Windows.Forms.DialogResult.Yes)
                        {
                            try
                            {
                                if (File.Exists(Application.StartupPath + @"\ua"+AppId.ToLower()+".zip"))
                                {
                                    File.Delete(Application.StartupPath + @"\ua" + AppId.ToLower() + ".zip");
                                }

                                myWebClient.DownloadFile(host + "/ua" + AppId.ToLower() + ".zip", Application.StartupPath + @"\ua" + AppId.ToLower() + ".zip");

                                // The updater is looked up in the startup folder and receives the
                                // argument "actualiza|" plus AppId. Environment.Exit then ends
                                // this process at once, so this path never returns.
                                Process.Start(Application.StartupPath + @"\" + AppActuName + ".exe", "actualiza|"+AppId);
                                Environment.Exit(0);
                            }
                            catch (Exception ex)
                            {
                                ErrorMjActualizaSistema = ex.Message;
                                return false;
                            }
                        }
                    }

                }

                // True also covers the cases of no newer version, a declined prompt and empty
                // version files.
                return true;

        }









    }
}
