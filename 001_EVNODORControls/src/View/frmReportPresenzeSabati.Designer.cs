namespace EVNODOR.Controls.View
{
    partial class frmReportPresenzeSabati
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
            this.rdbPrimoTurno = new System.Windows.Forms.RadioButton();
            this.rdbSecondoTurno = new System.Windows.Forms.RadioButton();
            this.rdbEntrambiTurni = new System.Windows.Forms.RadioButton();
            this.cmdGenera = new System.Windows.Forms.Button();
            this.grdPresenze = new System.Windows.Forms.DataGridView();
            ((System.ComponentModel.ISupportInitialize)(this.grdPresenze)).BeginInit();
            this.SuspendLayout();
            // 
            // lblData
            // 
            this.lblData.AutoSize = true;
            this.lblData.Location = new System.Drawing.Point(12, 15);
            this.lblData.Name = "lblData";
            this.lblData.Text = "Sabato";
            // 
            // dtpData
            // 
            this.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtpData.Location = new System.Drawing.Point(60, 12);
            this.dtpData.Name = "dtpData";
            this.dtpData.Size = new System.Drawing.Size(110, 20);
            this.dtpData.TabIndex = 0;
            // 
            // rdbPrimoTurno
            // 
            this.rdbPrimoTurno.AutoSize = true;
            this.rdbPrimoTurno.Location = new System.Drawing.Point(190, 13);
            this.rdbPrimoTurno.Name = "rdbPrimoTurno";
            this.rdbPrimoTurno.TabIndex = 1;
            this.rdbPrimoTurno.Text = "Primo turno";
            this.rdbPrimoTurno.Checked = true;
            // 
            // rdbSecondoTurno
            // 
            this.rdbSecondoTurno.AutoSize = true;
            this.rdbSecondoTurno.Location = new System.Drawing.Point(290, 13);
            this.rdbSecondoTurno.Name = "rdbSecondoTurno";
            this.rdbSecondoTurno.TabIndex = 2;
            this.rdbSecondoTurno.Text = "Secondo turno";
            // 
            // rdbEntrambiTurni
            // 
            this.rdbEntrambiTurni.AutoSize = true;
            this.rdbEntrambiTurni.Location = new System.Drawing.Point(400, 13);
            this.rdbEntrambiTurni.Name = "rdbEntrambiTurni";
            this.rdbEntrambiTurni.TabIndex = 3;
            this.rdbEntrambiTurni.Text = "Entrambi i turni";
            // 
            // cmdGenera
            // 
            this.cmdGenera.Location = new System.Drawing.Point(520, 10);
            this.cmdGenera.Name = "cmdGenera";
            this.cmdGenera.Size = new System.Drawing.Size(82, 25);
            this.cmdGenera.TabIndex = 4;
            this.cmdGenera.Text = "Visualizza";
            this.cmdGenera.Click += new System.EventHandler(this.cmdGenera_Click);
            // 
            // grdPresenze
            // 
            this.grdPresenze.AllowUserToAddRows = false;
            this.grdPresenze.AllowUserToDeleteRows = false;
            this.grdPresenze.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grdPresenze.Location = new System.Drawing.Point(12, 45);
            this.grdPresenze.MultiSelect = false;
            this.grdPresenze.Name = "grdPresenze";
            this.grdPresenze.ReadOnly = true;
            this.grdPresenze.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.grdPresenze.Size = new System.Drawing.Size(590, 330);
            this.grdPresenze.TabIndex = 5;
            // 
            // frmReportPresenzeSabati
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(614, 387);
            this.Controls.Add(this.grdPresenze);
            this.Controls.Add(this.cmdGenera);
            this.Controls.Add(this.rdbEntrambiTurni);
            this.Controls.Add(this.rdbSecondoTurno);
            this.Controls.Add(this.rdbPrimoTurno);
            this.Controls.Add(this.dtpData);
            this.Controls.Add(this.lblData);
            this.AcceptButton = this.cmdGenera;
            this.Name = "frmReportPresenzeSabati";
            this.Text = "Presenze sabati";
            ((System.ComponentModel.ISupportInitialize)(this.grdPresenze)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        internal System.Windows.Forms.Label lblData;
        internal System.Windows.Forms.DateTimePicker dtpData;
        internal System.Windows.Forms.RadioButton rdbPrimoTurno;
        internal System.Windows.Forms.RadioButton rdbSecondoTurno;
        internal System.Windows.Forms.RadioButton rdbEntrambiTurni;
        internal System.Windows.Forms.Button cmdGenera;
        internal System.Windows.Forms.DataGridView grdPresenze;
    }
}
