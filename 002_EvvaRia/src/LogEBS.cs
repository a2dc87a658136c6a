using System;
using System.Windows.Forms;
using System.Collections;
using System.Data.SqlClient;
using System.IO;
using System.Security.Cryptography;

namespace EvvaRia
{
	public class LogEBS
	{
		/// <summary> 
		/// Recupera una cadena de un caracter inicial hasta uno final. Equivalente a funcion de Visual Basic. 
		/// </summary> 
		/// <param name="param">THis is the string to get sub from</param> 
		/// <param name="startIndex">Start index (0 based)</param> 
		/// <param name="length">Length of the sub string</param> 
		/// <returns>The resultant string</returns> 
		public static string Mid(string param, int startIndex, int length)
		{
			string result = param.Substring(startIndex, length);
			return result;
		}

		/// <summary> 
		/// Version de Mid cuando no incluye el indice de caracter final. Equivalente a funcion de Visual Basic. 
		/// </summary> 
		/// <param name="param">THis is the string to get sub from</param> 
		/// <param name="startIndex">Start index (0 based)</param> 
		/// <returns>The resultant string</returns> 
		public static string Mid(string param, int startIndex)
		{
			string result = param.Substring(startIndex);
			return result;
		}
		/// <summary> 
		/// Equivalente a función Len de Visual Basic. Longitud de cadena determinada.
		/// </summary> 
		/// <param name="Texto">This is the string to get longitud</param> 
		/// <returns>Longitud de la cadena</returns> 
		public int Len(string Texto)
		{
			return Texto.Length;
		}

		public bool LogInicio(string Version, string FechaUltimaActualizacion, string NombreAutor, string NombreEmpresaDerechos, string NombreSupervisor, string NombreRevisor, string NombreValidador)
		{
			return Log("{-----\r\n\r\n****************************************************************\r\nPROGRAMA " + NombreFileLog + " Version " + Version + ", Actualizado al " + FechaUltimaActualizacion + "\r\n\r\nHecho por " + NombreAutor + " para " + NombreEmpresaDerechos + "\r\n Supervisado por" + NombreSupervisor + ", revisado por " + NombreRevisor + " y Validado por " + NombreValidador + "\r\n****************************************************************\r\n\r\n-----}", "EVENTO");
		}

		public bool LogMultiLine(string TextoLogMultiLine, string TipoLog)
		{
			if (LogEnable == false)
			{
				//No realiza tarea
				return true;
			}

			try
			{
				//texto final para agregar al log

				string carpetaFecha = null;
				//Archivo compuesto de Nombre+_+Nombre Actividad

				TextoLogMultiLine = "{-----\r\n\r\n" + "****************************************************************" + "\r\n" + TextoLogMultiLine + "\r\n" + "****************************************************************" + "\r\n\r\n" + "-----}";

				//Ruta principal + nombre de carpeta de log

				//	OBTENER FECHA 6 DIGITOS
				carpetaFecha = GeneraFecha6DigLogControl(DateTime.Today);

				//	Validar Carpeta principal

				if (!Directory.Exists((Application.StartupPath + "\\" + NombreFileLog + "_Log")))
				{
					Directory.CreateDirectory((Application.StartupPath + "\\" + NombreFileLog + "_Log"));
				}


				//	Crear carpeta de fecha

				if (!Directory.Exists((Application.StartupPath + "\\" + NombreFileLog + "_Log\\" + carpetaFecha)))
				{
					Directory.CreateDirectory((Application.StartupPath + "\\" + NombreFileLog + "_Log\\" + carpetaFecha));
				}


				//	Verificar archivo en fecha de LOG
				if (File.Exists((Application.StartupPath + "\\" + NombreFileLog + "_Log\\" + carpetaFecha + "\\" + NombreFileLog + "_" + TipoLog + DateTime.Now.Hour + ".log")))
				{
					CreaArchivoLogControl(Application.StartupPath + "\\" + NombreFileLog + "_Log\\" + carpetaFecha + "\\" + NombreFileLog + "_" + TipoLog + DateTime.Now.Hour + ".log", TipoLog + ": " + TextoLogMultiLine + " ; " + DateTime.Today.ToShortDateString() + " ; " + DateTime.Now.TimeOfDay, true);
				}
				else
				{
					//Si no existe el archivo LOG se crea uno con el mensaje

					CreaArchivoLogControl(Application.StartupPath + "\\" + NombreFileLog + "_Log\\" + carpetaFecha + "\\" + NombreFileLog + "_" + TipoLog + DateTime.Now.Hour + ".log", TipoLog + ": " + TextoLogMultiLine + " ; " + DateTime.Today.ToShortDateString() + " ; " + DateTime.Now.TimeOfDay, false);
				}


				//SE AGREGA SI ES ERROR SE CREA ARCHIVO PARA TIENDAS/PAQUETERIA PARA SERVICE
				if (TipoLog == "ERROR" & EnviaLogErrorAsService == true)
				{

					//SE CREA ARCHIVO LOG
					CreaArchivoLogControl("C:\\SERVICE\\" + SystemInformation.ComputerName + "_" + NombreFileLog + "_" + carpetaFecha + ".err", NombreFileLog + "\r\n" + TextoLogMultiLine, false);

					//VERIFICA QUE SE EXISTA EL SERVICE Y SI SI PARA CREAR EL ARCHIVO SRV PARA SUBIR LA INFO
					if (File.Exists("C:\\SERVICE\\ServiceV10.exe"))
					{
						CreaArchivoLogControl("C:\\SERVICE\\exeservice.srv", "SUBIR ARCHIVO , 203.0.113.10 , C:\\SERVICE\\" + SystemInformation.ComputerName + ".err , /actualizatiendas/SERVICE/IPS/" + SystemInformation.ComputerName + ".err , USUARIO_PLACEHOLDER , PASSWORD_PLACEHOLDER , FALSE", true);
					}
				}


				return true;

			}
			catch (Exception er)
			{
				return false;
			}
		}

