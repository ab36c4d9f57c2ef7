using System;
using System.Linq;
using System.Windows.Forms;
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
        public ViewTests()
        {
            Pulisci();
        }

        public override void Dispose()
        {
            base.Dispose();
            using (var pulizia = SondaggiRepositoryTests.BancaDati())
                Pulisci(pulizia);
        }

        private void Pulisci(PMDataModel contesto = null)
        {
            foreach (string sql in new[] {
                "delete from avanzamento_galleria where FK_Cantiere = 9301", "delete from cantiere where id = 9301", "delete from livelli where id = 9301" })
                (contesto ?? db).ExecuteStoreCommand(sql);
        }

        [Fact]
        public void AvanzamentoGalleria_MetriMancantiRifiutati_PoiInseritoModificatoEliminato()
        {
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
                frm.cmdInserisci.PerformClick();
                Assert.Equal(new[] { "Inserire i metri di avanzamento!" }, messaggi.Testi);
            }
            Assert.Equal(0, Conta("select count(*) from avanzamento_galleria where FK_Cantiere = 9301"));

            frm.txtMetri.Text = "12,5";
            frm.cmdInserisci.PerformClick();
            int id = Conta("select Id from avanzamento_galleria where FK_Cantiere = 9301 and Metri = 12.5 and Dal = {0} and Al = {1}", inizioAnno, inizioAnno.AddDays(6));
            Seleziona(frm.grdAvanzamento, "Id", id);
            Assert.Equal("Galleria 9301", frm.grdAvanzamento.CurrentRow.Cells["Cantiere"].Value);

            Chiama(frm, "grdAvanzamento_DoubleClick");
            Assert.Equal("Galleria 9301", frm.cmbCantiere.Text);
            frm.txtMetri.Text = "20";
            using (new RispostaMessaggi(DialogResult.Yes))
                frm.cmdModifica.PerformClick();
            Assert.Equal(1, Conta("select count(*) from avanzamento_galleria where Id = {0} and Metri = 20", id));

            Seleziona(frm.grdAvanzamento, "Id", id);
            Chiama(frm, "grdAvanzamento_DoubleClick");
            using (new RispostaMessaggi(DialogResult.Yes))
                frm.cmdElimina.PerformClick();
            Assert.Equal(0, Conta("select count(*) from avanzamento_galleria where FK_Cantiere = 9301"));
        }
    }
}
