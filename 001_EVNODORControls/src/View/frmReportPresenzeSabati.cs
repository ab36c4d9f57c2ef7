using System;
using System.Windows.Forms;
using EVNODOR.Controls.DAL;
using EVNODOR.Controls.DAL.Model;
using EVNODOR.Controls.DAL.Repository;

namespace EVNODOR.Controls.View
{
    /// <summary>
    /// The workers present on a Saturday: on the first shift only, on the second only, or on both,
    /// shown in the grid.
    /// </summary>
    public partial class frmReportPresenzeSabati : Form
    {
        private PMDataModel db = ControlsDALGlobals.Instance.GetNewProductionDataContext();
        private PresenzeSabatoRepository repository = new PresenzeSabatoRepository();

        public frmReportPresenzeSabati()
        {
            InitializeComponent();
        }

        private void cmdGenera_Click(object sender, EventArgs e)
        {
            if (dtpData.Value.DayOfWeek != DayOfWeek.Saturday)
            {
                MessageBox.Show("La data scelta non è un sabato!", "Dati errati", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }
            try
            {
                // The repository matches the day and both shift flags exactly.
                grdPresenze.DataSource = repository.GetDatiSabato(db, dtpData.Value.Date,
                    rdbPrimoTurno.Checked || rdbEntrambiTurni.Checked, rdbSecondoTurno.Checked || rdbEntrambiTurni.Checked);
                grdPresenze.Columns["Id"].Visible = false;
                grdPresenze.AutoResizeColumns();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
