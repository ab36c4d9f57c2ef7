namespace EVNODOR.Controls.View
{
    partial class frmAnagraficaAssenze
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
            this.lblDescrizione = new System.Windows.Forms.Label();
            this.txtDescrizione = new System.Windows.Forms.TextBox();
            this.cmdNuovo = new System.Windows.Forms.Button();
            this.cmdInserisci = new System.Windows.Forms.Button();
            this.cmdModifica = new System.Windows.Forms.Button();
            this.cmdElimina = new System.Windows.Forms.Button();
            this.grdAssenze = new System.Windows.Forms.DataGridView();
            ((System.ComponentModel.ISupportInitialize)(this.grdAssenze)).BeginInit();
            this.SuspendLayout();
            // 
            // lblDescrizione
            // 
            this.lblDescrizione.AutoSize = true;
            this.lblDescrizione.Location = new System.Drawing.Point(12, 15);
            this.lblDescrizione.Name = "lblDescrizione";
            this.lblDescrizione.Text = "Descrizione";
            // 
            // txtDescrizione
            // 
            this.txtDescrizione.Location = new System.Drawing.Point(90, 12);
            this.txtDescrizione.Name = "txtDescrizione";
            this.txtDescrizione.Size = new System.Drawing.Size(300, 20);
            this.txtDescrizione.TabIndex = 0;
            // 
            // cmdNuovo
            // 
            this.cmdNuovo.Location = new System.Drawing.Point(12, 45);
            this.cmdNuovo.Name = "cmdNuovo";
            this.cmdNuovo.Size = new System.Drawing.Size(82, 25);
            this.cmdNuovo.TabIndex = 1;
            this.cmdNuovo.Text = "Nuovo";
            this.cmdNuovo.Click += new System.EventHandler(this.cmdNuovo_Click);
            // 
            // cmdInserisci
            // 
            this.cmdInserisci.Location = new System.Drawing.Point(100, 45);
            this.cmdInserisci.Name = "cmdInserisci";
            this.cmdInserisci.Size = new System.Drawing.Size(82, 25);
            this.cmdInserisci.TabIndex = 2;
            this.cmdInserisci.Text = "Inserisci";
            this.cmdInserisci.Click += new System.EventHandler(this.cmdInserisci_Click);
            // 
            // cmdModifica
            // 
            this.cmdModifica.Location = new System.Drawing.Point(188, 45);
            this.cmdModifica.Name = "cmdModifica";
            this.cmdModifica.Size = new System.Drawing.Size(82, 25);
            this.cmdModifica.TabIndex = 3;
            this.cmdModifica.Text = "Modifica";
            this.cmdModifica.Click += new System.EventHandler(this.cmdModifica_Click);
            // 
            // cmdElimina
            // 
            this.cmdElimina.Location = new System.Drawing.Point(276, 45);
            this.cmdElimina.Name = "cmdElimina";
            this.cmdElimina.Size = new System.Drawing.Size(82, 25);
            this.cmdElimina.TabIndex = 4;
            this.cmdElimina.Text = "Elimina";
            this.cmdElimina.Click += new System.EventHandler(this.cmdElimina_Click);
            // 
            // grdAssenze
            // 
            this.grdAssenze.AllowUserToAddRows = false;
            this.grdAssenze.AllowUserToDeleteRows = false;
            this.grdAssenze.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grdAssenze.Location = new System.Drawing.Point(12, 80);
            this.grdAssenze.MultiSelect = false;
            this.grdAssenze.Name = "grdAssenze";
            this.grdAssenze.ReadOnly = true;
            this.grdAssenze.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.grdAssenze.Size = new System.Drawing.Size(400, 300);
            this.grdAssenze.TabIndex = 5;
            this.grdAssenze.DoubleClick += new System.EventHandler(this.grdAssenze_DoubleClick);
            // 
            // frmAnagraficaAssenze
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(424, 392);
            this.Controls.Add(this.grdAssenze);
            this.Controls.Add(this.cmdElimina);
            this.Controls.Add(this.cmdModifica);
            this.Controls.Add(this.cmdInserisci);
            this.Controls.Add(this.cmdNuovo);
            this.Controls.Add(this.txtDescrizione);
            this.Controls.Add(this.lblDescrizione);
            this.Name = "frmAnagraficaAssenze";
            this.Text = "Giustificativi assenze";
            this.Load += new System.EventHandler(this.frmAnagraficaAssenze_Load);
            ((System.ComponentModel.ISupportInitialize)(this.grdAssenze)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        internal System.Windows.Forms.Label lblDescrizione;
        internal System.Windows.Forms.TextBox txtDescrizione;
        internal System.Windows.Forms.Button cmdNuovo;
        internal System.Windows.Forms.Button cmdInserisci;
        internal System.Windows.Forms.Button cmdModifica;
        internal System.Windows.Forms.Button cmdElimina;
        internal System.Windows.Forms.DataGridView grdAssenze;
    }
}
