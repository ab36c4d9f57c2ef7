using System.Collections.Generic;

namespace LinqDataAccess.Produzione.Model
{
    /// <summary>
    /// One row of the periodic summary: a site (or a total) over a day or the period. Tonnes:
    /// Doc, Bianco, Grigio (talc share), SterileTalcoso, SterileTotale (all waste, grey share
    /// included), ROM (all that was mucked out), Esplorazione (ROM of exploration sites);
    /// cubic metres: Ripiena, Battuti; metres: Rampe; hours: OreOperai and the machines.
    /// </summary>
    public class EntryReportPeriodico
    {
        public int IdCantiere { get; set; }
        public string Cantiere { get; set; }
        public double Doc { get; set; }
        public double Bianco { get; set; }
        public double Grigio { get; set; }
        public double SterileTalcoso { get; set; }
        public double SterileTotale { get; set; }
        public double ROM { get; set; }
        public double Ripiena { get; set; }
        public double Battuti { get; set; }
        public double Rampe { get; set; }
        public double Esplorazione { get; set; }
        public double OreOperai { get; set; }
        /// <summary>Machine description to hours.</summary>
        public IDictionary<string, double> DictOreMacchine { get; private set; }
        /// <summary>Material description to quantity.</summary>
        public IDictionary<string, double> DictMateriali { get; private set; }
        /// <summary>Explosive description to quantity.</summary>
        public IDictionary<string, double> DictEsplosivi { get; private set; }

        public EntryReportPeriodico()
        {
            DictOreMacchine = new Dictionary<string, double>();
            DictMateriali = new Dictionary<string, double>();
            DictEsplosivi = new Dictionary<string, double>();
        }
    }
}
