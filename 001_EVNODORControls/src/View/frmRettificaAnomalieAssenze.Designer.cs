namespace EVNODOR.Controls.View
{
    partial class frmRettificaAnomalieAssenze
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
            this.lblData = new System.Windows.Forms.Label();
            this.dtpData = new System.Windows.Forms.DateTimePicker();
            this.lblCapoturno = new System.Windows.Forms.Label();
            this.cmbCapoturno = new System.Windows.Forms.ComboBox();
            this.lblOperaio = new System.Windows.Forms.Label();
            this.cmbOperaio = new System.Windows.Forms.ComboBox();
            this.lblTipoAssenza = new System.Windows.Forms.Label();
            this.cmbTipoAssenza = new System.Windows.Forms.ComboBox();
            this.lblDurata = new System.Windows.Forms.Label();
            this.nudOre = new System.Windows.Forms.NumericUpDown();
            this.nudMinuti = new System.Windows.Forms.NumericUpDown();
            this.lblNote = new System.Windows.Forms.Label();
            this.txtNote = new System.Windows.Forms.TextBox();
            this.cmdNuovo = new System.Windows.Forms.Button();
            this.cmdInserisci = new System.Windows.Forms.Button();
            this.cmdModifica = new System.Windows.Forms.Button();
            this.cmdElimina = new System.Windows.Forms.Button();
            this.grdAssenze = new System.Windows.Forms.DataGridView();
            ((System.ComponentModel.ISupportInitialize)(this.nudOre)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudMinuti)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grdAssenze)).BeginInit();
            this.SuspendLayout();
            // 
            // lblData
            // 
            this.lblData.AutoSize = true;
            this.lblData.Location = new System.Drawing.Point(12, 15);
            this.lblData.Name = "lblData";
            this.lblData.Text = "Data";
            // 
            // dtpData
            // 
            this.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtpData.Location = new System.Drawing.Point(100, 12);
            this.dtpData.Name = "dtpData";
            this.dtpData.Size = new System.Drawing.Size(110, 20);
            this.dtpData.TabIndex = 0;
            this.dtpData.ValueChanged += new System.EventHandler(this.dtpData_ValueChanged);
            // 
            // lblCapoturno
            // 
            this.lblCapoturno.AutoSize = true;
            this.lblCapoturno.Location = new System.Drawing.Point(12, 42);
            this.lblCapoturno.Name = "lblCapoturno";
            this.lblCapoturno.Text = "Capoturno";
            // 
            // cmbCapoturno
            // 
            this.cmbCapoturno.DisplayMember = "Nominativo";
            this.cmbCapoturno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbCapoturno.Location = new System.Drawing.Point(100, 39);
            this.cmbCapoturno.Name = "cmbCapoturno";
            this.cmbCapoturno.Size = new System.Drawing.Size(220, 21);
            this.cmbCapoturno.TabIndex = 1;
            this.cmbCapoturno.ValueMember = "matricola";
            // 
            // lblOperaio
            // 
            this.lblOperaio.AutoSize = true;
            this.lblOperaio.Location = new System.Drawing.Point(12, 69);
            this.lblOperaio.Name = "lblOperaio";
            this.lblOperaio.Text = "Dipendente";
            // 
            // cmbOperaio
            // 
            this.cmbOperaio.DisplayMember = "Nominativo";
            this.cmbOperaio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbOperaio.Location = new System.Drawing.Point(100, 66);
            this.cmbOperaio.Name = "cmbOperaio";
            this.cmbOperaio.Size = new System.Drawing.Size(220, 21);
            this.cmbOperaio.TabIndex = 2;
            this.cmbOperaio.ValueMember = "matricola";
            // 
            // lblTipoAssenza
            // 
            this.lblTipoAssenza.AutoSize = true;
            this.lblTipoAssenza.Location = new System.Drawing.Point(345, 15);
            this.lblTipoAssenza.Name = "lblTipoAssenza";
            this.lblTipoAssenza.Text = "Giustificativo";
            // 
            // cmbTipoAssenza
            // 
            this.cmbTipoAssenza.DisplayMember = "Descrizione";
            this.cmbTipoAssenza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbTipoAssenza.Location = new System.Drawing.Point(430, 12);
            this.cmbTipoAssenza.Name = "cmbTipoAssenza";
            this.cmbTipoAssenza.Size = new System.Drawing.Size(220, 21);
            this.cmbTipoAssenza.TabIndex = 3;
            this.cmbTipoAssenza.ValueMember = "Id";
            // 
            // lblDurata
            // 
            this.lblDurata.AutoSize = true;
            this.lblDurata.Location = new System.Drawing.Point(345, 42);
            this.lblDurata.Name = "lblDurata";
            this.lblDurata.Text = "Durata (h, min)";
            // 
            // nudOre
            // 
            this.nudOre.Maximum = new decimal(new int[] {24, 0, 0, 0});
            this.nudOre.Location = new System.Drawing.Point(430, 39);
            this.nudOre.Name = "nudOre";
            this.nudOre.Size = new System.Drawing.Size(50, 20);
            this.nudOre.TabIndex = 4;
            // 
            // nudMinuti
            // 
            this.nudMinuti.Maximum = new decimal(new int[] {59, 0, 0, 0});
            this.nudMinuti.Location = new System.Drawing.Point(490, 39);
            this.nudMinuti.Name = "nudMinuti";
            this.nudMinuti.Size = new System.Drawing.Size(50, 20);
            this.nudMinuti.TabIndex = 5;
            // 
            // lblNote
            // 
            this.lblNote.AutoSize = true;
            this.lblNote.Location = new System.Drawing.Point(345, 69);
            this.lblNote.Name = "lblNote";
            this.lblNote.Text = "Note";
            // 
            // txtNote
            // 
            this.txtNote.Location = new System.Drawing.Point(430, 66);
            this.txtNote.Name = "txtNote";
            this.txtNote.Size = new System.Drawing.Size(220, 20);
            this.txtNote.TabIndex = 6;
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
            // grdAssenze
            // 
            this.grdAssenze.AllowUserToAddRows = false;
            this.grdAssenze.AllowUserToDeleteRows = false;
            this.grdAssenze.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grdAssenze.Location = new System.Drawing.Point(12, 137);
            this.grdAssenze.MultiSelect = false;
            this.grdAssenze.Name = "grdAssenze";
            this.grdAssenze.ReadOnly = true;
            this.grdAssenze.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.grdAssenze.Size = new System.Drawing.Size(760, 300);
            this.grdAssenze.TabIndex = 11;
            this.grdAssenze.DoubleClick += new System.EventHandler(this.grdAssenze_DoubleClick);
            // 
            // frmRettificaAnomalieAssenze
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(784, 449);
            this.Controls.Add(this.grdAssenze);
            this.Controls.Add(this.cmdElimina);
            this.Controls.Add(this.cmdModifica);
            this.Controls.Add(this.cmdInserisci);
            this.Controls.Add(this.cmdNuovo);
            this.Controls.Add(this.txtNote);
            this.Controls.Add(this.lblNote);
            this.Controls.Add(this.nudMinuti);
            this.Controls.Add(this.nudOre);
            this.Controls.Add(this.lblDurata);
            this.Controls.Add(this.cmbTipoAssenza);
            this.Controls.Add(this.lblTipoAssenza);
            this.Controls.Add(this.cmbOperaio);
            this.Controls.Add(this.lblOperaio);
            this.Controls.Add(this.cmbCapoturno);
            this.Controls.Add(this.lblCapoturno);
            this.Controls.Add(this.dtpData);
            this.Controls.Add(this.lblData);
            this.Name = "frmRettificaAnomalieAssenze";
            this.Text = "Rettifica assenze personale";
            this.Load += new System.EventHandler(this.frmRettificaAnomalieAssenze_Load);
            ((System.ComponentModel.ISupportInitialize)(this.nudOre)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudMinuti)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grdAssenze)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        internal System.Windows.Forms.Label lblData;
        internal System.Windows.Forms.DateTimePicker dtpData;
        internal System.Windows.Forms.Label lblCapoturno;
        internal System.Windows.Forms.ComboBox cmbCapoturno;
        internal System.Windows.Forms.Label lblOperaio;
        internal System.Windows.Forms.ComboBox cmbOperaio;
        internal System.Windows.Forms.Label lblTipoAssenza;
        internal System.Windows.Forms.ComboBox cmbTipoAssenza;
        internal System.Windows.Forms.Label lblDurata;
        internal System.Windows.Forms.NumericUpDown nudOre;
        internal System.Windows.Forms.NumericUpDown nudMinuti;
        internal System.Windows.Forms.Label lblNote;
        internal System.Windows.Forms.TextBox txtNote;
        internal System.Windows.Forms.Button cmdNuovo;
        internal System.Windows.Forms.Button cmdInserisci;
        internal System.Windows.Forms.Button cmdModifica;
        internal System.Windows.Forms.Button cmdElimina;
        internal System.Windows.Forms.DataGridView grdAssenze;
    }
}
