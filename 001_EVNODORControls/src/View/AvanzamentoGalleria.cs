/*
 * Edits tunnel-advance periods through one data context that lives as long as the form. The load
 * handler fills the level list and calls Riparti, which reloads the grid, clears and disables the
 * fields, and puts the buttons back in their initial state. Nuovo enables empty fields for a new
 * record, and a grid double-click loads a stored one into recordCorrente. Inserisci, Modifica and
 * Elimina validate or ask for confirmation, save through the repository, and then call Riparti
 * again. Choosing a level refills the site list from the repository.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using EVNODOR.Controls.DAL;
using EVNODOR.Controls.DAL.Model;
using EVNODOR.Controls.DAL.Repository;

namespace EVNODOR.Controls.View
{
    /// <summary>
    /// The metres of tunnel advance measured by the surveyors, per site and period (Dal-Al), which
    /// the production report spreads over the advancing shift reports. The grid lists the periods
    /// of the current year; a double-click loads one for change or deletion.
    /// </summary>
    public partial class AvanzamentoGalleria : Form
    {
        /// <summary>
        /// Records read through this context stay tracked for the form's whole life, so changes to
        /// a loaded recordCorrente are written by the next SaveChanges.
        /// </summary>
        private PMDataModel db = ControlsDALGlobals.Instance.GetNewProductionDataContext();
        private AvanzamentoCantieriRepository repository = new AvanzamentoCantieriRepository();
        /// <summary>
        /// Inserisci sets this to a new record and a grid double-click sets it to a stored one;
        /// Modifica and Elimina are enabled only after a double-click, so they work on a loaded
        /// record.
        /// </summary>
        private avanzamento_galleria recordCorrente;

        public AvanzamentoGalleria()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Each of the three mode methods sets which buttons are enabled and makes AcceptButton the
        /// one action that Enter triggers in that mode.
        /// </summary>
        private void ModalitaIniziale()
        {
            cmdNuovo.Enabled = true;
            cmdInserisci.Enabled = false;
            cmdModifica.Enabled = false;
            cmdElimina.Enabled = false;
            AcceptButton = cmdNuovo;
        }

        private void ModInserimento()
        {
            cmdNuovo.Enabled = true;
            cmdInserisci.Enabled = true;
            cmdModifica.Enabled = false;
            cmdElimina.Enabled = false;
            AcceptButton = cmdInserisci;
        }

        private void ModModifica()
        {
            cmdNuovo.Enabled = true;
            cmdInserisci.Enabled = false;
            cmdModifica.Enabled = true;
            cmdElimina.Enabled = true;
            AcceptButton = cmdModifica;
        }

        private void AbilitaCampi(bool abilita)
        {
            cmbLivello.Enabled = abilita;
            // The sites are listed per level, so their list waits for a level.
            cmbCantiere.Enabled = abilita && cmbLivello.SelectedIndex > -1;
            dtpDal.Enabled = abilita;
            dtpAl.Enabled = abilita;
            txtMetri.Enabled = abilita;
        }

        private void SvuotaCampi()
        {
            // Deselecting a level raises cmbLivello_SelectedIndexChanged, which empties the site
            // list and returns at its -1 check.
            cmbLivello.SelectedIndex = -1;
            cmbCantiere.Items.Clear();
            // A new period starts as the single day today to today, which passes the date check in
            // VerificaDati.
            dtpDal.Value = DateTime.Today;
            dtpAl.Value = DateTime.Today;
            txtMetri.Text = string.Empty;
        }

        private void AggiornaGriglia()
        {
            // The data source must expose an Id column; it is hidden rather than removed because
            // the double-click handler reads the record key from it.
            grdAvanzamento.DataSource = repository.GetDatiAvanzamento(db);
            grdAvanzamento.Columns["Id"].Visible = false;
            grdAvanzamento.AutoResizeColumns();
        }

        private bool VerificaDati()
        {
            double metri;
            // The checks run in order (site, metres, dates), and the first one that fails shows
            // its message and stops the save.
            if (cmbCantiere.SelectedIndex < 0)
            {
                MessageBox.Show("Selezionare il cantiere!", "Dati incompleti", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return false;
            }
            // TryParse uses the current culture, as double.Parse does in Salva, so text accepted
            // here parses there to the same value.
            if (!double.TryParse(txtMetri.Text, out metri))
            {
                MessageBox.Show("Inserire i metri di avanzamento!", "Dati incompleti", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                txtMetri.Focus();
                return false;
            }
            // Only the dates are compared, so Dal equal to Al, a one-day period, is accepted.
            if (dtpDal.Value.Date > dtpAl.Value.Date)
            {
                MessageBox.Show("La data di inizio è successiva alla data di fine!", "Dati errati", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Writes the fields into the current record and saves it: a new one is added, one loaded
        /// from the grid is already tracked, and Add leaves it as it is.
        /// </summary>
        private void Salva()
        {
            recordCorrente.Dal = dtpDal.Value.Date;
            recordCorrente.Al = dtpAl.Value.Date;
            // VerificaDati has already rejected an empty site choice, so SelectedItem is a
            // cantiere here.
            recordCorrente.FK_Cantiere = ((cantiere)cmbCantiere.SelectedItem).id;
            recordCorrente.Metri = double.Parse(txtMetri.Text);
            repository.Add(db, recordCorrente);
            // If saving throws, the caller's catch shows the message and Riparti is skipped, so
            // the fields keep the entered values for correction.
            db.SaveChanges();
            Riparti();
        }

        /// <summary>
        /// The grid is reloaded first so it shows the change just saved or deleted, and then the
        /// form returns to its idle state.
        /// </summary>
        private void Riparti()
        {
            AggiornaGriglia();
            SvuotaCampi();
            AbilitaCampi(false);
            ModalitaIniziale();
        }

        private void AvanzamentoGalleria_Load(object sender, EventArgs e)
        {
            try
            {
                // The level list is filled only here and is never cleared; SvuotaCampi only
                // deselects it.
                cmbLivello.Items.AddRange(repository.GetAllLivelli(db).ToArray());
                Riparti();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void cmbLivello_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The old sites are removed first, so a list from another level never stays; with no
            // level selected, the list is left empty.
            cmbCantiere.Items.Clear();
            if (cmbLivello.SelectedIndex < 0) return;
            cmbCantiere.Items.AddRange(repository.GetAllCantieriByIdLivello(db, ((livelli)cmbLivello.SelectedItem).id).ToArray());
            cmbCantiere.Enabled = true;
        }

        private void cmdNuovo_Click(object sender, EventArgs e)
        {
            SvuotaCampi();
            AbilitaCampi(true);
            ModInserimento();
        }

        private void cmdInserisci_Click(object sender, EventArgs e)
        {
            if (!VerificaDati()) return;
            try
            {
                // The new record is created only after validation passes, so rejected input leaves
                // recordCorrente as it was.
                recordCorrente = new avanzamento_galleria();
                Salva();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void cmdModifica_Click(object sender, EventArgs e)
        {
            // The confirmation comes first, and answering No skips validation through the
            // short-circuit of ||.
            if (MessageBox.Show("Modificare i dati dell'avanzamento corrente?", "Conferma", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes
                || !VerificaDati()) return;
            try
            {
                Salva();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void cmdElimina_Click(object sender, EventArgs e)
        {
            if (MessageBox.Show("Eliminare i dati dell'avanzamento corrente?", "Conferma", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes) return;
            try
            {
                // This deletes the record loaded by the last double-click, then commits and resets
                // the form.
                repository.Delete(db, recordCorrente);
                db.SaveChanges();
                Riparti();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void grdAvanzamento_DoubleClick(object sender, EventArgs e)
        {
            // CurrentRow is null when the grid has no rows, and then the double-click does
            // nothing.
            if (grdAvanzamento.CurrentRow == null) return;
            try
            {
                // The key comes from the hidden Id cell, which must hold a boxed int for the cast.
                recordCorrente = repository.GetAvanzamentoById(db, (int)grdAvanzamento.CurrentRow.Cells["Id"].Value);
                // The fields are cleared first, so values from an earlier record don't remain when
                // this one has no site.
                SvuotaCampi();
                if (recordCorrente.cantiere != null)
                {
                    // Selecting the level refills the site list through
                    // cmbLivello_SelectedIndexChanged, and that must happen before the site is
                    // selected. If no level matches, the site stays unselected and VerificaDati
                    // will ask for one.
                    cmbLivello.SelectedItem = cmbLivello.Items.Cast<livelli>().FirstOrDefault(x => x.id == recordCorrente.cantiere.livello);
                    cmbCantiere.SelectedItem = recordCorrente.cantiere;
                }
                dtpDal.Value = recordCorrente.Dal.Value;
                dtpAl.Value = recordCorrente.Al.Value;
                txtMetri.Text = recordCorrente.Metri.ToString();
                // Because the level is already set, AbilitaCampi enables the site list as well.
                AbilitaCampi(true);
                ModModifica();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
