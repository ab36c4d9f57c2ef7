/*
 * Lists, adds, changes and deletes the program's users and their two role flags, all through the
 * one context `db`. The Nuovo, Inserisci, Modifica and Elimina buttons move between an initial, an
 * insert and a change mode, and each mode sets the button that Enter presses. Inserisci creates a
 * new entity, while a double-click on the grid loads `utenteCorrente` from the context; Modifica
 * and Elimina then act on it. Salva copies the fields into the entity, replaces the stored hash
 * only when a password has been typed, and saves. Riparti then reloads the grid and locks the
 * fields.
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
    /// The users who log in to the program (utenti), with their roles; the password is stored as
    /// ControlsDALGlobals.GetHashString, as the log-in compares it. A double-click loads a user:
    /// an empty password then leaves the stored one as it is.
    /// </summary>
    public partial class frmUtenti : Form
    {
        /// <summary>
        /// The user loaded by a double-click is tracked by this context, so SaveChanges here writes
        /// its edits or its deletion.
        /// </summary>
        private PMDataModel db = ControlsDALGlobals.Instance.GetNewProductionDataContext();
        private UtentiRepository repository = new UtentiRepository();
        /// <summary>
        /// Target of Salva and Elimina. It stays set after Riparti, but Modifica and Elimina remain
        /// disabled until another row is loaded.
        /// </summary>
        private utenti utenteCorrente;

        public frmUtenti()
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

        private void AbilitaCampi(bool abilita)
        {
            // The user name is among the enabled fields, so a loaded user can be renamed.
            foreach (Control campo in new Control[] { txtUtente, txtCognome, txtNome, txtPassword, txtConfermaPassword, chkResponsabileProduzione, chkResponsabilePersonale })
                campo.Enabled = abilita;
        }

        private void SvuotaCampi()
        {
            txtUtente.Text = string.Empty;
            txtCognome.Text = string.Empty;
            txtNome.Text = string.Empty;
            txtPassword.Text = string.Empty;
            txtConfermaPassword.Text = string.Empty;
            chkResponsabileProduzione.Checked = false;
            chkResponsabilePersonale.Checked = false;
        }

        private void AggiornaGriglia()
        {
            grdUtenti.DataSource = repository.GetUtenti(db);
            // The Id column is hidden but kept, because the double-click reads the key from it.
            grdUtenti.Columns["Id"].Visible = false;
            grdUtenti.AutoResizeColumns();
        }

        /// <summary>A new user needs a password; a loaded one keeps the stored one when it is left empty.</summary>
        private bool VerificaDati(bool passwordRichiesta)
        {
            // Only the user name is required, and a name of spaces counts as empty. Surname and
            // name may be left blank.
            if (txtUtente.Text.Trim().Length == 0)
            {
                MessageBox.Show("Inserire il nome utente!", "Dati incompleti", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                txtUtente.Focus();
                return false;
            }
            if (passwordRichiesta && txtPassword.Text.Length == 0)
            {
                MessageBox.Show("Inserire la password!", "Dati incompleti", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                txtPassword.Focus();
                return false;
            }
            // This comparison runs on both insert and change. "abc" against "abd" fails, while two
            // empty boxes pass; on a change, that keeps the stored password.
            if (txtConfermaPassword.Text != txtPassword.Text)
            {
                MessageBox.Show("Le password non coincidono!", "Dati errati", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                txtConfermaPassword.Focus();
                return false;
            }
            return true;
        }

        private void Salva()
        {
            // The name is stored trimmed, matching the check in VerificaDati; surname and name are
            // stored exactly as typed.
            utenteCorrente.utente = txtUtente.Text.Trim();
            utenteCorrente.cognome = txtCognome.Text;
            utenteCorrente.nome = txtNome.Text;
            utenteCorrente.responsabile_produzione = chkResponsabileProduzione.Checked;
            utenteCorrente.responsabile_personale = chkResponsabilePersonale.Checked;
            // The password is not trimmed. Only a typed password replaces the hash, so leaving
            // both boxes empty on Modifica leaves the password column untouched.
            if (txtPassword.Text.Length > 0)
                utenteCorrente.password = ControlsDALGlobals.GetHashString(txtPassword.Text);
            // A new user is Detached and is added here. A loaded one is already tracked, so
            // SaveChanges updates it.
            if (utenteCorrente.EntityState == System.Data.EntityState.Detached)
                db.utenti.AddObject(utenteCorrente);
            db.SaveChanges();
            Riparti();
        }

        private void Riparti()
        {
            AggiornaGriglia();
            SvuotaCampi();
            AbilitaCampi(false);
            ModalitaIniziale();
        }

        private void frmUtenti_Load(object sender, EventArgs e)
        {
            try
            {
                Riparti();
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
            txtUtente.Focus();
        }

        private void cmdInserisci_Click(object sender, EventArgs e)
        {
            // Passing true makes the password required, since a new user has no stored hash to
            // keep.
            if (!VerificaDati(true)) return;
            try
            {
                utenteCorrente = new utenti();
                Salva();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void cmdModifica_Click(object sender, EventArgs e)
        {
            if (MessageBox.Show("Modificare i dati dell'utente corrente?", "Conferma", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes
                || !VerificaDati(false)) return;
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
            if (MessageBox.Show("Eliminare l'utente corrente?", "Conferma", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes) return;
            try
            {
                // DeleteObject marks the loaded user, and SaveChanges then removes the row.
                db.utenti.DeleteObject(utenteCorrente);
                db.SaveChanges();
                Riparti();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void grdUtenti_DoubleClick(object sender, EventArgs e)
        {
            // CurrentRow is null when the grid has no rows.
            if (grdUtenti.CurrentRow == null) return;
            int id = (int)grdUtenti.CurrentRow.Cells["Id"].Value;
            try
            {
                // First throws if the row no longer exists, and the message box below shows that
                // error.
                utenteCorrente = db.utenti.First(x => x.id == id);
                // The password boxes stay empty after loading. The stored hash is never shown, and
                // saving with the boxes still empty keeps it.
                SvuotaCampi();
                txtUtente.Text = utenteCorrente.utente;
                txtCognome.Text = utenteCorrente.cognome;
                txtNome.Text = utenteCorrente.nome;
                chkResponsabileProduzione.Checked = utenteCorrente.responsabile_produzione;
                chkResponsabilePersonale.Checked = utenteCorrente.responsabile_personale;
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
