/*
 * Drives seven WinForms forms through their buttons and grids and checks the database after each
 * step with Valore queries. Each test first presses a button with one field wrong or missing and
 * expects exactly one message text. Where it checks, it also expects no row written. It then
 * completes the field and carries on through the form's job, wrapping the steps that ask for
 * confirmation in RispostaMessaggi(DialogResult.Yes). Rows are made through the forms or added
 * directly with AddObject and SaveChanges, and they carry ids 9301 and up, matricole T93.., users
 * prova93.. and descriptions Prova 93.., so Pulisci can delete them by pattern before and after
 * each test.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using EVNODOR.Controls.DAL;
using EVNODOR.Controls.DAL.Model;
using EVNODOR.Controls.View;
using Xunit;

namespace EVNODOR.Controls.Tests
{
    /// <summary>
    /// The seven View forms, each through its job against the database. The rows they need carry
    /// ids from 9301 (matricole 'T93..') and are removed before and after each test.
    /// </summary>
    public class ViewTests : TestView
    {
        /// <summary>
        /// xUnit makes a new instance for each test, so this clears whatever an interrupted run
        /// left before every test starts.
        /// </summary>
        public ViewTests()
        {
            Pulisci();
        }

        /// <summary>
        /// The base is disposed first; the rows are then removed on a context of their own, opened
        /// from BancaDati and disposed here.
        /// </summary>
        public override void Dispose()
        {
            base.Dispose();
            using (var pulizia = SondaggiRepositoryTests.BancaDati())
                Pulisci(pulizia);
        }

        /// <summary>
        /// Deletes rows that refer to others before the rows they refer to: advances before their
        /// site, the site before its level, and attendances and assigned absences before workers
        /// and absence types. Attendances also go before their status and shift. Given a context,
        /// it runs on that context instead of db.
        /// </summary>
        private void Pulisci(PMDataModel contesto = null)
        {
            // The setup table is emptied whole, not by id, because the settings test needs it to
            // start with no row.
            foreach (string sql in new[] {
                "delete from avanzamento_galleria where FK_Cantiere = 9301", "delete from cantiere where id = 9301", "delete from livelli where id = 9301",
                "delete from utenti where utente like 'prova93%'", "delete from setup",
                "delete from presenza where matricola like 'T93%'", "delete from anomalie_presenze_operai where FK_Operaio like 'T93%'",
                "delete from anomalie_presenze where Descrizione like 'Prova 93%'", "delete from operaio where matricola like 'T93%'",
                "delete from stato_presenza where id_stato = 9301", "delete from turno where id = 9301" })
                (contesto ?? db).ExecuteStoreCommand(sql);
        }

        /// <summary>
        /// Must be a Saturday: the Saturday report accepts it and rejects the day two later.
        /// </summary>
        private static readonly DateTime Sabato = new DateTime(2047, 5, 4);

        /// <summary>The shift leader T931 Rossi Mario, the workers T932 Verdi Luca and T933 Bianchi Anna.</summary>
        private void Operai()
        {
            // Only T931 is flagged capoturno, and it is the worker the absence forms and Assegna
            // name as the one who assigns.
            db.operaio.AddObject(new operaio { matricola = "T931", cognome = "Rossi", nome = "Mario", capoturno = true, attivo = true });
            db.operaio.AddObject(new operaio { matricola = "T932", cognome = "Verdi", nome = "Luca", attivo = true });
            db.operaio.AddObject(new operaio { matricola = "T933", cognome = "Bianchi", nome = "Anna", attivo = true });
            db.SaveChanges();
        }

        /// <summary>An absence of the type to T932, given by T931.</summary>
        private anomalie_presenze_operai Assegna(anomalie_presenze tipo, DateTime data)
        {
            // Linking the type through its navigation property makes AddObject take an unsaved
            // type along with the absence, which the anomalies report test relies on. Every
            // absence made here lasts 1 h 5 min.
            var assenza = new anomalie_presenze_operai { Data = data, anomalie_presenze = tipo, FK_Operaio = "T932", FK_Capoturno = "T931", Ore = 1, Minuti = 5 };
            db.anomalie_presenze_operai.AddObject(assenza);
            db.SaveChanges();
            return assenza;
        }

        [Fact]
        public void AvanzamentoGalleria_MetriMancantiRifiutati_PoiInseritoModificatoEliminato()
        {
            // The new level holds only site 9301, which the site list is expected to give at index
            // 0.
            db.livelli.AddObject(new livelli { id = 9301, descrizione = "Livello 9301" });
            db.cantiere.AddObject(new cantiere { id = 9301, nome = "Galleria 9301", livello = 9301 });
            db.SaveChanges();
            var inizioAnno = new DateTime(DateTime.Today.Year, 1, 1);

            var frm = new AvanzamentoGalleria();
            frm.Show();
            frm.cmdNuovo.PerformClick();
            frm.cmbLivello.SelectedItem = frm.cmbLivello.Items.Cast<livelli>().Single(x => x.id == 9301);
            frm.cmbCantiere.SelectedIndex = 0;
            frm.dtpDal.Value = inizioAnno;
            frm.dtpAl.Value = inizioAnno.AddDays(6);
            using (var messaggi = new RispostaMessaggi())
            {
                // With Metri left empty the form refuses with one message and, as the count after
                // it shows, writes nothing.
                frm.cmdInserisci.PerformClick();
                Assert.Equal(new[] { "Inserire i metri di avanzamento!" }, messaggi.Testi);
            }
            Assert.Equal(0, Valore<int>("select count(*) from avanzamento_galleria where FK_Cantiere = 9301"));

            // Comma decimals: the form's parsing relies on a current culture that uses the comma,
            // as the query for Metri = 12.5 shows.
            frm.txtMetri.Text = "12,5";
            frm.cmdInserisci.PerformClick();
            // The new row is found by site, metres and both dates, since the test has no other way
            // to get its Id.
            int id = Valore<int>("select Id from avanzamento_galleria where FK_Cantiere = 9301 and Metri = 12.5 and Dal = {0} and Al = {1}", inizioAnno, inizioAnno.AddDays(6));
            // Selecting the grid row by Id and passing the double-click handler's name to Chiama
            // loads that row into the editor, as the combo text checked next shows.
            Seleziona(frm.grdAvanzamento, "Id", id);
            Assert.Equal("Galleria 9301", frm.grdAvanzamento.CurrentRow.Cells["Cantiere"].Value);

            Chiama(frm, "grdAvanzamento_DoubleClick");
            Assert.Equal("Galleria 9301", frm.cmbCantiere.Text);
            frm.txtMetri.Text = "20";
            // Yes answers the confirmation the edit asks for; the count then proves the same Id
            // now holds 20 m.
            using (new RispostaMessaggi(DialogResult.Yes))
                frm.cmdModifica.PerformClick();
            Assert.Equal(1, Valore<int>("select count(*) from avanzamento_galleria where Id = {0} and Metri = 20", id));

            Seleziona(frm.grdAvanzamento, "Id", id);
            Chiama(frm, "grdAvanzamento_DoubleClick");
            using (new RispostaMessaggi(DialogResult.Yes))
                frm.cmdElimina.PerformClick();
            Assert.Equal(0, Valore<int>("select count(*) from avanzamento_galleria where FK_Cantiere = 9301"));
        }
    
        [Fact]
        public void Utenti_NomeMancanteRifiutato_PoiInseritoConPasswordCifrata_RuoliCambiati_Eliminato()
        {
            var frm = new frmUtenti();
            frm.Show();
            frm.cmdNuovo.PerformClick();
            frm.txtCognome.Text = "Prova";
            frm.txtPassword.Text = "segreta";
            frm.txtConfermaPassword.Text = "segreta";
            // Set before the first, refused insert and kept for the second, so the stored row must
            // carry this role.
            frm.chkResponsabilePersonale.Checked = true;
            using (var messaggi = new RispostaMessaggi())
            {
                // The user name is still empty, so nothing is inserted yet.
                frm.cmdInserisci.PerformClick();
                Assert.Equal(new[] { "Inserire il nome utente!" }, messaggi.Testi);
            }
            frm.txtUtente.Text = "prova9301";
            frm.cmdInserisci.PerformClick();
            // The row is looked up by the hash, so it is found only if the form stored
            // GetHashString of the password rather than its text.
            int id = Valore<int>("select id from utenti where utente = 'prova9301' and password = {0}", ControlsDALGlobals.GetHashString("segreta"));
            Assert.True(Valore<bool>("select responsabile_personale from utenti where id = {0}", id));

            // An empty password leaves the stored one as it is.
            Seleziona(frm.grdUtenti, "Id", id);
            Chiama(frm, "grdUtenti_DoubleClick");
            Assert.Equal("prova9301", frm.txtUtente.Text);
            // Turns on the second role. After the edit, both this flag and the unchanged hash are
            // checked.
            frm.chkResponsabileProduzione.Checked = true;
            using (new RispostaMessaggi(DialogResult.Yes))
                frm.cmdModifica.PerformClick();
            Assert.True(Valore<bool>("select responsabile_produzione from utenti where id = {0}", id));
            Assert.Equal(ControlsDALGlobals.GetHashString("segreta"), Valore<string>("select password from utenti where id = {0}", id));

            Seleziona(frm.grdUtenti, "Id", id);
            Chiama(frm, "grdUtenti_DoubleClick");
            using (new RispostaMessaggi(DialogResult.Yes))
                frm.cmdElimina.PerformClick();
            Assert.Equal(0, Valore<int>("select count(*) from utenti where utente = 'prova9301'"));
        }

        [Fact]
        public void Impostazioni_CoefficienteFuoriScalaRifiutato_PoiSalvatoERiletto()
        {
            var frm = new frmImpostazioni();
            frm.Show();
            // 120 lies outside 0-100: one message, and the count after it proves no setup row was
            // made.
            frm.txtCoefficiente.Text = "120";
            using (var messaggi = new RispostaMessaggi())
            {
                frm.cmdSalva.PerformClick();
                Assert.Equal(new[] { "Valore non valido! Il coefficiente è una percentuale tra 0 e 100." }, messaggi.Testi);
            }
            Assert.Equal(0, Valore<int>("select count(*) from setup"));

            // With no row the form makes it; afterwards it changes that row.
            frm.txtCoefficiente.Text = "75,5";
            // With no setup row this save creates one; the reopened form then shows the saved
            // value back in the same comma form.
            using (new RispostaMessaggi())
                frm.cmdSalva.PerformClick();
            var riaperto = new frmImpostazioni();
            riaperto.Show();
            Assert.Equal("75,5", riaperto.txtCoefficiente.Text);
            // A second save changes the existing row: the table still holds one row, id 1, now
            // with 80.
            riaperto.txtCoefficiente.Text = "80";
            using (new RispostaMessaggi())
                riaperto.cmdSalva.PerformClick();
            Assert.Equal(80, Valore<double>("select coefficiente from setup where id = 1"));
            Assert.Equal(1, Valore<int>("select count(*) from setup"));
        }

        [Fact]
        public void AnagraficaAssenze_DescrizioneMancanteRifiutata_PoiInseritaModificata_EliminataOSoloDisattivataSeAssegnata()
        {
            // The workers are needed as the assignee and the assigner of the absence given below.
            Operai();
            var frm = new frmAnagraficaAssenze();
            frm.Show();
            frm.cmdNuovo.PerformClick();
            using (var messaggi = new RispostaMessaggi())
            {
                // Description left empty: refused before anything is written.
                frm.cmdInserisci.PerformClick();
                Assert.Equal(new[] { "Inserire la descrizione!" }, messaggi.Testi);
            }
            foreach (string descrizione in new[] { "Prova 9301 visita", "Prova 9302 ferie" })
            {
                // Nuovo before each insert empties the editor, so the two descriptions become two
                // separate rows.
                frm.cmdNuovo.PerformClick();
                frm.txtDescrizione.Text = descrizione;
                frm.cmdInserisci.PerformClick();
            }
            // Both new types are active. 'visita' is never assigned, while 'ferie' goes to T932
            // next.
            int visita = Valore<int>("select Id from anomalie_presenze where Descrizione = 'Prova 9301 visita' and Attivo = {0}", true);
            var ferie = db.anomalie_presenze.Single(x => x.Descrizione == "Prova 9302 ferie");
            Assegna(ferie, Sabato);

            Seleziona(frm.grdAssenze, "Id", visita);
            Chiama(frm, "grdAssenze_DoubleClick");
            frm.txtDescrizione.Text = "Prova 9301 visita medica";
            using (new RispostaMessaggi(DialogResult.Yes))
                frm.cmdModifica.PerformClick();
            Assert.Equal("Prova 9301 visita medica", Valore<string>("select Descrizione from anomalie_presenze where Id = {0}", visita));

            // Both are deleted. The unassigned type disappears, while the one assigned to T932 is
            // only marked inactive, as the two asserts below show. Neither stays listed in the
            // grid.
            foreach (int id in new[] { visita, ferie.Id })
            {
                Seleziona(frm.grdAssenze, "Id", id);
                Chiama(frm, "grdAssenze_DoubleClick");
                using (new RispostaMessaggi(DialogResult.Yes))
                    frm.cmdElimina.PerformClick();
            }
            Assert.Equal(0, Valore<int>("select count(*) from anomalie_presenze where Id = {0}", visita));
            Assert.False(Valore<bool>("select Attivo from anomalie_presenze where Id = {0}", ferie.Id));
            Assert.DoesNotContain(frm.grdAssenze.Rows.Cast<DataGridViewRow>(), r => r.Cells["Descrizione"].Value.ToString().StartsWith("Prova 93"));
        }

        [Fact]
        public void RettificaAssenze_CapoturnoMancanteRifiutato_PoiAssegnataModificataEliminata()
        {
            Operai();
            // Saved first, so its Id exists to be picked in the type combo.
            var tipo = new anomalie_presenze { Descrizione = "Prova 9301", Attivo = true };
            db.anomalie_presenze.AddObject(tipo);
            db.SaveChanges();
            var giorno = Sabato.AddDays(2);

            var frm = new frmRettificaAnomalieAssenze();
            frm.Show();
            // The date is set before Nuovo, and the new absence is stored under it, as the query
            // on Data shows.
            frm.dtpData.Value = giorno;
            frm.cmdNuovo.PerformClick();
            // Both combos are set by value: the worker's matricola and the type's Id.
            frm.cmbOperaio.SelectedValue = "T932";
            frm.cmbTipoAssenza.SelectedValue = tipo.Id;
            frm.nudOre.Value = 2;
            frm.nudMinuti.Value = 30;
            frm.txtNote.Text = "dal medico";
            using (var messaggi = new RispostaMessaggi())
            {
                // Everything is filled except the shift leader.
                frm.cmdInserisci.PerformClick();
                Assert.Equal(new[] { "Selezionare il capoturno che assegna l'assenza!" }, messaggi.Testi);
            }
            frm.cmbCapoturno.SelectedValue = "T931";
            frm.cmdInserisci.PerformClick();
            int id = Valore<int>("select Id from anomalie_presenze_operai where FK_Operaio = 'T932' and FK_Capoturno = 'T931' and FK_Anomalia = {0} and Data = {1} and Ore = 2 and Minuti = 30 and Note = 'dal medico'", tipo.Id, giorno);
            Seleziona(frm.grdAssenze, "Id", id);
            // The grid shows the workers as surname then first name, the type's description and
            // the 2 h 30 min as hours:minutes.
            Assert.Equal(new object[] { "Verdi Luca", "Prova 9301", "2:30", "Rossi Mario" },
                new[] { "Dipendente", "TipoVariazione", "Durata", "AssegnatoDa" }.Select(c => frm.grdAssenze.CurrentRow.Cells[c].Value));

            Chiama(frm, "grdAssenze_DoubleClick");
            // Loading the row fills the worker combo back. Switching it to T933 and confirming
            // moves the absence to that worker.
            Assert.Equal("T932", frm.cmbOperaio.SelectedValue);
            frm.cmbOperaio.SelectedValue = "T933";
            using (new RispostaMessaggi(DialogResult.Yes))
                frm.cmdModifica.PerformClick();
            Assert.Equal("T933", Valore<string>("select FK_Operaio from anomalie_presenze_operai where Id = {0}", id));

            Seleziona(frm.grdAssenze, "Id", id);
            Chiama(frm, "grdAssenze_DoubleClick");
            using (new RispostaMessaggi(DialogResult.Yes))
                frm.cmdElimina.PerformClick();
            Assert.Equal(0, Valore<int>("select count(*) from anomalie_presenze_operai where Id = {0}", id));
        }

        [Fact]
        public void ReportAnomalie_PeriodoRovesciatoRifiutato_PoiLeAssenzeDelPeriodoUltimoGiornoCompreso()
        {
            Operai();
            var tipo = new anomalie_presenze { Descrizione = "Prova 9301", Attivo = true };
            // The type is never saved on its own: the first Assegna adds it together with the
            // absence.
            var primo = Assegna(tipo, Sabato).Id;
            // Four absences: the Saturday, 15:00 of the next day, two days after, and one second
            // before the Saturday. A period from the Saturday to the next day must return the
            // first two, with the last day counting up to its end.
            var ultimo = Assegna(tipo, Sabato.AddDays(1).AddHours(15)).Id;
            Assegna(tipo, Sabato.AddDays(2));
            Assegna(tipo, Sabato.AddSeconds(-1));

            var frm = new frmReportAnomalie();
            frm.Show();
            // The start is after the end, so the form refuses with one message.
            frm.dtpDal.Value = Sabato.AddDays(1);
            frm.dtpAl.Value = Sabato;
            using (var messaggi = new RispostaMessaggi())
            {
                frm.cmdGenera.PerformClick();
                Assert.Equal(new[] { "La data di inizio è successiva alla data di fine!" }, messaggi.Testi);
            }
            frm.dtpDal.Value = Sabato;
            frm.dtpAl.Value = Sabato.AddDays(1);
            frm.cmdGenera.PerformClick();
            // Only rows whose Capoturno is T931 are kept and their Ids sorted, so rows from other
            // data in the table do not count.
            Assert.Equal(new[] { primo, ultimo }, frm.grdAnomalie.Rows.Cast<DataGridViewRow>().Where(r => Equals(r.Cells["Capoturno"].Value, "T931")).Select(r => (int)r.Cells["Id"].Value).OrderBy(x => x));
        }

        /// <summary>
        /// The matricole of the grid rows that start with T93, in grid order.
        /// </summary>
        private static string[] Matricole(DataGridView grd)
        {
            return grd.Rows.Cast<DataGridViewRow>().Select(r => r.Cells["Matricola"].Value.ToString()).Where(m => m.StartsWith("T93")).ToArray();
        }

        [Fact]
        public void ReportPresenzeSabati_GiornoNonSabatoRifiutato_PoiPresentiPerTurno()
        {
            Operai();
            // A status and a shift with id 9301 for the attendance rows to point at.
            db.stato_presenza.AddObject(new stato_presenza { id_stato = 9301 });
            db.turno.AddObject(new turno { id = 9301, nome = "Turno 9301" });
            // T931 first shift only, T932 both, T933 second only.
            db.presenza.AddObject(presenza.Createpresenza(9301, Sabato, 18, "T931", 9301, 9301, true, true, false));
            db.presenza.AddObject(presenza.Createpresenza(9302, Sabato, 18, "T932", 9301, 9301, true, true, true));
            db.presenza.AddObject(presenza.Createpresenza(9303, Sabato, 18, "T933", 9301, 9301, true, false, true));
            db.SaveChanges();

            var frm = new frmReportPresenzeSabati();
            frm.Show();
            // Two days after the Saturday is a Monday, so the report refuses it.
            frm.dtpData.Value = Sabato.AddDays(2);
            using (var messaggi = new RispostaMessaggi())
            {
                frm.cmdGenera.PerformClick();
                Assert.Equal(new[] { "La data scelta non è un sabato!" }, messaggi.Testi);
            }
            frm.dtpData.Value = Sabato;
            // Both shifts: only T932 has both shift flags set.
            frm.rdbEntrambiTurni.Checked = true;
            frm.cmdGenera.PerformClick();
            Assert.Equal(new[] { "T932" }, Matricole(frm.grdPresenze));
            // Second shift gives T933 alone, and T932, also on the second shift, is left out, so
            // this choice keeps only those who worked the second shift and not the first.
            frm.rdbSecondoTurno.Checked = true;
            frm.cmdGenera.PerformClick();
            Assert.Equal(new[] { "T933" }, Matricole(frm.grdPresenze));
        }
    }
}