		public bool Log(string TextLog, string TipoLog)
		{
			if (LogEnable == false)
			{
				//No realiza tarea
				return true;
			}

			try
			{
				//texto final para agregar al log

				string carpetaFecha = null;
				//Archivo compuesto de Nombre+_+Nombre Actividad

				//Ruta principal + nombre de carpeta de log


				//	OBTENER FECHA 6 DIGITOS
				carpetaFecha = GeneraFecha6DigLogControl(DateTime.Today);

				//	Validar Carpeta principal
				if (!Directory.Exists((Application.StartupPath + "\\" + NombreFileLog + "_Log")))
				{
					Directory.CreateDirectory((Application.StartupPath + "\\" + NombreFileLog + "_Log"));
				}


				//	Crear carpeta de fecha
				if (!Directory.Exists((Application.StartupPath + "\\" + NombreFileLog + "_Log\\" + carpetaFecha)))
				{
					Directory.CreateDirectory((Application.StartupPath + "\\" + NombreFileLog + "_Log\\" + carpetaFecha));
				}


				//	Verificar archivo en fecha de LOG
				if (File.Exists((Application.StartupPath + "\\" + NombreFileLog + "_Log\\" + carpetaFecha + "\\" + NombreFileLog + "_" + TipoLog + DateTime.Now.Hour + ".log")))
				{
					CreaArchivoLogControl(Application.StartupPath + "\\" + NombreFileLog + "_Log\\" + carpetaFecha + "\\" + NombreFileLog + "_" + TipoLog + DateTime.Now.Hour + ".log", TipoLog + ": " + TextLog + " ; " + DateTime.Today.ToShortDateString() + " ; " + DateTime.Now.TimeOfDay, true);
				}
				else
				{
					//Si no existe el archivo LOG se crea uno con el mensaje

					CreaArchivoLogControl(Application.StartupPath + "\\" + NombreFileLog + "_Log\\" + carpetaFecha + "\\" + NombreFileLog + "_" + TipoLog + DateTime.Now.Hour + ".log", TipoLog + ": " + TextLog + " ; " + DateTime.Today.ToShortDateString() + " ; " + DateTime.Now.TimeOfDay, false);
				}


				//SE AGREGA SI ES ERROR SE CREA ARCHIVO PARA TIENDAS/PAQUETERIA PARA SERVICE
				if (TipoLog == "ERROR" & EnviaLogErrorAsService == true)
				{

					//SE CREA ARCHIVO LOG
					CreaArchivoLogControl("C:\\SERVICE\\" + SystemInformation.ComputerName + "_" + NombreFileLog + "_" + carpetaFecha + ".err", NombreFileLog + "\r\n" + TextLog, false);

					//VERIFICA QUE SE EXISTA EL SERVICE Y SI SI PARA CREAR EL ARCHIVO SRV PARA SUBIR LA INFO
					if (File.Exists("C:\\SERVICE\\ServiceV10.exe"))
					{
						CreaArchivoLogControl("C:\\SERVICE\\exeservice.srv", "SUBIR ARCHIVO , 203.0.113.10 , C:\\SERVICE\\" + SystemInformation.ComputerName + ".err , /actualizatiendas/SERVICE/IPS/" + SystemInformation.ComputerName + ".err , USUARIO_PLACEHOLDER , PASSWORD_PLACEHOLDER , FALSE", true);
					}
				}


				return true;

			}
			catch (Exception er)
			{
				return false;
			}
		}

