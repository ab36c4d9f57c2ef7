namespace LinqDataAccess.Model
{
    /// <summary>
    /// Exploration figures of a period: metres advanced, tonnes mucked out, days worked.
    /// </summary>
    public class EsplorazioneHelper
    {
        public double Metri { get; set; }
        public double Tonnellate { get; set; }
        public int Giorni { get; set; }
    }
}
