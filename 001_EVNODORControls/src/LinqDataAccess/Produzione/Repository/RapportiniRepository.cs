/*
 * Sums the ramp metres of a period's reports whose site falls in a zone, using the period filter
 * and zone rule of DatiPeriodo.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using LinqDataAccess.Produzione.Model;

namespace LinqDataAccess.Produzione.Repository
{
    public class RapportiniRepository
    {
        /// <summary>
        /// Ramp metres (rapportino.metri_scavo) of the period's reports on sites of the zone.
        /// </summary>
        public double GetMetriScavoRampe(ProduzioneDataModel db, DateTime dal, DateTime al, Zona zona)
        {
            Dictionary<int, cantiere> cantieri = db.cantiere.ToDictionary(x => x.id);
            double metri = 0;
            foreach (rapportino r in DatiPeriodo.RapportiniPeriodo(db, dal, al).Where(x => x.metri_scavo != null))
            {
                cantiere c;
                // A report on an unknown site leaves c null, and ZonaDi counts it as CDC, so
                // asking for CDC includes those reports.
                cantieri.TryGetValue(r.cantiere, out c);
                if (DatiPeriodo.ZonaDi(c) == zona)
                    metri += r.metri_scavo.Value;
            }
            return metri;
        }
    }
}
