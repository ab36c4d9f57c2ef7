/*
 * Lists, adds, changes and deletes the absence records of the day chosen in the date picker, all
 * through the one context `db`. The buttons move between three modes. In the initial mode only
 * Nuovo is active; the insert mode enables Inserisci; the change mode enables Modifica and
 * Elimina. Each mode also sets the button that Enter presses. Nuovo clears and enables the fields,
 * and Inserisci copies them into a new entity through Salva. A double-click on the grid loads
 * `recordCorrente` from the context, and Modifica and Elimina then act on that record. After every
 * save or deletion, Riparti reloads the grid and returns to the initial mode.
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
    /// The absences and anomalies assigned to the workers on a day (anomalie_presenze_operai): the
    /// worker, the justification, the duration, a note and the shift leader who assigned it. The
    /// grid lists the chosen day; a double-click loads a row for change or deletion.
    /// </summary>
    public partial class frmRettificaAnomalieAssenze : Form
    {
        /// <summary>
        /// One context serves the whole life of the form. The record loaded by a double-click is
        /// tracked by it, so SaveChanges on this same context writes the edits made in Salva and
        /// the deletion made in cmdElimina.
        /// </summary>
        private PMDataModel db = ControlsDALGlobals.Instance.GetNewProductionDataContext();
        private AnagraficaAssenzeRepository repository = new AnagraficaAssenzeRepository();
        /// <summary>
        /// Target of Salva and of deletion. cmdInserisci sets it to a new entity and the grid
        /// double-click sets it to a loaded row. It stays set after Riparti, but Modifica and
        /// Elimina remain disabled until another row is loaded.
        /// </summary>
        private anomalie_presenze_operai recordCorrente;

        public frmRettificaAnomalieAssenze()
        {
            InitializeComponent();
        }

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

        /// <summary>
        /// The date picker and the grid are not in this list, so they stay usable while a record is
        /// being edited.
        /// </summary>
        private void AbilitaCampi(bool abilita)
        {
            foreach (Control campo in new Control[] { cmbCapoturno, cmbOperaio, cmbTipoAssenza, nudOre, nudMinuti, txtNote })
                campo.Enabled = abilita;
        }

        private void SvuotaCampi()
        {
            // A SelectedIndex of -1 leaves a combo with no choice, and VerificaDati reads that as
            // missing.
            cmbCapoturno.SelectedIndex = -1;
            cmbOperaio.SelectedIndex = -1;
            // A combo bound to a table takes the first row again after the first -1.
            cmbTipoAssenza.SelectedIndex = -1;
            cmbTipoAssenza.SelectedIndex = -1;
            nudOre.Value = 0;
            nudMinuti.Value = 0;
            txtNote.Text = string.Empty;
        }

        /// <summary>The active workers, and among them the shift leaders, by surname and name.</summary>
        private void PopolaCombo()
        {
            // A single query feeds both lists: the shift leaders are the active workers whose
            // capoturno is true, so an inactive worker appears in neither list. Both lists show
            // "cognome nome" and carry matricola, the key that FK_Operaio and FK_Capoturno hold.
            var operai = db.operaio.Where(x => x.attivo == true).OrderBy(x => x.cognome).ThenBy(x => x.nome).ToList();
            cmbOperaio.DataSource = operai.Select(x => new { x.matricola, Nominativo = x.cognome + " " + x.nome }).ToList();
            cmbCapoturno.DataSource = operai.Where(x => x.capoturno == true).Select(x => new { x.matricola, Nominativo = x.cognome + " " + x.nome }).ToList();
            cmbTipoAssenza.DataSource = repository.GetDati(db);
        }

        private void AggiornaGriglia()
        {
            // The repository matches the day exactly, and the records hold days without a time.
            grdAssenze.DataSource = repository.GetIndennitaAssegnate(db, dtpData.Value.Date);
            // The Id column stays in the grid, hidden, because the double-click reads the row's
            // key from it.
            grdAssenze.Columns["Id"].Visible = false;
            grdAssenze.AutoResizeColumns();
        }

        private bool VerificaDati()
        {
            string messaggio = null;
            // Only the first missing choice is reported, checked in this order: worker, type,
            // shift leader. Hours, minutes and note are never checked, so 0 h 0 min with an empty
            // note passes.
            if (cmbOperaio.SelectedIndex < 0)
                messaggio = "Selezionare il dipendente a cui assegnare l'assenza!";
            else if (cmbTipoAssenza.SelectedIndex < 0)
                messaggio = "Selezionare il giustificativo dell'assenza!";
            else if (cmbCapoturno.SelectedIndex < 0)
                messaggio = "Selezionare il capoturno che assegna l'assenza!";
            if (messaggio == null) return true;
            MessageBox.Show(messaggio, "Dati incompleti", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            return false;
        }

        private void Salva()
        {
            // The day comes from the picker at save time, not from the loaded record. Changing the
            // date after a double-click and then pressing Modifica moves the record to the new
            // day.
            recordCorrente.Data = dtpData.Value.Date;
            recordCorrente.FK_Operaio = (string)cmbOperaio.SelectedValue;
            recordCorrente.FK_Anomalia = (int)cmbTipoAssenza.SelectedValue;
            recordCorrente.FK_Capoturno = (string)cmbCapoturno.SelectedValue;
            // NumericUpDown values are decimal; the cast to int drops any fraction.
            recordCorrente.Ore = (int)nudOre.Value;
            recordCorrente.Minuti = (int)nudMinuti.Value;
            recordCorrente.Note = txtNote.Text;
            // A new entity is Detached and is added here. A loaded one is already tracked, so
            // SaveChanges turns the assignments above into an update.
            if (recordCorrente.EntityState == System.Data.EntityState.Detached)
                db.anomalie_presenze_operai.AddObject(recordCorrente);
            db.SaveChanges();
            Riparti();
        }

        private void Riparti()
        {
            // The grid is reloaded first so the saved change shows, then the fields are cleared,
            // locked and returned to the initial mode.
            AggiornaGriglia();
            SvuotaCampi();
            AbilitaCampi(false);
            ModalitaIniziale();
        }

        private void frmRettificaAnomalieAssenze_Load(object sender, EventArgs e)
        {
            try
            {
                // The combos are filled before Riparti because SvuotaCampi sets their
                // SelectedIndex. If either step throws, the form stays open with whatever was
                // loaded.
                PopolaCombo();
                Riparti();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void dtpData_ValueChanged(object sender, EventArgs e)
        {
            try
            {
                // Only the grid follows the new day; the fields and any loaded record are left as
                // they were.
                AggiornaGriglia();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void cmdNuovo_Click(object sender, EventArgs e)
        {
            SvuotaCampi();
            AbilitaCampi(true);
            ModInserimento();
        }

        private void cmdInserisci_Click(object sender, EventArgs e)
        {
            // The check runs before the entity is created, so a rejected insert adds nothing to
            // the context.
            if (!VerificaDati()) return;
            try
            {
                recordCorrente = new anomalie_presenze_operai();
                Salva();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void cmdModifica_Click(object sender, EventArgs e)
        {
            // The || short-circuits, so VerificaDati runs only after a Yes. A failed check saves
            // nothing and keeps the fields for correction.
            if (MessageBox.Show("Modificare l'assenza corrente?", "Conferma modifica", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes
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
            if (MessageBox.Show("Eliminare l'assenza corrente?", "Conferma eliminazione", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes) return;
            try
            {
                // DeleteObject marks the record loaded by the double-click, and SaveChanges then
                // removes its row.
                db.anomalie_presenze_operai.DeleteObject(recordCorrente);
                db.SaveChanges();
                Riparti();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void grdAssenze_DoubleClick(object sender, EventArgs e)
        {
            // CurrentRow is null when the grid has no rows.
            if (grdAssenze.CurrentRow == null) return;
            int id = (int)grdAssenze.CurrentRow.Cells["Id"].Value;
            try
            {
                // The row is read again from the context by its Id. First throws if the row no
                // longer exists, and the message box below shows that error.
                recordCorrente = db.anomalie_presenze_operai.First(x => x.Id == id);
                // Clearing first means a combo whose value is not in its list stays at -1, rather
                // than keeping the previous row's choice.
                SvuotaCampi();
                // A worker no longer active, or a type no longer listed, stays unselected: it must
                // be chosen again before saving.
                cmbOperaio.SelectedValue = recordCorrente.FK_Operaio;
                cmbCapoturno.SelectedValue = recordCorrente.FK_Capoturno;
                cmbTipoAssenza.SelectedValue = recordCorrente.FK_Anomalia;
                // A null Ore or Minuti shows as 0, and a later save writes 0.
                nudOre.Value = recordCorrente.Ore ?? 0;
                nudMinuti.Value = recordCorrente.Minuti ?? 0;
                txtNote.Text = recordCorrente.Note;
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
