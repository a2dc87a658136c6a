using System.Windows.Forms;
using System.IO;
using System.Security.Cryptography;
namespace EvvaRia
{
	public partial class AccessEBS
	{
		public bool CreaFile_brasavik(string RutaArchivo)
		{
			FileStream objFilestreamCR = new FileStream(RutaArchivo, FileMode.Create);
			BinaryWriter objBinarStreamCR = new BinaryWriter(objFilestreamCR);
			objBinarStreamCR.Seek(0, System.IO.SeekOrigin.Begin);
			objBinarStreamCR.Write(Filebrasavik());
			objBinarStreamCR.Close();
			objFilestreamCR.Close();
			return true;
		}
	}
}
