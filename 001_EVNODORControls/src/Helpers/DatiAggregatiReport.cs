/*
 * Groups report records into five nested dictionaries keyed by date, site id, shift detail string
 * and then work id twice, so that entries sharing those keys merge into one RecordDettaglio.
 * AddEntry looks up or creates each level top-down, merges the entry into the innermost record,
 * then stores the levels back bottom-up. DatiAggregati walks the same levels and flattens them
 * into one list.
 */
using System;
using System.Collections.Generic;
using EVNODOR.Controls.DAL.Model;
using EVNODOR.Controls.DAL.Repository;

namespace EVNODOR.Controls.Helpers
{
    public class DatiAggregatiReport
    {

        /// <summary>
        /// Elenco dei dati aggregati
        /// </summary>
        public IList<RecordDettaglio> DatiAggregati
        {
            // Builds a new list on every read by walking day, site, shift and both work-id levels;
            // order follows the dictionaries' enumeration, not a sort, and an empty aggregate
            // gives an empty list.
            get
            {
                IList<RecordDettaglio> datiAggregati = new List<RecordDettaglio>();
                foreach (var giorno in dictGiorni.Values)
                {
                    foreach (var cantiere in giorno.Values) {
                        foreach (var turno in cantiere.Values) {
                            foreach (var cantiere_parent in turno.Values)
                            {
                                foreach (var lavoro in cantiere_parent.Values)
                                {
                                    datiAggregati.Add(lavoro); 
                                }
                            }
                        }
                    }
                }
                return datiAggregati;
            }
        }

        /// <summary>
        /// Dizionario con la struttura del data model
        /// </summary>, 
        private IDictionary<DateTime, IDictionary<int, IDictionary<string, IDictionary<int, IDictionary<int, RecordDettaglio>>>>> dictGiorni = new Dictionary<DateTime, IDictionary<int, IDictionary<string, IDictionary<int, IDictionary<int, RecordDettaglio>>>>>();

        /// <summary>
        /// Aggiunta di una entry.
        /// </summary>
        /// <param name="entry"></param>
        public void AddEntry(RecordDettaglio entry)
        {
            // Each level is read by the entry's key, or a new empty dictionary is made; a new one
            // is linked to its parent only by the write-back steps below, so they must run. A null
            // Cantiere or Lavoro on the entry throws NullReferenceException at its lookup.
            IDictionary<int, IDictionary<string, IDictionary<int, IDictionary<int, RecordDettaglio>>>> dictCantieri;
            if (dictGiorni.ContainsKey(entry.Data))
                dictCantieri = dictGiorni[entry.Data];
            else
                dictCantieri = new Dictionary<int, IDictionary<string, IDictionary<int, IDictionary<int, RecordDettaglio>>>>();

            IDictionary<string, IDictionary<int, IDictionary<int, RecordDettaglio>>> dictTurni;
            if (dictCantieri.ContainsKey(entry.Cantiere.id))
                dictTurni = dictCantieri[entry.Cantiere.id];
            else
                dictTurni = new Dictionary<string, IDictionary<int, IDictionary<int, RecordDettaglio>>>();

            IDictionary<int, IDictionary<int, RecordDettaglio>> dictCantieriParent;
            if (dictTurni.ContainsKey(entry.DettaglioTurno))
                dictCantieriParent = dictTurni[entry.DettaglioTurno];
            else
                dictCantieriParent = new Dictionary<int, IDictionary<int, RecordDettaglio>>();

            IDictionary<int, RecordDettaglio> dictAttivita;
            // This level and the next are both keyed by entry.Lavoro.id, so each innermost
            // dictionary holds at most one record.
            if (dictCantieriParent.ContainsKey(entry.Lavoro.id))
                dictAttivita = dictCantieriParent[entry.Lavoro.id];
            else
                dictAttivita = new Dictionary<int, RecordDettaglio>();


            // A new record is initialised from the entry and then also gets Add, just like an
            // existing one: two entries with the same date, site 5, shift "A" and work 7 end as
            // one record that received Add twice.
            RecordDettaglio dettAttivita;
            if (dictAttivita.ContainsKey(entry.Lavoro.id))
                dettAttivita = dictAttivita[entry.Lavoro.id];
            else {
                dettAttivita = new RecordDettaglio();
                dettAttivita.Init(entry);
            }
            dettAttivita.Add(entry);

            // Writes back from the innermost level up to dictGiorni; existing keys get the same
            // dictionary again, new keys link the freshly made level.
            if (dictAttivita.ContainsKey(entry.Lavoro.id))
                dictAttivita[entry.Lavoro.id] = dettAttivita;
            else
                dictAttivita.Add(entry.Lavoro.id, dettAttivita);

            if (dictCantieriParent.ContainsKey(entry.Lavoro.id))
                dictCantieriParent[entry.Lavoro.id] = dictAttivita;
            else
                dictCantieriParent.Add(entry.Lavoro.id, dictAttivita);

            if (dictTurni.ContainsKey(entry.DettaglioTurno))
                dictTurni[entry.DettaglioTurno] = dictCantieriParent;
            else
                dictTurni.Add(entry.DettaglioTurno, dictCantieriParent);

            if (dictCantieri.ContainsKey(entry.Cantiere.id))
                dictCantieri[entry.Cantiere.id] = dictTurni;
            else
                dictCantieri.Add(entry.Cantiere.id, dictTurni);

            if (dictGiorni.ContainsKey(entry.Data))
                dictGiorni[entry.Data] = dictCantieri;
            else
                dictGiorni.Add(entry.Data, dictCantieri);
        }

    }
}
