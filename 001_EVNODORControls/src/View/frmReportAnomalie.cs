using System;
using System.Windows.Forms;
using EVNODOR.Controls.DAL;
using EVNODOR.Controls.DAL.Model;
using EVNODOR.Controls.DAL.Repository;

namespace EVNODOR.Controls.View
{
    /// <summary>
    /// Every absence and anomaly assigned to the workers from one day to another, both days
    /// included, shown in the grid.
    /// </summary>
    public partial class frmReportAnomalie : Form
    {
        private PMDataModel db = ControlsDALGlobals.Instance.GetNewProductionDataContext();
        private AnagraficaAssenzeRepository repository = new AnagraficaAssenzeRepository();

        public frmReportAnomalie()
        {
            InitializeComponent();
        }

        private void cmdGenera_Click(object sender, EventArgs e)
        {
            if (dtpDal.Value.Date > dtpAl.Value.Date)
            {
                MessageBox.Show("La data di inizio è successiva alla data di fine!", "Dati errati", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }
            try
            {
                // The last day counts up to its last second.
                grdAnomalie.DataSource = repository.GetAnomaliePeriodo(db, dtpDal.Value.Date, dtpAl.Value.Date.AddDays(1).AddSeconds(-1));
                grdAnomalie.Columns["Id"].Visible = false;
                grdAnomalie.AutoResizeColumns();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
