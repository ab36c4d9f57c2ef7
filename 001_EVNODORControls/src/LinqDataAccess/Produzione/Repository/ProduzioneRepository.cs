using System;
using System.Collections.Generic;
using System.Linq;
using LinqDataAccess.Model;
using LinqDataAccess.Produzione.Model;

namespace LinqDataAccess.Produzione.Repository
{
    /// <summary>
    /// Figures of the general report computed from the production reports of the period.
    /// </summary>
    public class ProduzioneRepository
    {
        /// <summary>
        /// Extraction lines of the period with no tonnes per bucket take those of their loader
        /// (macchine.tonnellate) and are saved, so every report of the run counts their buckets.
        /// </summary>
        public void CheckTonnellateBenna(ProduzioneDataModel db, DateTime dal, DateTime al)
        {
            IQueryable<rapportino> periodo = DatiPeriodo.RapportiniPeriodo(db, dal, al);
            var righe = (from e in db.estrazione
                         join r in periodo on e.rapportino equals r.id
                         join m in db.macchine on e.pala equals (int?)m.id
                         where e.tonnellateBenna == 0 && m.tonnellate != null && m.tonnellate > 0
                         select new { e, m.tonnellate }).ToList();
            foreach (var riga in righe)
                riga.e.tonnellateBenna = riga.tonnellate.Value;
            if (righe.Count > 0)
                db.SaveChanges();
        }

        /// <summary>
        /// Waste of works that are neither cultivation, exploration nor ramps, in tonnes.
        /// </summary>
        public double GetAltroSterile(ProduzioneDataModel db, DateTime dal, DateTime al)
        {
            DatiPeriodo dati = new DatiPeriodo(db, dal, al);
            return dati.Rapportini.Sum(r => dati.Calcola(r).AltroSterile);
        }

        /// <summary>
        /// The budget of the month of the day, Nothing when that month has none.
        /// </summary>
        public budget GetBudgetByDate(ProduzioneDataModel db, DateTime giorno)
        {
            return db.budget.FirstOrDefault(x => x.anno == giorno.Year && x.mese == giorno.Month);
        }

        /// <summary>
        /// Exploration sites (cantiere.esplorazione) in the period: metres advanced from the site
        /// advances, tonnes mucked out by their reports, days with at least one report.
        /// </summary>
        public EsplorazioneHelper GetDatiEsplorazione(ProduzioneDataModel db, DateTime dal, DateTime al)
        {
            DatiPeriodo dati = new DatiPeriodo(db, dal, al);
            EsplorazioneHelper risultato = new EsplorazioneHelper();
            var rapportini = dati.Rapportini.Select(r => new { r.data, p = dati.Calcola(r) }).Where(x => x.p.Tipo == TipoCantiere.Esplorazione).ToList();
            risultato.Tonnellate = rapportini.Sum(x => x.p.ROM);
            risultato.Giorni = rapportini.Select(x => x.data.Date).Distinct().Count();
            foreach (avanzamento_galleria a in DatiPeriodo.Avanzamenti(db, dal, al))
            {
                cantiere c;
                if (dati.Cantieri.TryGetValue(a.FK_Cantiere.Value, out c) && c.esplorazione == true)
                    risultato.Metri += DatiPeriodo.MetriNelPeriodo(a, dal, al);
            }
            return risultato;
        }

        /// <summary>
        /// One entry per day that has reports, under the day at midnight.
        /// </summary>
        public IDictionary<DateTime, DettaglioProduzione> GetDatiProduzioneDettagliati(ProduzioneDataModel db, DateTime dal, DateTime al)
        {
            DatiPeriodo dati = new DatiPeriodo(db, dal, al);
            IDictionary<DateTime, DettaglioProduzione> risultato = new Dictionary<DateTime, DettaglioProduzione>();
            foreach (rapportino r in dati.Rapportini)
            {
                DettaglioProduzione giorno;
                if (!risultato.TryGetValue(r.data.Date, out giorno))
                {
                    giorno = new DettaglioProduzione();
                    risultato.Add(r.data.Date, giorno);
                }
                ProduzioneRapportino p = dati.Calcola(r);
                IDictionary<QualitaTalco, double> produzione = giorno.Produzione[p.Zona][p.Tipo];
                if (p.SottoCemento)
                {
                    produzione[QualitaTalco.SottoCemento] += p.Doc + p.Bianco + p.GrigioTalco;
                }
                else
                {
                    produzione[QualitaTalco.Bianco] += p.Doc + p.Bianco;
                    produzione[QualitaTalco.Grigio] += p.GrigioTalco;
                }
                produzione[QualitaTalco.Sterile] += p.SterileGrigio;
                giorno.Sterile[p.Zona][p.Tipo] += p.Sterile;
                giorno.Ripiena[p.Zona][p.Tipo] += p.Ripiena;
                giorno.AltroSterile += p.AltroSterile;
                giorno.MetriScavoRampe += p.MetriScavo;
            }
            return risultato;
        }
    }
}
