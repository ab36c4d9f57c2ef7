/*
 * Maintains the absence justifications through one data context that lives as long as the form.
 * The load handler fills the grid and sets the initial mode. Nuovo and Inserisci add an active
 * record, and a grid double-click loads one into recordCorrente for Modifica or Elimina. Each of
 * these changes ends in Salva, which commits the context, reloads the grid and returns to the
 * initial mode.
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
    /// The absence and anomaly justifications (anomalie_presenze) that are assigned to the workers.
    /// The list shows the active ones; one already assigned to somebody is made inactive instead of
    /// deleted, so the assignments keep their type.
    /// </summary>
    public partial class frmAnagraficaAssenze : Form
    {
        private PMDataModel db = ControlsDALGlobals.Instance.GetNewProductionDataContext();
        private AnagraficaAssenzeRepository repository = new AnagraficaAssenzeRepository();
        /// <summary>
        /// Only the grid double-click sets this, and Modifica and Elimina are enabled only after
        /// it.
        /// </summary>
        private anomalie_presenze recordCorrente;

        public frmAnagraficaAssenze()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Unlike the other modes, this one also empties and disables the description, so after
        /// each save the field is blank and read-only until Nuovo or a double-click.
        /// </summary>
        private void ModalitaIniziale()
        {
            cmdNuovo.Enabled = true;
            cmdInserisci.Enabled = false;
            cmdModifica.Enabled = false;
            cmdElimina.Enabled = false;
            txtDescrizione.Enabled = false;
            txtDescrizione.Text = string.Empty;
            AcceptButton = cmdNuovo;
        }

        private void ModInserimento()
        {
            cmdNuovo.Enabled = true;
            cmdInserisci.Enabled = true;
            cmdModifica.Enabled = false;
            cmdElimina.Enabled = false;
            txtDescrizione.Enabled = true;
            AcceptButton = cmdInserisci;
        }

        private void ModModifica()
        {
            cmdNuovo.Enabled = true;
            cmdInserisci.Enabled = false;
            cmdModifica.Enabled = true;
            cmdElimina.Enabled = true;
            txtDescrizione.Enabled = true;
            AcceptButton = cmdModifica;
        }

        private void AggiornaGriglia()
        {
            // The Id column is hidden but kept, because the double-click handler reads the record
            // key from it.
            grdAssenze.DataSource = repository.GetDati(db);
            grdAssenze.Columns["Id"].Visible = false;
            grdAssenze.AutoResizeColumns();
        }

        private bool VerificaDati()
        {
            // Whitespace alone counts as empty: "   " trims to length 0 and is rejected.
            if (txtDescrizione.Text.Trim().Length == 0)
            {
                MessageBox.Show("Inserire la descrizione!", "Dati incompleti", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                txtDescrizione.Focus();
                return false;
            }
            return true;
        }

        private void Salva()
        {
            // This commits whatever change the caller left pending in the context (an insert, an
            // edit, a deactivation or a deletion); if it throws, the grid and mode stay as they
            // were.
            db.SaveChanges();
            AggiornaGriglia();
            ModalitaIniziale();
        }

        private void frmAnagraficaAssenze_Load(object sender, EventArgs e)
        {
            try
            {
                AggiornaGriglia();
                ModalitaIniziale();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void cmdNuovo_Click(object sender, EventArgs e)
        {
            txtDescrizione.Text = string.Empty;
            ModInserimento();
            txtDescrizione.Focus();
        }

        private void cmdInserisci_Click(object sender, EventArgs e)
        {
            if (!VerificaDati()) return;
            try
            {
                // The text is stored trimmed, and a new justification starts active so the list
                // shows it.
                repository.Add(db, new anomalie_presenze { Descrizione = txtDescrizione.Text.Trim(), Attivo = true });
                Salva();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void cmdModifica_Click(object sender, EventArgs e)
        {
            if (MessageBox.Show("Modificare il giustificativo corrente?", "Conferma", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes
                || !VerificaDati()) return;
            try
            {
                // recordCorrente is tracked by db, so changing the property is enough for
                // SaveChanges to update it.
                recordCorrente.Descrizione = txtDescrizione.Text.Trim();
                Salva();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void cmdElimina_Click(object sender, EventArgs e)
        {
            if (MessageBox.Show("Eliminare il giustificativo corrente?", "Conferma", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes) return;
            try
            {
                // The key is copied to a local so the query compares the column with a plain int.
                int id = recordCorrente.Id;
                // Even one assignment row with this key keeps the justification and only clears
                // Attivo; with none, the row is removed.
                if (db.anomalie_presenze_operai.Any(x => x.FK_Anomalia == id))
                    recordCorrente.Attivo = false;
                else
                    repository.Delete(db, recordCorrente);
                Salva();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void grdAssenze_DoubleClick(object sender, EventArgs e)
        {
            // CurrentRow is null on an empty grid, and then the double-click does nothing.
            if (grdAssenze.CurrentRow == null) return;
            try
            {
                // The key is read from the hidden Id cell, which must hold an int for the cast.
                recordCorrente = repository.GetById(db, (int)grdAssenze.CurrentRow.Cells["Id"].Value);
                txtDescrizione.Text = recordCorrente.Descrizione;
                ModModifica();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