		public string AbrirFileTxtLogControl(string Ruta)
		{
			string TextoFinal = "";
			string linea = "";
			ArrayList ArrElementos = new ArrayList();

			try
			{
				StreamReader objReader = new StreamReader(Ruta);
				do
				{
					linea = objReader.ReadLine();
					if ((linea != null))
					{
						ArrElementos.Add(linea);
					}
				}
				while (!(linea == null));
				objReader.Close();

				foreach (string element in ArrElementos)
				{
					linea = element;
					//unión de listado
					TextoFinal = TextoFinal + linea + "\r\n";
				}

				//Recorta
				TextoFinal = RecortaTXTLogControl(TextoFinal, true, true);

			}
			catch (Exception er)
			{
				return "";
			}
			return TextoFinal;
		}


		public string RecortaTXTLogControl(string Texto, bool Espacios, bool SaltoLinea)
		{

			string resultado = null;

			//Recorta una cadena de espacios y saltos de linea, útil para no checar saltos de linea o espacios inncesarios en archivos atomatizados

			if (string.IsNullOrEmpty(Texto))
			{
				//Si esta vacio entonces retornar vacio
				resultado = "";
				return resultado;
			}

			if (SaltoLinea)
			{

				//Recorta salto de lineas-----------------------
				try
				{

					if (Mid(Texto, Len(Texto) - 1, 2) == "\r\n")
					{
						Texto = Mid(Texto, 0, Len(Texto) - 2);
					}
					else if (Mid(Texto, Len(Texto) - 1, 1) == "\r")
					{
						Texto = Mid(Texto, 0, Len(Texto) - 1);
					}
					else if (Mid(Texto, Len(Texto) - 1, 1) == "\n")
					{
						Texto = Mid(Texto, 0, Len(Texto) - 1);
					}
				}
				catch (Exception er)
				{

					//Nada
				}
				//----------------------------------------------
			}

			if (Espacios)
			{
				Texto = Trim(Texto);
			}

			resultado = Texto;

			return resultado;
		}

		public string Trim(string Texto)
		{
			return Texto.Trim();
		}
		public bool CreaArchivoLogControl(string RutaArchivo, string Contenido, bool AñadirLinea)
		{

			string textoArchivo = null;

			textoArchivo = AbrirFileTxtLogControl(RutaArchivo);

			//Lo recorta
			textoArchivo = RecortaTXTLogControl(textoArchivo, true, true);

			//Se inicializa instancia de StreamWriter para generar archivo
			StreamWriter tw = new StreamWriter(RutaArchivo, false);


			if (!string.IsNullOrEmpty(textoArchivo))
			{
				textoArchivo = textoArchivo + "\r\n" + Contenido;
			}
			else
			{

				textoArchivo = Contenido;
			}


			//recorta salto y espacios
			textoArchivo = Trim(textoArchivo);

			if (AñadirLinea == true)
			{
				tw.Write(textoArchivo);
			}
			else
			{
				tw.Write(Contenido);
			}

			//Se cierra instancia
			tw.Close();
			return true;
		}

		public static string GeneraFecha6DigLogControl(DateTime Today)
		{
			return Today.ToString("yyMMdd");
		}
		public object Dia2DigLogControl(DateTime Fecha)
		{
			object resultado = null;

			resultado = "0";

			switch (Len(Fecha.Day.ToString()))
			{

				case 1:
					resultado = "0" + Fecha.Day.ToString();
					break;
				case 2:
					resultado = Fecha.Day.ToString();
					break;
			}

			return resultado;
		}
		public object Mes2DigLogControl(DateTime Fecha)
		{
			object resultado = null;

			resultado = "0";

			switch (Len(Fecha.Month.ToString()))
			{

				case 1:
					resultado = "0" + Fecha.Month.ToString();
					break;
				case 2:
					resultado = Fecha.Month.ToString();
					break;
			}

			return resultado;
		}
		public string Year2DigLogControl(DateTime Fecha)
		{
			string resultado = null;

			resultado = "0";

			switch (Len(Fecha.Year.ToString()))
			{

				case 1:
					resultado = "0" + Fecha.Year.ToString();
					break;
				case 2:
					resultado = Fecha.Year.ToString();
					break;
				case 3:
					resultado = Mid(Fecha.Year.ToString(), Len(Fecha.Year.ToString()) - 2, 2);
					break;
				case 4:
					resultado = Mid(Fecha.Year.ToString(), Len(Fecha.Year.ToString()) - 2, 2);
					break;
			}

			return resultado;
		}



		public bool LogEnable = false;
		public string NombreFileLog = System.Windows.Forms.Application.ProductName;
		public string TextKeyLog = "";
		public bool EnviaLogErrorAsService = false;
	}
}
