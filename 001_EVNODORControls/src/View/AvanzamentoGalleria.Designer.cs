namespace EVNODOR.Controls.View
{
    partial class AvanzamentoGalleria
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
            this.lblLivello = new System.Windows.Forms.Label();
            this.cmbLivello = new System.Windows.Forms.ComboBox();
            this.lblCantiere = new System.Windows.Forms.Label();
            this.cmbCantiere = new System.Windows.Forms.ComboBox();
            this.lblDal = new System.Windows.Forms.Label();
            this.dtpDal = new System.Windows.Forms.DateTimePicker();
            this.lblAl = new System.Windows.Forms.Label();
            this.dtpAl = new System.Windows.Forms.DateTimePicker();
            this.lblMetri = new System.Windows.Forms.Label();
            this.txtMetri = new System.Windows.Forms.TextBox();
            this.cmdNuovo = new System.Windows.Forms.Button();
            this.cmdInserisci = new System.Windows.Forms.Button();
            this.cmdModifica = new System.Windows.Forms.Button();
            this.cmdElimina = new System.Windows.Forms.Button();
            this.grdAvanzamento = new System.Windows.Forms.DataGridView();
            ((System.ComponentModel.ISupportInitialize)(this.grdAvanzamento)).BeginInit();
            this.SuspendLayout();
            // 
            // lblLivello
            // 
            this.lblLivello.AutoSize = true;
            this.lblLivello.Location = new System.Drawing.Point(12, 15);
            this.lblLivello.Name = "lblLivello";
            this.lblLivello.Text = "Livello";
            // 
            // cmbLivello
            // 
            this.cmbLivello.DisplayMember = "descrizione";
            this.cmbLivello.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbLivello.Location = new System.Drawing.Point(80, 12);
            this.cmbLivello.Name = "cmbLivello";
            this.cmbLivello.Size = new System.Drawing.Size(200, 21);
            this.cmbLivello.TabIndex = 0;
            this.cmbLivello.SelectedIndexChanged += new System.EventHandler(this.cmbLivello_SelectedIndexChanged);
            // 
            // lblCantiere
            // 
            this.lblCantiere.AutoSize = true;
            this.lblCantiere.Location = new System.Drawing.Point(12, 42);
            this.lblCantiere.Name = "lblCantiere";
            this.lblCantiere.Text = "Cantiere";
            // 
            // cmbCantiere
            // 
            this.cmbCantiere.DisplayMember = "nome";
            this.cmbCantiere.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbCantiere.Location = new System.Drawing.Point(80, 39);
            this.cmbCantiere.Name = "cmbCantiere";
            this.cmbCantiere.Size = new System.Drawing.Size(200, 21);
            this.cmbCantiere.TabIndex = 1;
            // 
            // lblDal
            // 
            this.lblDal.AutoSize = true;
            this.lblDal.Location = new System.Drawing.Point(305, 15);
            this.lblDal.Name = "lblDal";
            this.lblDal.Text = "Dal";
            // 
            // dtpDal
            // 
            this.dtpDal.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtpDal.Location = new System.Drawing.Point(340, 12);
            this.dtpDal.Name = "dtpDal";
            this.dtpDal.Size = new System.Drawing.Size(110, 20);
            this.dtpDal.TabIndex = 2;
            // 
            // lblAl
            // 
            this.lblAl.AutoSize = true;
            this.lblAl.Location = new System.Drawing.Point(305, 42);
            this.lblAl.Name = "lblAl";
            this.lblAl.Text = "Al";
            // 
            // dtpAl
            // 
            this.dtpAl.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtpAl.Location = new System.Drawing.Point(340, 39);
            this.dtpAl.Name = "dtpAl";
            this.dtpAl.Size = new System.Drawing.Size(110, 20);
            this.dtpAl.TabIndex = 3;
            // 
            // lblMetri
            // 
            this.lblMetri.AutoSize = true;
            this.lblMetri.Location = new System.Drawing.Point(475, 15);
            this.lblMetri.Name = "lblMetri";
            this.lblMetri.Text = "Metri avanzamento";
            // 
            // txtMetri
            // 
            this.txtMetri.Location = new System.Drawing.Point(478, 39);
            this.txtMetri.Name = "txtMetri";
            this.txtMetri.Size = new System.Drawing.Size(100, 20);
            this.txtMetri.TabIndex = 4;
            // 
            // cmdNuovo
            // 
            this.cmdNuovo.Location = new System.Drawing.Point(12, 75);
            this.cmdNuovo.Name = "cmdNuovo";
            this.cmdNuovo.Size = new System.Drawing.Size(82, 25);
            this.cmdNuovo.TabIndex = 5;
            this.cmdNuovo.Text = "Nuovo";
            this.cmdNuovo.Click += new System.EventHandler(this.cmdNuovo_Click);
            // 
            // cmdInserisci
            // 
            this.cmdInserisci.Location = new System.Drawing.Point(100, 75);
            this.cmdInserisci.Name = "cmdInserisci";
            this.cmdInserisci.Size = new System.Drawing.Size(82, 25);
            this.cmdInserisci.TabIndex = 6;
            this.cmdInserisci.Text = "Inserisci";
            this.cmdInserisci.Click += new System.EventHandler(this.cmdInserisci_Click);
            // 
            // cmdModifica
            // 
            this.cmdModifica.Location = new System.Drawing.Point(188, 75);
            this.cmdModifica.Name = "cmdModifica";
            this.cmdModifica.Size = new System.Drawing.Size(82, 25);
            this.cmdModifica.TabIndex = 7;
            this.cmdModifica.Text = "Modifica";
            this.cmdModifica.Click += new System.EventHandler(this.cmdModifica_Click);
            // 
            // cmdElimina
            // 
            this.cmdElimina.Location = new System.Drawing.Point(276, 75);
            this.cmdElimina.Name = "cmdElimina";
            this.cmdElimina.Size = new System.Drawing.Size(82, 25);
            this.cmdElimina.TabIndex = 8;
            this.cmdElimina.Text = "Elimina";
            this.cmdElimina.Click += new System.EventHandler(this.cmdElimina_Click);
            // 
            // grdAvanzamento
            // 
            this.grdAvanzamento.AllowUserToAddRows = false;
            this.grdAvanzamento.AllowUserToDeleteRows = false;
            this.grdAvanzamento.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grdAvanzamento.Location = new System.Drawing.Point(12, 110);
            this.grdAvanzamento.MultiSelect = false;
            this.grdAvanzamento.Name = "grdAvanzamento";
            this.grdAvanzamento.ReadOnly = true;
            this.grdAvanzamento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.grdAvanzamento.Size = new System.Drawing.Size(600, 300);
            this.grdAvanzamento.TabIndex = 9;
            this.grdAvanzamento.DoubleClick += new System.EventHandler(this.grdAvanzamento_DoubleClick);
            // 
            // AvanzamentoGalleria
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(624, 422);
            this.Controls.Add(this.grdAvanzamento);
            this.Controls.Add(this.cmdElimina);
            this.Controls.Add(this.cmdModifica);
            this.Controls.Add(this.cmdInserisci);
            this.Controls.Add(this.cmdNuovo);
            this.Controls.Add(this.txtMetri);
            this.Controls.Add(this.lblMetri);
            this.Controls.Add(this.dtpAl);
            this.Controls.Add(this.lblAl);
            this.Controls.Add(this.dtpDal);
            this.Controls.Add(this.lblDal);
            this.Controls.Add(this.cmbCantiere);
            this.Controls.Add(this.lblCantiere);
            this.Controls.Add(this.cmbLivello);
            this.Controls.Add(this.lblLivello);
            this.Name = "AvanzamentoGalleria";
            this.Text = "Metri avanzamento cantieri";
            this.Load += new System.EventHandler(this.AvanzamentoGalleria_Load);
            ((System.ComponentModel.ISupportInitialize)(this.grdAvanzamento)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        internal System.Windows.Forms.Label lblLivello;
        internal System.Windows.Forms.ComboBox cmbLivello;
        internal System.Windows.Forms.Label lblCantiere;
        internal System.Windows.Forms.ComboBox cmbCantiere;
        internal System.Windows.Forms.Label lblDal;
        internal System.Windows.Forms.DateTimePicker dtpDal;
        internal System.Windows.Forms.Label lblAl;
        internal System.Windows.Forms.DateTimePicker dtpAl;
        internal System.Windows.Forms.Label lblMetri;
        internal System.Windows.Forms.TextBox txtMetri;
        internal System.Windows.Forms.Button cmdNuovo;
        internal System.Windows.Forms.Button cmdInserisci;
        internal System.Windows.Forms.Button cmdModifica;
        internal System.Windows.Forms.Button cmdElimina;
        internal System.Windows.Forms.DataGridView grdAvanzamento;
    }
}
