/*
 * Builds the periodic summary of the production reports, per day and for the whole period, with
 * figures summed per zone and site plus a general total. GetDatiReportPeriodico reads the period
 * through DatiPeriodo and reads the worker, machine, material and explosive lines with one query a
 * table. It then adds each report's Calcola figures into four entries: its site and the general
 * total, both under its day and under baseDateTime. Entry creates zone and site buckets on first
 * use, and Somma accumulates named hours and quantities. The advance methods share
 * MetriAvanzamentoCantiere, which splits each site advance over the period by days.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using LinqDataAccess.Produzione.Model;

namespace LinqDataAccess.Produzione.Repository
{
    /// <summary>
    /// The periodic summary: per day, zone and site, and the whole period.
    /// </summary>
    public class ReportPeriodicoRepository
    {
        /// <summary>
        /// Key of the whole period in GetDatiReportPeriodico, before any day.
        /// </summary>
        public static readonly DateTime baseDateTime = DateTime.MinValue;

        /// <summary>
        /// One entry per day with reports and one under baseDateTime for the period. In each,
        /// Giorni holds the zone codes of the sites with their sites by id, and -1 the general
        /// total under cantiere -1.
        /// </summary>
        public IDictionary<DateTime, GiornoReportPeriodico> GetDatiReportPeriodico(ProduzioneDataModel db, DateTime dal, DateTime al)
        {
            DatiPeriodo dati = new DatiPeriodo(db, dal, al);
            // The query is kept unexecuted so the joins below run in the database and fetch only
            // lines of the period's reports.
            IQueryable<rapportino> periodo = DatiPeriodo.RapportiniPeriodo(db, dal, al);
            ILookup<int, cdc_operai> operai = (from o in db.cdc_operai join r in periodo on o.rapportino equals r.id select o).ToList().ToLookup(x => x.rapportino);
            ILookup<int?, utilizzo_macchine> macchine = (from u in db.utilizzo_macchine join r in periodo on u.rapportino equals r.id select u).ToList().ToLookup(x => x.rapportino);
            ILookup<int?, utilizzo_materiale> materiali = (from u in db.utilizzo_materiale join r in periodo on u.rapportino equals r.id select u).ToList().ToLookup(x => x.rapportino);
            ILookup<int?, utilizzo_esplosivo> esplosivi = (from u in db.utilizzo_esplosivo join r in periodo on u.rapportino equals r.id select u).ToList().ToLookup(x => x.rapportino);
            // Names by id, so the material and explosive totals are keyed by description; two ids
            // sharing one description end up in one total.
            Dictionary<int, string> nomiMateriali = db.materiale.ToDictionary(x => x.id, x => x.descrizione);
            Dictionary<int, string> nomiEsplosivi = db.esplosivo.ToDictionary(x => x.id, x => x.descrizione);

            IDictionary<DateTime, GiornoReportPeriodico> risultato = new Dictionary<DateTime, GiornoReportPeriodico>();
            foreach (rapportino r in dati.Rapportini)
            {
                ProduzioneRapportino p = dati.Calcola(r);
                cantiere c;
                dati.Cantieri.TryGetValue(r.cantiere, out c);

                // Each report counts twice: under its day at midnight and under baseDateTime,
                // which gathers the whole period ahead of any real day.
                foreach (DateTime giorno in new[] { r.data.Date, baseDateTime })
                {
                    if (!risultato.ContainsKey(giorno))
                        risultato.Add(giorno, new GiornoReportPeriodico());
                    // Two entries a key: the site's under its zone code, and the general total
                    // under zone -1, site -1. A report on an unknown site still gets an entry
                    // under its own id, with an empty name, in zone CDC.
                    foreach (EntryReportPeriodico entry in new[] { Entry(risultato[giorno], (int)p.Zona, r.cantiere, c == null ? string.Empty : c.nome),
                                                                   Entry(risultato[giorno], -1, -1, "TOTALE GENERALE") })
                    {
                        entry.Doc += p.Doc;
                        entry.Bianco += p.Bianco;
                        entry.Grigio += p.GrigioTalco;
                        entry.SterileTalcoso += p.SterileTalcoso;
                        // Sterile leaves out the grey share and "altro", so they are added back
                        // here to cover all the report's waste.
                        entry.SterileTotale += p.Sterile + p.SterileGrigio + p.AltroSterile;
                        entry.ROM += p.ROM;
                        entry.Ripiena += p.Ripiena;
                        entry.Battuti += p.Battuti;
                        entry.Rampe += p.MetriScavo;
                        // Exploration collects the whole ROM of reports on exploration sites, not
                        // just their waste.
                        if (p.Tipo == TipoCantiere.Esplorazione)
                            entry.Esplorazione += p.ROM;
                        // A report with no worker lines gets an empty group from the lookup, so it
                        // adds 0.
                        entry.OreOperai += operai[r.id].Sum(x => x.ore);

                        // Machine hours come from three sources pooled by description: usage
                        // lines, the loader of each extraction line, the vehicle of each backfill
                        // line.
                        foreach (utilizzo_macchine u in macchine[r.id])
                            Somma(entry.DictOreMacchine, NomeMacchina(dati, u.macchina), u.ore ?? 0);
                        foreach (estrazione e in dati.Estrazioni[r.id])
                            Somma(entry.DictOreMacchine, NomeMacchina(dati, e.pala), e.ore);
                        foreach (ripiena rip in dati.Ripiene[r.id])
                            Somma(entry.DictOreMacchine, NomeMacchina(dati, rip.mezzo), rip.ore);
                        // Lines with no material, or an id missing from the catalogue, are
                        // skipped.
                        foreach (utilizzo_materiale u in materiali[r.id])
                            if (u.materiale.HasValue && nomiMateriali.ContainsKey(u.materiale.Value))
                                Somma(entry.DictMateriali, nomiMateriali[u.materiale.Value], u.quantita ?? 0);
                        foreach (utilizzo_esplosivo u in esplosivi[r.id])
                            if (u.esplosivo.HasValue && nomiEsplosivi.ContainsKey(u.esplosivo.Value))
                                Somma(entry.DictEsplosivi, nomiEsplosivi[u.esplosivo.Value], u.quantita ?? 0);
                    }
                }
            }
            return risultato;
        }

        /// <summary>
        /// Returns the zone's site entry, creating the zone and the entry on first use; the name is
        /// kept from the first call only.
        /// </summary>
        private static EntryReportPeriodico Entry(GiornoReportPeriodico giorno, int zona, int idCantiere, string nome)
        {
            if (!giorno.Giorni.ContainsKey(zona))
                giorno.Giorni.Add(zona, new ZonaReportPeriodico());
            EntryReportPeriodico entry;
            if (!giorno.Giorni[zona].Cantieri.TryGetValue(idCantiere, out entry))
            {
                entry = new EntryReportPeriodico { IdCantiere = idCantiere, Cantiere = nome };
                giorno.Giorni[zona].Cantieri.Add(idCantiere, entry);
            }
            return entry;
        }

        /// <summary>
        /// Null for no id or an unknown machine, which Somma then skips; a known machine with no
        /// description pools under the empty string.
        /// </summary>
        private static string NomeMacchina(DatiPeriodo dati, int? id)
        {
            macchine m;
            return id.HasValue && dati.Macchine.TryGetValue(id.Value, out m) ? m.descrizione ?? string.Empty : null;
        }

        /// <summary>
        /// A new key starts from 0, since TryGetValue leaves totale at its default.
        /// </summary>
        private static void Somma(IDictionary<string, double> dict, string chiave, double valore)
        {
            if (chiave == null)
                return;
            double totale;
            dict.TryGetValue(chiave, out totale);
            dict[chiave] = totale + valore;
        }

        /// <summary>
        /// Metres advanced per site (cantiere id) in the period, from the site advances.
        /// </summary>
        public IDictionary<int, double> MetriAvanzamentoCantiere(ProduzioneDataModel db, DateTime dal, DateTime al)
        {
            IDictionary<int, double> risultato = new Dictionary<int, double>();
            foreach (avanzamento_galleria a in DatiPeriodo.Avanzamenti(db, dal, al))
            {
                double metri;
                risultato.TryGetValue(a.FK_Cantiere.Value, out metri);
                // Several advances of one site add up; each gives only its share inside the
                // period, e.g. 12 m from the 1st to the 6th with the period starting on the 4th
                // gives 3 of 6 days, so 6 m.
                risultato[a.FK_Cantiere.Value] = metri + DatiPeriodo.MetriNelPeriodo(a, dal, al);
            }
            return risultato;
        }

        public double GetAvanzamentoByCantiere(ProduzioneDataModel db, DateTime dal, DateTime al, int idCantiere)
        {
            double metri;
            // A site with no advance in the period is absent, so metri stays 0.
            MetriAvanzamentoCantiere(db, dal, al).TryGetValue(idCantiere, out metri);
            return metri;
        }

        public double GetAvanzamentoTotale(ProduzioneDataModel db, DateTime dal, DateTime al)
        {
            // Avanzamenti already drops advances with no site, so this is the total over all
            // sites.
            return MetriAvanzamentoCantiere(db, dal, al).Values.Sum();
        }
    }
}
