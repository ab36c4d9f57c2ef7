/*
 * Pairs a quantity with a consumed item. The constructor for materials sets only the material and
 * the one for explosives sets only the explosive, so the kind of line can be told by which of
 * Materiale and Esplosivo is non-null. For materials, RecordDettaglio.AddDettaglioMateriale may
 * already have converted the quantity by weight.
 */
using EVNODOR.Controls.DAL.Model;

namespace EVNODOR.Controls.Helpers
{
    public class RecordDettaglioMateriale
    {
        private materiale _materiale;
        private esplosivo _esplosivo;
        private double _quantita;

        public RecordDettaglioMateriale(materiale materiale, double quantita)
        {
            _materiale = materiale;
            _quantita = quantita;
        }

        public RecordDettaglioMateriale(esplosivo esplosivo, double quantita)
        {
            _esplosivo = esplosivo;
            _quantita = quantita;
        }

        public materiale Materiale
        {
            get { return _materiale; }
            set { _materiale = value; }
        }

        public esplosivo Esplosivo
        {
            get { return _esplosivo; }
            set { _esplosivo = value; }
        }

        public double Quantita
        {
            get { return _quantita; }
            set { _quantita = value; }
        }
    }
}
