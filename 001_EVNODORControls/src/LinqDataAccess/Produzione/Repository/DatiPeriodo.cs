using System;
using System.Collections.Generic;
using System.Linq;
using LinqDataAccess.Produzione.Model;

namespace LinqDataAccess.Produzione.Repository
{
    /// <summary>
    /// The production reports of a period with what their figures need, read with one query a
    /// table; the report repositories compute from it.
    /// </summary>
    internal class DatiPeriodo
    {
        public List<rapportino> Rapportini;
        public Dictionary<int, cantiere> Cantieri;
        public Dictionary<int, lavoro> Lavori;
        public Dictionary<int, macchine> Macchine;
        public ILookup<int, estrazione> Estrazioni;
        public ILookup<int, ripiena> Ripiene;

        public DatiPeriodo(ProduzioneDataModel db, DateTime dal, DateTime al)
        {
            IQueryable<rapportino> periodo = RapportiniPeriodo(db, dal, al);
            Rapportini = periodo.OrderBy(x => x.data).ToList();
            Cantieri = db.cantiere.ToDictionary(x => x.id);
            Lavori = db.lavoro.ToDictionary(x => x.id);
            Macchine = db.macchine.ToDictionary(x => x.id);
            Estrazioni = (from e in db.estrazione join r in periodo on e.rapportino equals r.id select e).ToList().ToLookup(x => x.rapportino);
            Ripiene = (from e in db.ripiena join r in periodo on e.rapportino equals r.id select e).ToList().ToLookup(x => x.rapportino);
        }

        /// <summary>
        /// The reports of the days dal to al, both included whatever their time of day.
        /// </summary>
        public static IQueryable<rapportino> RapportiniPeriodo(ProduzioneDataModel db, DateTime dal, DateTime al)
        {
            DateTime inizio = dal.Date, fine = al.Date.AddDays(1);
            return db.rapportino.Where(x => x.data >= inizio && x.data < fine);
        }

        /// <summary>
        /// The figures of one report. Buckets count at the tonnes per bucket stored on each line;
        /// the grey splits into talc and waste by the report's coefficiente (percent of talc);
        /// waste goes to exploration, ramps, cultivation or "altro" by the work's flags (ramps also
        /// by the site's rampa), as in the C# report helpers; backfill is trips × m³ of the vehicle.
        /// </summary>
        public ProduzioneRapportino Calcola(rapportino r)
        {
            ProduzioneRapportino p = new ProduzioneRapportino();
            cantiere c;
            lavoro l;
            Cantieri.TryGetValue(r.cantiere, out c);
            Lavori.TryGetValue(r.lavoro, out l);
            p.Zona = ZonaDi(c);
            p.Tipo = c != null && c.esplorazione == true ? TipoCantiere.Esplorazione : TipoCantiere.Produzione;
            p.SottoCemento = r.sotto_cemento == true && r.sotto_talco != true;
            p.MetriScavo = r.metri_scavo ?? 0;
            bool esplorazione = l != null && l.esplorazione == true;
            bool rampe = (l != null && l.rampe == true) || (c != null && c.rampa == true);
            bool coltivazione = l != null && l.coltivazione == true;

            foreach (estrazione e in Estrazioni[r.id])
            {
                double t = e.tonnellateBenna;
                double grigio = (e.grigio ?? 0) * t;
                double sterile = (e.sterile ?? 0) * t;
                p.Doc += (e.doc ?? 0) * t;
                p.Bianco += (e.bianco ?? 0) * t;
                p.GrigioTalco += grigio * r.coefficiente / 100;
                p.SterileGrigio += grigio * (100 - r.coefficiente) / 100;
                p.SterileTalcoso += (e.sterile_talcoso ?? 0) * t;
                if (esplorazione)
                    p.SterileEsplorazione += sterile;
                else if (rampe)
                    p.SterileRampe += sterile;
                else if (coltivazione)
                    p.SterileColtivazione += sterile;
                else
                    p.AltroSterile += sterile;
            }

            foreach (ripiena rip in Ripiene[r.id])
            {
                macchine mezzo;
                if (!Macchine.TryGetValue(rip.mezzo, out mezzo) || mezzo.mq == null)
                    continue;
                if (l != null && l.ripiena == true)
                    p.Ripiena += rip.viaggi * mezzo.mq.Value;
                if (l != null && l.battuti == true)
                    p.Battuti += rip.viaggi * mezzo.mq.Value;
            }
            return p;
        }

        /// <summary>
        /// The zone of the site; reports on no known site (the general one) count as CDC.
        /// </summary>
        public static Zona ZonaDi(cantiere c)
        {
            return c != null && Enum.IsDefined(typeof(Zona), c.zona) ? (Zona)c.zona : Zona.CDC;
        }

        /// <summary>
        /// Metres of a site advance that fall in the period, in proportion to the days of its
        /// Dal..Al (both included) inside it: 10 m from the 26th to the 4th give 5 m to each
        /// month. Rows missing a date or the metres give 0.
        /// </summary>
        public static double MetriNelPeriodo(avanzamento_galleria a, DateTime dal, DateTime al)
        {
            if (!a.Dal.HasValue || !a.Al.HasValue || !a.Metri.HasValue)
                return 0;
            DateTime inizio = a.Dal.Value.Date, fine = a.Al.Value.Date;
            DateTime da = inizio > dal.Date ? inizio : dal.Date;
            DateTime finoA = fine < al.Date ? fine : al.Date;
            double giorni = (fine - inizio).TotalDays + 1;
            double giorniNelPeriodo = (finoA - da).TotalDays + 1;
            if (giorni <= 0 || giorniNelPeriodo <= 0)
                return 0;
            return a.Metri.Value * giorniNelPeriodo / giorni;
        }

        public static IList<avanzamento_galleria> Avanzamenti(ProduzioneDataModel db, DateTime dal, DateTime al)
        {
            DateTime inizio = dal.Date, fine = al.Date.AddDays(1);
            return db.avanzamento_galleria.Where(x => x.Dal < fine && x.Al >= inizio && x.FK_Cantiere != null).ToList();
        }
    }

    internal class ProduzioneRapportino
    {
        public Zona Zona;
        public TipoCantiere Tipo;
        public bool SottoCemento;
        public double Doc, Bianco, GrigioTalco, SterileGrigio, SterileTalcoso;
        public double SterileColtivazione, SterileEsplorazione, SterileRampe, AltroSterile;
        public double Ripiena, Battuti, MetriScavo;

        /// <summary>Waste rock but "altro" and the grey share.</summary>
        public double Sterile
        {
            get { return SterileTalcoso + SterileColtivazione + SterileEsplorazione + SterileRampe; }
        }

        /// <summary>All that was mucked out: talc and every waste.</summary>
        public double ROM
        {
            get { return Doc + Bianco + GrigioTalco + SterileGrigio + Sterile + AltroSterile; }
        }
    }
}
