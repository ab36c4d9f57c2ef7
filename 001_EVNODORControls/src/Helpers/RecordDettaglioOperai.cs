/*
 * Holds one worker's hours on a report along with the concatenated activity text;
 * RecordDettaglio.AddDettaglioOperai creates these lines and RecordDettaglio.OreOperai sums their
 * Ore.
 */
using EVNODOR.Controls.DAL.Model;

namespace EVNODOR.Controls.Helpers
{
    public class RecordDettaglioOperai
    {
        private operaio _operaio;
        private double _ore;

        public RecordDettaglioOperai(operaio operaio, double ore, string attivita)
        {
            _operaio = operaio;
            _ore = ore;
            AttivitaSvolta = attivita;
        }

        public operaio Operaio
        {
            get { return _operaio; }
            set { _operaio = value; }
        }

        public double Ore
        {
            get { return _ore; }
            set { _ore = value; }
        }

        public string AttivitaSvolta { get; set; }
    }
}
