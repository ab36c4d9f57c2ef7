using System.Collections.Generic;

namespace LinqDataAccess.Produzione.Model
{
    /// <summary>
    /// One day of the periodic summary (or the whole period): zone code (cantiere.zona) to its
    /// sites; under -1 the general total, as cantiere -1.
    /// </summary>
    public class GiornoReportPeriodico
    {
        public IDictionary<int, ZonaReportPeriodico> Giorni { get; private set; }

        public GiornoReportPeriodico()
        {
            Giorni = new Dictionary<int, ZonaReportPeriodico>();
        }
    }

    /// <summary>
    /// The sites of one zone by cantiere id.
    /// </summary>
    public class ZonaReportPeriodico
    {
        public IDictionary<int, EntryReportPeriodico> Cantieri { get; private set; }

        public ZonaReportPeriodico()
        {
            Cantieri = new Dictionary<int, EntryReportPeriodico>();
        }
    }
}
