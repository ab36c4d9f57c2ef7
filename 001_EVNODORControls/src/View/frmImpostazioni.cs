/*
 * Shows and saves the general setup's grey coefficient. Load reads the setup through the
 * repository into a field and puts its coefficient in the text box. Save checks that the text is a
 * number from 0 to 100. If Load found no row, Save creates and adds one, then sets the value and
 * writes it with one SaveChanges. Both handlers share one data context. Data errors appear in a
 * message box.
 */
using System;
using System.Windows.Forms;
using EVNODOR.Controls.DAL;
using EVNODOR.Controls.DAL.Model;
using EVNODOR.Controls.DAL.Repository;

namespace EVNODOR.Controls.View
{
    /// <summary>
    /// The general settings (setup, one row): the grey-talc coefficient, the percentage of grey
    /// production counted as talc. The row is made when the table has none.
    /// </summary>
    public partial class frmImpostazioni : Form
    {
        private PMDataModel db = ControlsDALGlobals.Instance.GetNewProductionDataContext();
        private ImpostazioniRepository repository = new ImpostazioniRepository();
        /// <summary>
        /// Stays null when Load finds no row or fails; Save then treats this as "add a new row".
        /// </summary>
        private setup impostazioni;

        public frmImpostazioni()
        {
            InitializeComponent();
        }

        private void frmImpostazioni_Load(object sender, EventArgs e)
        {
            try
            {
                impostazioni = repository.GetImpostazioni(db);
                if (impostazioni != null)
                    txtCoefficiente.Text = impostazioni.coefficiente.ToString();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void cmdSalva_Click(object sender, EventArgs e)
        {
            double coefficiente;
            if (txtCoefficiente.Text.Trim().Length == 0)
            {
                MessageBox.Show("Valore mancante!", "Dati incompleti", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                txtCoefficiente.Focus();
                return;
            }
            // TryParse follows the current culture's number format; 0 and 100 pass, while 100.5 or
            // -1 are rejected.
            if (!double.TryParse(txtCoefficiente.Text, out coefficiente) || coefficiente < 0 || coefficiente > 100)
            {
                MessageBox.Show("Valore non valido! Il coefficiente è una percentuale tra 0 e 100.", "Dati errati", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                txtCoefficiente.SelectAll();
                txtCoefficiente.Focus();
                return;
            }
            try
            {
                if (impostazioni == null)
                {
                    // Keeping the new entity in the field means a second click updates this row
                    // instead of adding another.
                    impostazioni = setup.Createsetup(1);
                    repository.Add(db, impostazioni);
                }
                impostazioni.coefficiente = coefficiente;
                db.SaveChanges();
                MessageBox.Show("Impostazioni salvate correttamente.", "Dati salvati", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
