namespace EVNODOR.Controls.View
{
    partial class frmUtenti
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.lblUtente = new System.Windows.Forms.Label();
            this.txtUtente = new System.Windows.Forms.TextBox();
            this.lblCognome = new System.Windows.Forms.Label();
            this.txtCognome = new System.Windows.Forms.TextBox();
            this.lblPassword = new System.Windows.Forms.Label();
            this.txtPassword = new System.Windows.Forms.TextBox();
            this.lblNome = new System.Windows.Forms.Label();
            this.txtNome = new System.Windows.Forms.TextBox();
            this.lblConfermaPassword = new System.Windows.Forms.Label();
            this.txtConfermaPassword = new System.Windows.Forms.TextBox();
            this.chkResponsabileProduzione = new System.Windows.Forms.CheckBox();
            this.chkResponsabilePersonale = new System.Windows.Forms.CheckBox();
            this.cmdNuovo = new System.Windows.Forms.Button();
            this.cmdInserisci = new System.Windows.Forms.Button();
            this.cmdModifica = new System.Windows.Forms.Button();
            this.cmdElimina = new System.Windows.Forms.Button();
            this.grdUtenti = new System.Windows.Forms.DataGridView();
            ((System.ComponentModel.ISupportInitialize)(this.grdUtenti)).BeginInit();
            this.SuspendLayout();
            // 
            // lblUtente
            // 
            this.lblUtente.AutoSize = true;
            this.lblUtente.Location = new System.Drawing.Point(12, 15);
            this.lblUtente.Name = "lblUtente";
            this.lblUtente.Text = "Utente";
            // 
            // txtUtente
            // 
            this.txtUtente.Location = new System.Drawing.Point(120, 12);
            this.txtUtente.Name = "txtUtente";
            this.txtUtente.Size = new System.Drawing.Size(150, 20);
            this.txtUtente.TabIndex = 0;
            // 
            // lblCognome
            // 
            this.lblCognome.AutoSize = true;
            this.lblCognome.Location = new System.Drawing.Point(290, 15);
            this.lblCognome.Name = "lblCognome";
            this.lblCognome.Text = "Cognome";
            // 
            // txtCognome
            // 
            this.txtCognome.Location = new System.Drawing.Point(360, 12);
            this.txtCognome.Name = "txtCognome";
            this.txtCognome.Size = new System.Drawing.Size(150, 20);
            this.txtCognome.TabIndex = 1;
            // 
            // lblPassword
            // 
            this.lblPassword.AutoSize = true;
            this.lblPassword.Location = new System.Drawing.Point(12, 42);
            this.lblPassword.Name = "lblPassword";
            this.lblPassword.Text = "Password";
            // 
            // txtPassword
            // 
            this.txtPassword.Location = new System.Drawing.Point(120, 39);
            this.txtPassword.Name = "txtPassword";
            this.txtPassword.Size = new System.Drawing.Size(150, 20);
            this.txtPassword.TabIndex = 2;
            this.txtPassword.UseSystemPasswordChar = true;
            // 
            // lblNome
            // 
            this.lblNome.AutoSize = true;
            this.lblNome.Location = new System.Drawing.Point(290, 42);
            this.lblNome.Name = "lblNome";
            this.lblNome.Text = "Nome";
            // 
            // txtNome
            // 
            this.txtNome.Location = new System.Drawing.Point(360, 39);
            this.txtNome.Name = "txtNome";
            this.txtNome.Size = new System.Drawing.Size(150, 20);
            this.txtNome.TabIndex = 3;
            // 
            // lblConfermaPassword
            // 
            this.lblConfermaPassword.AutoSize = true;
            this.lblConfermaPassword.Location = new System.Drawing.Point(12, 69);
            this.lblConfermaPassword.Name = "lblConfermaPassword";
            this.lblConfermaPassword.Text = "Conferma password";
            // 
            // txtConfermaPassword
            // 
            this.txtConfermaPassword.Location = new System.Drawing.Point(120, 66);
            this.txtConfermaPassword.Name = "txtConfermaPassword";
            this.txtConfermaPassword.Size = new System.Drawing.Size(150, 20);
            this.txtConfermaPassword.TabIndex = 4;
            this.txtConfermaPassword.UseSystemPasswordChar = true;
            // 
            // chkResponsabileProduzione
            // 
            this.chkResponsabileProduzione.AutoSize = true;
            this.chkResponsabileProduzione.Location = new System.Drawing.Point(290, 68);
            this.chkResponsabileProduzione.Name = "chkResponsabileProduzione";
            this.chkResponsabileProduzione.TabIndex = 5;
            this.chkResponsabileProduzione.Text = "Responsabile produzione";
            // 
            // chkResponsabilePersonale
            // 
            this.chkResponsabilePersonale.AutoSize = true;
            this.chkResponsabilePersonale.Location = new System.Drawing.Point(450, 68);
            this.chkResponsabilePersonale.Name = "chkResponsabilePersonale";
            this.chkResponsabilePersonale.TabIndex = 6;
            this.chkResponsabilePersonale.Text = "Responsabile personale";
            // 
            // cmdNuovo
            // 
            this.cmdNuovo.Location = new System.Drawing.Point(12, 102);
            this.cmdNuovo.Name = "cmdNuovo";
            this.cmdNuovo.Size = new System.Drawing.Size(82, 25);
            this.cmdNuovo.TabIndex = 7;
            this.cmdNuovo.Text = "Nuovo";
            this.cmdNuovo.Click += new System.EventHandler(this.cmdNuovo_Click);
            // 
            // cmdInserisci
            // 
            this.cmdInserisci.Location = new System.Drawing.Point(100, 102);
            this.cmdInserisci.Name = "cmdInserisci";
            this.cmdInserisci.Size = new System.Drawing.Size(82, 25);
            this.cmdInserisci.TabIndex = 8;
            this.cmdInserisci.Text = "Inserisci";
            this.cmdInserisci.Click += new System.EventHandler(this.cmdInserisci_Click);
            // 
            // cmdModifica
            // 
            this.cmdModifica.Location = new System.Drawing.Point(188, 102);
            this.cmdModifica.Name = "cmdModifica";
            this.cmdModifica.Size = new System.Drawing.Size(82, 25);
            this.cmdModifica.TabIndex = 9;
            this.cmdModifica.Text = "Modifica";
            this.cmdModifica.Click += new System.EventHandler(this.cmdModifica_Click);
            // 
            // cmdElimina
            // 
            this.cmdElimina.Location = new System.Drawing.Point(276, 102);
            this.cmdElimina.Name = "cmdElimina";
            this.cmdElimina.Size = new System.Drawing.Size(82, 25);
            this.cmdElimina.TabIndex = 10;
            this.cmdElimina.Text = "Elimina";
            this.cmdElimina.Click += new System.EventHandler(this.cmdElimina_Click);
            // 
            // grdUtenti
            // 
            this.grdUtenti.AllowUserToAddRows = false;
            this.grdUtenti.AllowUserToDeleteRows = false;
            this.grdUtenti.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grdUtenti.Location = new System.Drawing.Point(12, 137);
            this.grdUtenti.MultiSelect = false;
            this.grdUtenti.Name = "grdUtenti";
            this.grdUtenti.ReadOnly = true;
            this.grdUtenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.grdUtenti.Size = new System.Drawing.Size(600, 273);
            this.grdUtenti.TabIndex = 11;
            this.grdUtenti.DoubleClick += new System.EventHandler(this.grdUtenti_DoubleClick);
            // 
            // frmUtenti
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(624, 422);
            this.Controls.Add(this.grdUtenti);
            this.Controls.Add(this.cmdElimina);
            this.Controls.Add(this.cmdModifica);
            this.Controls.Add(this.cmdInserisci);
            this.Controls.Add(this.cmdNuovo);
            this.Controls.Add(this.chkResponsabilePersonale);
            this.Controls.Add(this.chkResponsabileProduzione);
            this.Controls.Add(this.txtConfermaPassword);
            this.Controls.Add(this.lblConfermaPassword);
            this.Controls.Add(this.txtNome);
            this.Controls.Add(this.lblNome);
            this.Controls.Add(this.txtPassword);
            this.Controls.Add(this.lblPassword);
            this.Controls.Add(this.txtCognome);
            this.Controls.Add(this.lblCognome);
            this.Controls.Add(this.txtUtente);
            this.Controls.Add(this.lblUtente);
            this.Name = "frmUtenti";
            this.Text = "Utenti";
            this.Load += new System.EventHandler(this.frmUtenti_Load);
            ((System.ComponentModel.ISupportInitialize)(this.grdUtenti)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        internal System.Windows.Forms.Label lblUtente;
        internal System.Windows.Forms.TextBox txtUtente;
        internal System.Windows.Forms.Label lblCognome;
        internal System.Windows.Forms.TextBox txtCognome;
        internal System.Windows.Forms.Label lblPassword;
        internal System.Windows.Forms.TextBox txtPassword;
        internal System.Windows.Forms.Label lblNome;
        internal System.Windows.Forms.TextBox txtNome;
        internal System.Windows.Forms.Label lblConfermaPassword;
        internal System.Windows.Forms.TextBox txtConfermaPassword;
        internal System.Windows.Forms.CheckBox chkResponsabileProduzione;
        internal System.Windows.Forms.CheckBox chkResponsabilePersonale;
        internal System.Windows.Forms.Button cmdNuovo;
        internal System.Windows.Forms.Button cmdInserisci;
        internal System.Windows.Forms.Button cmdModifica;
        internal System.Windows.Forms.Button cmdElimina;
        internal System.Windows.Forms.DataGridView grdUtenti;
    }
}
