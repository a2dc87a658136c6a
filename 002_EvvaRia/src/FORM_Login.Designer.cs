namespace EvvaRia
{
    partial class FORM_Login
    {
        /// <summary>
        /// Variable del diseñador necesaria.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Limpiar los recursos que se estén usando.
        /// </summary>
        /// <param name="disposing">true si los recursos administrados se deben eliminar; false en caso contrario, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Código generado por el Diseñador de Windows Forms

        /// <summary>
        /// Método necesario para admitir el Diseñador. No se puede modificar
        /// el contenido de este método con el editor de código.
        /// </summary>
        private void InitializeComponent()
        {
            this.BOTON_Salir = new System.Windows.Forms.Button();
            this.TEXTBOX_Usuario = new System.Windows.Forms.TextBox();
            this.TEXTBOX_Contraseña = new System.Windows.Forms.TextBox();
            this.LABEL_Titulo = new System.Windows.Forms.Label();
            this.LABEL_Contraseña = new System.Windows.Forms.Label();
            this.LABEL_MensajeVersion = new System.Windows.Forms.Label();
            this.BOTON_IniciarSesion = new System.Windows.Forms.Button();
            this.LABEL_Usuario = new System.Windows.Forms.Label();
            this.LABEL_FechaVersion = new System.Windows.Forms.Label();
            this.PANEL_Fondo = new System.Windows.Forms.Panel();
            this.GRUPO_DatosAcceso = new System.Windows.Forms.GroupBox();
            this.LABEL_ErrorContraseña = new System.Windows.Forms.Label();
            this.LABEL_ErrorUsuario = new System.Windows.Forms.Label();
            this.PANEL_Fondo.SuspendLayout();
            this.GRUPO_DatosAcceso.SuspendLayout();
            this.SuspendLayout();
            // 
            // BOTON_Salir
            // 
            this.BOTON_Salir.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(63)))), ((int)(((byte)(63)))), ((int)(((byte)(63)))));
            this.BOTON_Salir.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(63)))), ((int)(((byte)(63)))), ((int)(((byte)(63)))));
            this.BOTON_Salir.FlatAppearance.BorderSize = 0;
            this.BOTON_Salir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(47)))), ((int)(((byte)(47)))), ((int)(((byte)(47)))));
            this.BOTON_Salir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(95)))), ((int)(((byte)(95)))), ((int)(((byte)(95)))));
            this.BOTON_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.BOTON_Salir.ForeColor = System.Drawing.Color.White;
            this.BOTON_Salir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.BOTON_Salir.Location = new System.Drawing.Point(291, 184);
            this.BOTON_Salir.Name = "BOTON_Salir";
            this.BOTON_Salir.Size = new System.Drawing.Size(120, 32);
            this.BOTON_Salir.TabIndex = 4;
            this.BOTON_Salir.Text = "Salir";
            this.BOTON_Salir.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.BOTON_Salir.UseVisualStyleBackColor = false;
            this.BOTON_Salir.Click += new System.EventHandler(this.BOTON_Salir_Click);
            // 
            // TEXTBOX_Usuario
            // 
            this.TEXTBOX_Usuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TEXTBOX_Usuario.Font = new System.Drawing.Font("Verdana", 9F);
            this.TEXTBOX_Usuario.Location = new System.Drawing.Point(14, 36);
            this.TEXTBOX_Usuario.Name = "TEXTBOX_Usuario";
            this.TEXTBOX_Usuario.Size = new System.Drawing.Size(203, 22);
            this.TEXTBOX_Usuario.TabIndex = 1;
            // 
            // TEXTBOX_Contraseña
            // 
            this.TEXTBOX_Contraseña.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TEXTBOX_Contraseña.Font = new System.Drawing.Font("Verdana", 9F);
            this.TEXTBOX_Contraseña.Location = new System.Drawing.Point(14, 82);
            this.TEXTBOX_Contraseña.Name = "TEXTBOX_Contraseña";
            this.TEXTBOX_Contraseña.PasswordChar = '*';
            this.TEXTBOX_Contraseña.Size = new System.Drawing.Size(203, 22);
            this.TEXTBOX_Contraseña.TabIndex = 2;
            // 
            // LABEL_Titulo
            // 
            this.LABEL_Titulo.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(214)))), ((int)(((byte)(214)))), ((int)(((byte)(214)))));
            this.LABEL_Titulo.Dock = System.Windows.Forms.DockStyle.Top;
            this.LABEL_Titulo.Font = new System.Drawing.Font("Verdana", 14F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LABEL_Titulo.Location = new System.Drawing.Point(0, 0);
            this.LABEL_Titulo.Name = "LABEL_Titulo";
            this.LABEL_Titulo.Size = new System.Drawing.Size(554, 32);
            this.LABEL_Titulo.TabIndex = 0;
            this.LABEL_Titulo.Text = " Inicio Sesión";
            this.LABEL_Titulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // LABEL_Contraseña
            // 
            this.LABEL_Contraseña.AutoSize = true;
            this.LABEL_Contraseña.Font = new System.Drawing.Font("Verdana", 7F);
            this.LABEL_Contraseña.Location = new System.Drawing.Point(81, 107);
            this.LABEL_Contraseña.Name = "LABEL_Contraseña";
            this.LABEL_Contraseña.Size = new System.Drawing.Size(69, 12);
            this.LABEL_Contraseña.TabIndex = 1;
            this.LABEL_Contraseña.Text = "Contraseña";
            // 
            // LABEL_MensajeVersion
            // 
            this.LABEL_MensajeVersion.AutoSize = true;
            this.LABEL_MensajeVersion.Location = new System.Drawing.Point(233, 229);
            this.LABEL_MensajeVersion.Name = "LABEL_MensajeVersion";
            this.LABEL_MensajeVersion.Size = new System.Drawing.Size(111, 13);
            this.LABEL_MensajeVersion.TabIndex = 5;
            this.LABEL_MensajeVersion.Text = "Versión de prueba";
            this.LABEL_MensajeVersion.Visible = false;
            // 
            // BOTON_IniciarSesion
            // 
            this.BOTON_IniciarSesion.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(63)))), ((int)(((byte)(63)))), ((int)(((byte)(63)))));
            this.BOTON_IniciarSesion.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(63)))), ((int)(((byte)(63)))), ((int)(((byte)(63)))));
            this.BOTON_IniciarSesion.FlatAppearance.BorderSize = 0;
            this.BOTON_IniciarSesion.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(47)))), ((int)(((byte)(47)))), ((int)(((byte)(47)))));
            this.BOTON_IniciarSesion.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(95)))), ((int)(((byte)(95)))), ((int)(((byte)(95)))));
            this.BOTON_IniciarSesion.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.BOTON_IniciarSesion.ForeColor = System.Drawing.Color.White;
            this.BOTON_IniciarSesion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.BOTON_IniciarSesion.Location = new System.Drawing.Point(164, 184);
            this.BOTON_IniciarSesion.Name = "BOTON_IniciarSesion";
            this.BOTON_IniciarSesion.Size = new System.Drawing.Size(120, 32);
            this.BOTON_IniciarSesion.TabIndex = 3;
            this.BOTON_IniciarSesion.Text = "Iniciar Sesión";
            this.BOTON_IniciarSesion.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.BOTON_IniciarSesion.UseVisualStyleBackColor = false;
            this.BOTON_IniciarSesion.Click += new System.EventHandler(this.BOTON_IniciarSesion_Click);
            // 
            // LABEL_Usuario
            // 
            this.LABEL_Usuario.AutoSize = true;
            this.LABEL_Usuario.Font = new System.Drawing.Font("Verdana", 7F);
            this.LABEL_Usuario.Location = new System.Drawing.Point(92, 61);
            this.LABEL_Usuario.Name = "LABEL_Usuario";
            this.LABEL_Usuario.Size = new System.Drawing.Size(47, 12);
            this.LABEL_Usuario.TabIndex = 0;
            this.LABEL_Usuario.Text = "Usuario";
            // 
            // LABEL_FechaVersion
            // 
            this.LABEL_FechaVersion.AutoSize = true;
            this.LABEL_FechaVersion.Location = new System.Drawing.Point(255, 246);
            this.LABEL_FechaVersion.Name = "LABEL_FechaVersion";
            this.LABEL_FechaVersion.Size = new System.Drawing.Size(73, 13);
            this.LABEL_FechaVersion.TabIndex = 6;
            this.LABEL_FechaVersion.Text = "28-05-2014";
            this.LABEL_FechaVersion.Visible = false;
            // 
            // PANEL_Fondo
            // 
            this.PANEL_Fondo.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(246)))), ((int)(((byte)(246)))), ((int)(((byte)(246)))));
            this.PANEL_Fondo.Controls.Add(this.LABEL_FechaVersion);
            this.PANEL_Fondo.Controls.Add(this.LABEL_MensajeVersion);
            this.PANEL_Fondo.Controls.Add(this.GRUPO_DatosAcceso);
            this.PANEL_Fondo.Controls.Add(this.BOTON_Salir);
            this.PANEL_Fondo.Controls.Add(this.BOTON_IniciarSesion);
            this.PANEL_Fondo.Controls.Add(this.LABEL_Titulo);
            this.PANEL_Fondo.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.PANEL_Fondo.Location = new System.Drawing.Point(0, 0);
            this.PANEL_Fondo.Name = "PANEL_Fondo";
            this.PANEL_Fondo.Size = new System.Drawing.Size(554, 284);
            this.PANEL_Fondo.TabIndex = 3;
            // 
            // GRUPO_DatosAcceso
            // 
            this.GRUPO_DatosAcceso.Controls.Add(this.LABEL_ErrorContraseña);
            this.GRUPO_DatosAcceso.Controls.Add(this.LABEL_ErrorUsuario);
            this.GRUPO_DatosAcceso.Controls.Add(this.TEXTBOX_Contraseña);
            this.GRUPO_DatosAcceso.Controls.Add(this.TEXTBOX_Usuario);
            this.GRUPO_DatosAcceso.Controls.Add(this.LABEL_Contraseña);
            this.GRUPO_DatosAcceso.Controls.Add(this.LABEL_Usuario);
            this.GRUPO_DatosAcceso.Location = new System.Drawing.Point(164, 49);
            this.GRUPO_DatosAcceso.Name = "GRUPO_DatosAcceso";
            this.GRUPO_DatosAcceso.Size = new System.Drawing.Size(247, 129);
            this.GRUPO_DatosAcceso.TabIndex = 4;
            this.GRUPO_DatosAcceso.TabStop = false;
            this.GRUPO_DatosAcceso.Text = "Datos de Acceso";
            // 
            // LABEL_ErrorContraseña
            // 
            this.LABEL_ErrorContraseña.AutoSize = true;
            this.LABEL_ErrorContraseña.Font = new System.Drawing.Font("Verdana", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LABEL_ErrorContraseña.ForeColor = System.Drawing.Color.Red;
            this.LABEL_ErrorContraseña.Location = new System.Drawing.Point(223, 86);
            this.LABEL_ErrorContraseña.Name = "LABEL_ErrorContraseña";
            this.LABEL_ErrorContraseña.Size = new System.Drawing.Size(16, 14);
            this.LABEL_ErrorContraseña.TabIndex = 5;
            this.LABEL_ErrorContraseña.Text = "*";
            this.LABEL_ErrorContraseña.Visible = false;
            // 
            // LABEL_ErrorUsuario
            // 
            this.LABEL_ErrorUsuario.AutoSize = true;
            this.LABEL_ErrorUsuario.Font = new System.Drawing.Font("Verdana", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LABEL_ErrorUsuario.ForeColor = System.Drawing.Color.Red;
            this.LABEL_ErrorUsuario.Location = new System.Drawing.Point(223, 40);
            this.LABEL_ErrorUsuario.Name = "LABEL_ErrorUsuario";
            this.LABEL_ErrorUsuario.Size = new System.Drawing.Size(16, 14);
            this.LABEL_ErrorUsuario.TabIndex = 4;
            this.LABEL_ErrorUsuario.Text = "*";
            this.LABEL_ErrorUsuario.Visible = false;
            // 
            // FORM_Login
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.ClientSize = new System.Drawing.Size(566, 284);
            this.ControlBox = false;
            this.Controls.Add(this.PANEL_Fondo);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "FORM_Login";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Load += new System.EventHandler(this.FORM_Login_Load);
            this.PANEL_Fondo.ResumeLayout(false);
            this.PANEL_Fondo.PerformLayout();
            this.GRUPO_DatosAcceso.ResumeLayout(false);
            this.GRUPO_DatosAcceso.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        public System.Windows.Forms.Button BOTON_Salir;
        public System.Windows.Forms.TextBox TEXTBOX_Usuario;
        public System.Windows.Forms.TextBox TEXTBOX_Contraseña;
        public System.Windows.Forms.Label LABEL_Titulo;
        public System.Windows.Forms.Label LABEL_Contraseña;
        public System.Windows.Forms.Label LABEL_MensajeVersion;
        public System.Windows.Forms.Button BOTON_IniciarSesion;
        public System.Windows.Forms.Label LABEL_Usuario;
        public System.Windows.Forms.Label LABEL_FechaVersion;
        public System.Windows.Forms.Panel PANEL_Fondo;
        public System.Windows.Forms.GroupBox GRUPO_DatosAcceso;
        public System.Windows.Forms.Label LABEL_ErrorContraseña;
        public System.Windows.Forms.Label LABEL_ErrorUsuario;

    }
}
