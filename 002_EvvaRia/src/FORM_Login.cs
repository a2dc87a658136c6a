/*
 * Shows a login dialog that checks the typed user and password through an AccesoEBS built with
 * "Admin" and the given paths. On success it stores the looked-up user in UsuarioPublico and
 * closes, so callers read that field afterwards.
 */
using System;
using System.Windows.Forms;

namespace EvvaRia
{
    public partial class FORM_Login : Form
    {
        public EvvaRia.AccesoEBS AccesoPublico = null;
        public EvvaRia.AccesoEBS.Usuario UsuarioPublico = null;

        public FORM_Login(String AppId, String RutaData, String RutaDataTemplate)
        {
            AccesoPublico = new EvvaRia.AccesoEBS(AppId, "Admin", RutaData, RutaDataTemplate);
            InitializeComponent();
        }
        public void BOTON_Salir_Click(object sender, EventArgs e)
        {
            UsuarioPublico = null;
            // Environment.Exit ends the whole process with code 0, not only this form.
            Environment.Exit(0);
        }

        public void BOTON_IniciarSesion_Click(object sender, EventArgs e)
        {
            if (AccesoPublico.ValidaUsuario(TEXTBOX_Usuario.Text, TEXTBOX_Contraseña.Text))
            {
                // UsuarioPublico stays null unless this runs, so a null value means no login
                // succeeded.
                UsuarioPublico = AccesoPublico.ConsultaUsuario(AccesoPublico.UsuarioId(TEXTBOX_Usuario.Text));
                this.Close();
            }
            else
            {
                // The form stays open so the user can retry.
                MessageBox.Show("Usuario o contraseña inválido.", "Acceso Denegado", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
        private void FORM_Login_Load(object sender, EventArgs e)
        {

        }
    }
}
