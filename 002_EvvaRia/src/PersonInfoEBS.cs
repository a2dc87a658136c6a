namespace PersonInfoEBS
{
    public class PersonaEBS
    {
        public string Id;
        public string Name;
        public GrupoPersonaEBS GrupoPersona;
        public NombrePersonaEBS[] Nombre;
        public CredencialPersonaEBS[] Credencial;
    }
    public class NombrePersonaEBS
    {
        public string Id;
        public string TipoNombre;
        public string Nombre;
        public string PersonaId;
    }
    public class CredencialPersonaEBS
    {
        public string Id;
        public string NombreCredencial;
        public string Clave;
        public string PersonaId;
    }
    public class TipoPersonaEBS
    {
        public string Id;
        public string TipoPersona;
    }
    public class TipoGrupoEBS
    {
        public string Id;
        public string TipoGrupo;
    }
    public class GrupoPersonaEBS
    {
        public string Id;
        public string Name;
        public TipoPersonaEBS TipoPersona;
        public TipoGrupoEBS TipoGrupo;
    }
    public class PuestoEBS
    {
    }
    public class ContactoEBS
    {
    }
}
