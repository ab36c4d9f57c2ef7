namespace EVNODOR.Controls.View
{
    partial class frmReportAnomalie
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
            this.lblDal = new System.Windows.Forms.Label();
            this.dtpDal = new System.Windows.Forms.DateTimePicker();
            this.lblAl = new System.Windows.Forms.Label();
            this.dtpAl = new System.Windows.Forms.DateTimePicker();
            this.cmdGenera = new System.Windows.Forms.Button();
            this.grdAnomalie = new System.Windows.Forms.DataGridView();
            ((System.ComponentModel.ISupportInitialize)(this.grdAnomalie)).BeginInit();
            this.SuspendLayout();
            // 
            // lblDal
            // 
            this.lblDal.AutoSize = true;
            this.lblDal.Location = new System.Drawing.Point(12, 15);
            this.lblDal.Name = "lblDal";
            this.lblDal.Text = "Dal";
            // 
            // dtpDal
            // 
            this.dtpDal.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtpDal.Location = new System.Drawing.Point(45, 12);
            this.dtpDal.Name = "dtpDal";
            this.dtpDal.Size = new System.Drawing.Size(110, 20);
            this.dtpDal.TabIndex = 0;
            // 
            // lblAl
            // 
            this.lblAl.AutoSize = true;
            this.lblAl.Location = new System.Drawing.Point(175, 15);
            this.lblAl.Name = "lblAl";
            this.lblAl.Text = "Al";
            // 
            // dtpAl
            // 
            this.dtpAl.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtpAl.Location = new System.Drawing.Point(200, 12);
            this.dtpAl.Name = "dtpAl";
            this.dtpAl.Size = new System.Drawing.Size(110, 20);
            this.dtpAl.TabIndex = 1;
            // 
            // cmdGenera
            // 
            this.cmdGenera.Location = new System.Drawing.Point(330, 10);
            this.cmdGenera.Name = "cmdGenera";
            this.cmdGenera.Size = new System.Drawing.Size(82, 25);
            this.cmdGenera.TabIndex = 2;
            this.cmdGenera.Text = "Visualizza";
            this.cmdGenera.Click += new System.EventHandler(this.cmdGenera_Click);
            // 
            // grdAnomalie
            // 
            this.grdAnomalie.AllowUserToAddRows = false;
            this.grdAnomalie.AllowUserToDeleteRows = false;
            this.grdAnomalie.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grdAnomalie.Location = new System.Drawing.Point(12, 45);
            this.grdAnomalie.MultiSelect = false;
            this.grdAnomalie.Name = "grdAnomalie";
            this.grdAnomalie.ReadOnly = true;
            this.grdAnomalie.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.grdAnomalie.Size = new System.Drawing.Size(760, 390);
            this.grdAnomalie.TabIndex = 3;
            // 
            // frmReportAnomalie
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(784, 447);
            this.Controls.Add(this.grdAnomalie);
            this.Controls.Add(this.cmdGenera);
            this.Controls.Add(this.dtpAl);
            this.Controls.Add(this.lblAl);
            this.Controls.Add(this.dtpDal);
            this.Controls.Add(this.lblDal);
            this.AcceptButton = this.cmdGenera;
            this.Name = "frmReportAnomalie";
            this.Text = "Assenze e anomalie presenze";
            ((System.ComponentModel.ISupportInitialize)(this.grdAnomalie)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        internal System.Windows.Forms.Label lblDal;
        internal System.Windows.Forms.DateTimePicker dtpDal;
        internal System.Windows.Forms.Label lblAl;
        internal System.Windows.Forms.DateTimePicker dtpAl;
        internal System.Windows.Forms.Button cmdGenera;
        internal System.Windows.Forms.DataGridView grdAnomalie;
    }
}
