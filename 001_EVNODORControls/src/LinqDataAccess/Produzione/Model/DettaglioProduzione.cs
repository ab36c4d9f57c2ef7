using System;
using System.Collections.Generic;

namespace LinqDataAccess.Produzione.Model
{
    /// <summary>
    /// One day of the "Dati" sheet: tonnes by zone, site type and quality, waste and backfill by
    /// zone and site type. Every key exists, at 0 when the day has nothing for it.
    /// </summary>
    public class DettaglioProduzione
    {
        public IDictionary<Zona, IDictionary<TipoCantiere, IDictionary<QualitaTalco, double>>> Produzione { get; private set; }
        /// <summary>Waste rock (talcose, cultivation, exploration, ramps) in tonnes.</summary>
        public IDictionary<Zona, IDictionary<TipoCantiere, double>> Sterile { get; private set; }
        /// <summary>Backfill in cubic metres (trips × capacity of the vehicle).</summary>
        public IDictionary<Zona, IDictionary<TipoCantiere, double>> Ripiena { get; private set; }
        /// <summary>Waste of works that are neither cultivation, exploration nor ramps, all zones.</summary>
        public double AltroSterile { get; set; }
        public double MetriScavoRampe { get; set; }

        public DettaglioProduzione()
        {
            Produzione = new Dictionary<Zona, IDictionary<TipoCantiere, IDictionary<QualitaTalco, double>>>();
            Sterile = new Dictionary<Zona, IDictionary<TipoCantiere, double>>();
            Ripiena = new Dictionary<Zona, IDictionary<TipoCantiere, double>>();
            foreach (Zona zona in Enum.GetValues(typeof(Zona)))
            {
                Produzione[zona] = new Dictionary<TipoCantiere, IDictionary<QualitaTalco, double>>();
                Sterile[zona] = new Dictionary<TipoCantiere, double>();
                Ripiena[zona] = new Dictionary<TipoCantiere, double>();
                foreach (TipoCantiere tipo in Enum.GetValues(typeof(TipoCantiere)))
                {
                    Produzione[zona][tipo] = new Dictionary<QualitaTalco, double>();
                    foreach (QualitaTalco qualita in Enum.GetValues(typeof(QualitaTalco)))
                        Produzione[zona][tipo][qualita] = 0;
                    Sterile[zona][tipo] = 0;
                    Ripiena[zona][tipo] = 0;
                }
            }
        }
    }
}
