namespace EvvaRia
{
    public partial class AccessEBS
    {
        /// <summary>
        /// Bytes de una base de datos vacía del motor que abre OleDbConnection
        /// (stubs/JetStandIn: SQLite, donde un archivo vacío es una base vacía).
        /// </summary>
        public byte[] Filebrasavik()
        {
            return new byte[0];
        }
    }
}
