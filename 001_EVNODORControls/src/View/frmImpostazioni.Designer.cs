namespace EVNODOR.Controls.View
{
    partial class frmImpostazioni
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
            this.lblCoefficiente = new System.Windows.Forms.Label();
            this.txtCoefficiente = new System.Windows.Forms.TextBox();
            this.cmdSalva = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lblCoefficiente
            // 
            this.lblCoefficiente.AutoSize = true;
            this.lblCoefficiente.Location = new System.Drawing.Point(12, 15);
            this.lblCoefficiente.Name = "lblCoefficiente";
            this.lblCoefficiente.Text = "Coefficiente grigio (%)";
            // 
            // txtCoefficiente
            // 
            this.txtCoefficiente.Location = new System.Drawing.Point(150, 12);
            this.txtCoefficiente.Name = "txtCoefficiente";
            this.txtCoefficiente.Size = new System.Drawing.Size(80, 20);
            this.txtCoefficiente.TabIndex = 0;
            // 
            // cmdSalva
            // 
            this.cmdSalva.Location = new System.Drawing.Point(150, 45);
            this.cmdSalva.Name = "cmdSalva";
            this.cmdSalva.Size = new System.Drawing.Size(82, 25);
            this.cmdSalva.TabIndex = 1;
            this.cmdSalva.Text = "Salva";
            this.cmdSalva.Click += new System.EventHandler(this.cmdSalva_Click);
            // 
            // frmImpostazioni
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(300, 85);
            this.Controls.Add(this.cmdSalva);
            this.Controls.Add(this.txtCoefficiente);
            this.Controls.Add(this.lblCoefficiente);
            this.AcceptButton = this.cmdSalva;
            this.Name = "frmImpostazioni";
            this.Text = "Impostazioni generali";
            this.Load += new System.EventHandler(this.frmImpostazioni_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        internal System.Windows.Forms.Label lblCoefficiente;
        internal System.Windows.Forms.TextBox txtCoefficiente;
        internal System.Windows.Forms.Button cmdSalva;
    }
}
