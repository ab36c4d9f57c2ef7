/*
 * Checks the report figures of several LinqDataAccess repositories against totals traced by hand
 * from a small set of rows. The constructor points the shared LinqDALGlobals instance at the test
 * database, using PM_TDS_PORT and PM_CATALOG or their defaults, and builds a matching connection
 * string for raw SQL. It then clears any rows left under the fixed ids and inserts its own. xUnit
 * builds a new instance for every test and calls Dispose after it, which deletes them again. Both
 * tests run CheckTonnellateBenna before reading any figure, and every repository call gets a fresh
 * data context from the globals.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;
using LinqDataAccess;
using LinqDataAccess.Produzione.Model;
using LinqDataAccess.Produzione.Repository;
using Xunit;

namespace EVNODORControls.Tests
{
    /// <summary>
    /// The report figures of LinqDataAccess on four production reports over two days (March 2001):
    /// Nord and Sud production sites and a Nord exploration site, against totals worked out by
    /// hand. Runs on the test database through the SQL Server stand-in (PM_TDS_PORT, PM_CATALOG).
    /// </summary>
    public class LinqReportRepositoryTests : IDisposable
    {
        /// <summary>
        /// The period covers two whole days: al stops at the last second of the second day, so rows
        /// dated at midnight of either day fall inside it.
        /// </summary>
        static readonly DateTime dal = new DateTime(2001, 3, 1), al = new DateTime(2001, 3, 2, 23, 59, 59);
        readonly string connessione;

        public LinqReportRepositoryTests()
        {
            string porta = Environment.GetEnvironmentVariable("PM_TDS_PORT") ?? "14330";
            string catalogo = Environment.GetEnvironmentVariable("PM_CATALOG") ?? "PM";
            // These settings live on a shared singleton, so GetNewProduzioneDataContext reaches
            // the same server and catalog as the connessione string built below.
            LinqDALGlobals.Instance.ServerName = "127.0.0.1," + porta;
            LinqDALGlobals.Instance.Catalog = catalogo;
            LinqDALGlobals.Instance.User = "pm";
            LinqDALGlobals.Instance.Password = "pm";
            // Built before the Dispose call below, which runs through Esegui and so needs it
            // already set.
            connessione = string.Format("Data Source=127.0.0.1,{0};Initial Catalog={1};User ID=pm;Password=pm", porta, catalogo);
            // Removes rows that a stopped run may have left under the same ids, so the inserts
            // below start from nothing.
            Dispose();
            // Rows go in parent first: shift, worker, sites, jobs and machines, then reports, then
            // the extraction, backfill and advance lines that point at them. Dispose deletes them
            // in the reverse order.
            Esegui(
                "insert into turno (id, nome) values (9001, 'T1')",
                "insert into operaio (matricola, cognome, nome) values ('9001', 'Rossi', 'Mario')",
                // sites: Nord production, Sud production, Nord exploration
                "insert into cantiere (id, nome, zona, esplorazione) values (9001, 'C Nord', 0, 0)",
                "insert into cantiere (id, nome, zona, esplorazione) values (9002, 'C Sud', 1, 0)",
                "insert into cantiere (id, nome, zona, esplorazione) values (9003, 'E Nord', 0, 1)",
                "insert into lavoro (id, descrizione, coltivazione) values (9001, 'Coltivazione', 1)",
                "insert into lavoro (id, descrizione, ripiena) values (9002, 'Ripiena', 1)",
                "insert into lavoro (id, descrizione, esplorazione) values (9003, 'Esplorazione', 1)",
                "insert into lavoro (id, descrizione) values (9004, 'Altro')",
                "insert into macchine (id, descrizione, tonnellate) values (9001, 'Pala', 2)",
                "insert into macchine (id, descrizione, mq) values (9002, 'Dumper', 10)",
                "insert into rapportino (id, data, settimana, turno, capoturno, cantiere, lavoro, coefficiente, ore_tot, sotto_talco, metri_scavo) values (9001, '20010301', 9, 9001, '9001', 9001, 9001, 80, 8, 1, 3)",
                "insert into rapportino (id, data, settimana, turno, capoturno, cantiere, lavoro, coefficiente, ore_tot, sotto_cemento, metri_scavo) values (9002, '20010301', 9, 9001, '9001', 9002, 9004, 50, 8, 1, 4)",
                "insert into rapportino (id, data, settimana, turno, capoturno, cantiere, lavoro, coefficiente, ore_tot) values (9003, '20010302', 9, 9001, '9001', 9003, 9003, 100, 8)",
                "insert into rapportino (id, data, settimana, turno, capoturno, cantiere, lavoro, coefficiente, ore_tot) values (9004, '20010302', 9, 9001, '9001', 9001, 9002, 80, 8)",
                // bucket tonnes left at 0 on the first line: CheckTonnellateBenna takes the loader's 2
                "insert into estrazione (id, rapportino, pala, ore, doc, bianco, grigio, sterile, sterile_talcoso, tonnellateBenna) values (9001, 9001, 9001, 8, 1, 4, 5, 2, 1, 0)",
                "insert into estrazione (id, rapportino, pala, ore, bianco, grigio, sterile, tonnellateBenna) values (9002, 9002, 9001, 8, 3, 2, 5, 2)",
                "insert into estrazione (id, rapportino, pala, ore, bianco, sterile, tonnellateBenna) values (9003, 9003, 9001, 8, 2, 3, 2)",
                "insert into ripiena (id, rapportino, mezzo, ore, viaggi) values (9001, 9004, 9002, 6, 3)",
                // 12 m over six days, two of them in the period
                "insert into avanzamento_galleria (Dal, Al, FK_Cantiere, Metri) values ('20010227', '20010304', 9003, 12)");
        }

        public void Dispose()
        {
            // Children are deleted before the rows they point at, the reverse of the inserts;
            // every filter is limited to the fixture's ids, so other data in the database stays.
            Esegui("delete from avanzamento_galleria where FK_Cantiere between 9001 and 9003",
                   "delete from ripiena where id = 9001", "delete from estrazione where id between 9001 and 9003",
                   "delete from rapportino where id between 9001 and 9004", "delete from macchine where id between 9001 and 9002",
                   "delete from lavoro where id between 9001 and 9004", "delete from cantiere where id between 9001 and 9003",
                   "delete from operaio where matricola = '9001'", "delete from turno where id = 9001");
        }

        /// <summary>
        /// Opens one connection per call; the commands run in the order given, and the first that
        /// throws stops the rest.
        /// </summary>
        void Esegui(params string[] comandi)
        {
            using (SqlConnection cn = new SqlConnection(connessione))
            {
                cn.Open();
                foreach (string sql in comandi)
                    new SqlCommand(sql, cn).ExecuteNonQuery();
            }
        }

        [Fact]
        public void DatiGeneraliEDettagliati()
        {
            ProduzioneRepository repository = new ProduzioneRepository();
            // The expected Nord figures below assume that, after this call, the buckets of
            // estrazione 9001 (stored with 0 tonnes) weigh the loader's 2 t.
            repository.CheckTonnellateBenna(LinqDALGlobals.Instance.GetNewProduzioneDataContext(), dal, al);

            // 9001 (Nord, sotto talco, coeff. 80, 2 t/bucket): doc 2 + bianco 8; grigio 10 -> talc 8,
            // waste 2; talcose 2 + cultivation 4. 9002 (Sud, sotto cemento, coeff. 50): bianco 6 +
            // grey talc 2 under cement, grey waste 2, altro 10. 9003 (exploration site): bianco 4,
            // exploration waste 6. 9004: 3 trips x 10 m3 of backfill.
            IDictionary<DateTime, DettaglioProduzione> dati = repository.GetDatiProduzioneDettagliati(LinqDALGlobals.Instance.GetNewProduzioneDataContext(), dal, al);
            // Only the two days with reports become keys; they are sorted because the dictionary
            // gives no order.
            Assert.Equal(new[] { dal, dal.AddDays(1) }, dati.Keys.OrderBy(x => x));
            DettaglioProduzione primo = dati[dal], secondo = dati[dal.AddDays(1)];
            // The third argument is the number of decimal places compared. Bianco: doc 1 + bianco
            // 4 buckets = 5 x 2 t = 10.
            Assert.Equal(10, primo.Produzione[Zona.Nord][TipoCantiere.Produzione][QualitaTalco.Bianco], 6);
            // Grigio 5 buckets x 2 t = 10 under talc at coefficient 80: 10 x 0.8 = 8 of talc, and
            // the other 2 are checked as waste next.
            Assert.Equal(8, primo.Produzione[Zona.Nord][TipoCantiere.Produzione][QualitaTalco.Grigio], 6);
            Assert.Equal(2, primo.Produzione[Zona.Nord][TipoCantiere.Produzione][QualitaTalco.Sterile], 6);
            // Sterile 2 + talcose 1 buckets = 3 x 2 t = 6.
            Assert.Equal(6, primo.Sterile[Zona.Nord][TipoCantiere.Produzione], 6);
            // Report 9002 is under cement: bianco 3 x 2 = 6, plus grigio 2 x 2 = 4 at coefficient
            // 50, which is 2, gives 8 here, while the Sud bianco stays 0.
            Assert.Equal(8, primo.Produzione[Zona.Sud][TipoCantiere.Produzione][QualitaTalco.SottoCemento], 6);
            Assert.Equal(0, primo.Produzione[Zona.Sud][TipoCantiere.Produzione][QualitaTalco.Bianco], 6);
            // Only 9002 has the job with no flag set: its sterile 5 x 2 = 10.
            Assert.Equal(10, primo.AltroSterile, 6);
            // metri_scavo 3 of 9001 plus 4 of 9002, both zones together; the per-zone calls below
            // split them 3 and 4.
            Assert.Equal(7, primo.MetriScavoRampe, 6);
            // Second day, exploration site 9003: bianco 2 x 2 = 4 and sterile 3 x 2 = 6.
            Assert.Equal(4, secondo.Produzione[Zona.Nord][TipoCantiere.Esplorazione][QualitaTalco.Bianco], 6);
            Assert.Equal(6, secondo.Sterile[Zona.Nord][TipoCantiere.Esplorazione], 6);
            // Report 9004 on the Nord production site: 3 trips x the Dumper's 10 = 30.
            Assert.Equal(30, secondo.Ripiena[Zona.Nord][TipoCantiere.Produzione], 6);

            // Over the whole period this equals the first day's 10, since 9002 is the only report
            // on that job.
            Assert.Equal(10, repository.GetAltroSterile(LinqDALGlobals.Instance.GetNewProduzioneDataContext(), dal, al), 6);
            RapportiniRepository rapportini = new RapportiniRepository();
            Assert.Equal(3, rapportini.GetMetriScavoRampe(LinqDALGlobals.Instance.GetNewProduzioneDataContext(), dal, al, Zona.Nord), 6);
            Assert.Equal(4, rapportini.GetMetriScavoRampe(LinqDALGlobals.Instance.GetNewProduzioneDataContext(), dal, al, Zona.Sud), 6);

            // Metri spreads the advance line's 12 m over its six days, 12 / 6 = 2 m a day, x 2
            // days inside the period = 4. Tonnellate is the exploration site's 4 + 6, and Giorni
            // counts its single day with a report.
            LinqDataAccess.Model.EsplorazioneHelper esplorazione = repository.GetDatiEsplorazione(LinqDALGlobals.Instance.GetNewProduzioneDataContext(), dal, al);
            Assert.Equal(4, esplorazione.Metri, 6);
            Assert.Equal(10, esplorazione.Tonnellate, 6);
            Assert.Equal(1, esplorazione.Giorni);

            // days count whole, whatever the time of day the caller's pickers hold
            Assert.Equal(4, new ReportUtilizzoEsplosivoRepository().GetRapportiniByData(LinqDALGlobals.Instance.GetNewProduzioneDataContext(),
                dal.AddHours(15), dal.AddDays(1).AddHours(8)).Count(x => x.id >= 9001 && x.id <= 9004));
        }

        [Fact]
        public void RiepilogoPeriodico()
        {
            // Needed here too: the periodic totals also count the buckets of 9001 at the loader's
            // 2 t.
            new ProduzioneRepository().CheckTonnellateBenna(LinqDALGlobals.Instance.GetNewProduzioneDataContext(), dal, al);
            ReportPeriodicoRepository repository = new ReportPeriodicoRepository();
            IDictionary<DateTime, GiornoReportPeriodico> dati = repository.GetDatiReportPeriodico(LinqDALGlobals.Instance.GetNewProduzioneDataContext(), dal, al);

            // all mucked out: 26 (9001) + 20 (9002) + 10 (9003); the Nord site has 9001 and 9004
            EntryReportPeriodico totale = dati[ReportPeriodicoRepository.baseDateTime].Giorni[-1].Cantieri[-1];
            Assert.Equal(56, totale.ROM, 6);
            // 26 = from 9001, 2 grey waste + 6 sterile; from 9002, 2 grey waste + 10; from 9003,
            // 6.
            Assert.Equal(26, totale.SterileTotale, 6);
            // Site 9003's 10 t: bianco 4 + sterile 6.
            Assert.Equal(10, totale.Esplorazione, 6);
            Assert.Equal(30, totale.Ripiena, 6);
            // 3 m from 9001 + 4 m from 9002.
            Assert.Equal(7, totale.Rampe, 6);
            // Three extraction lines use the Pala, at 8 h each.
            Assert.Equal(24, totale.DictOreMacchine["Pala"], 6);
            // On the second day site 9001 has only report 9004, the backfill one, so its entry
            // carries the 30.
            EntryReportPeriodico nord = dati[dal.AddDays(1)].Giorni[(int)Zona.Nord].Cantieri[9001];
            Assert.Equal("C Nord", nord.Cantiere);
            Assert.Equal(30, nord.Ripiena, 6);
            // The same 12 / 6 x 2 = 4 m that GetDatiEsplorazione gave, asked here for site 9003
            // alone.
            Assert.Equal(4, repository.GetAvanzamentoByCantiere(LinqDALGlobals.Instance.GetNewProduzioneDataContext(), dal, al, 9003), 6);
        }
    }
}
