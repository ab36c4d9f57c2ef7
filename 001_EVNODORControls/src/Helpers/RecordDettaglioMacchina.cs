/*
 * Holds one machine's share of a report: the machine, its hours, and, when built from an
 * extraction or fill record, the quantities that record produced. These are split much as
 * RecordDettaglio.InitEstrazione and InitRipiena split them. Each instance is built from a single
 * record, so every += here starts from zero and amounts to a plain assignment. The (macchina, ore)
 * constructor leaves all quantities at zero. Unlike RecordDettaglio, there is no separate
 * sterile-grey total.
 */
using EVNODOR.Controls.DAL.Model;

namespace EVNODOR.Controls.Helpers
{
    public class RecordDettaglioMacchina
    {
        private macchine _macchina;
        private double _ore;
        //Privati
        private double _bianco;
        private double _grigio;
        private double _doc;
        private double _sterileTalcoso;
        //Materiali
        private double _sterileColtivazione;
        private double _sterileEsplorazione;
        private double _sterileScavoRampe;
        private double _altroSterile;
        //Ripiena
        private double _ripiena;
        private double _battuti;

        public RecordDettaglioMacchina(macchine macchina, double ore)
        {
            _macchina = macchina;
            _ore = ore;
        }

        /// <summary>
        /// Quantities are computed only when the machine and its tonnellate value are non-null. The
        /// weighting still uses the record's tonnellateBenna, so a machine without tonnellate keeps
        /// its hours but shows zero tonnage.
        /// </summary>
        public RecordDettaglioMacchina(estrazione estrazione)
        {
            _macchina = estrazione.macchine;
            _ore = estrazione.ore ;

            if (estrazione.macchine != null && estrazione.macchine.tonnellate != null)
            {
                if (estrazione.doc != null)
                    _doc += estrazione.doc.Value * estrazione.tonnellateBenna;
                if (estrazione.bianco != null)
                    _bianco += estrazione.bianco.Value * estrazione.tonnellateBenna;
                if (estrazione.grigio != null)
                {
                    // grigio is split by coefficiente as a percentage: for example, grigio 0.5,
                    // tonnellateBenna 20 and coefficiente 70 give Grigio 7 and SterileColtivazione
                    // 3.
                    _grigio += estrazione.grigio.Value * estrazione.tonnellateBenna * estrazione.rapportino1.coefficiente / 100;
                    _sterileColtivazione += estrazione.grigio.Value * estrazione.tonnellateBenna * (100 - estrazione.rapportino1.coefficiente) / 100;
                }
                if (estrazione.sterile_talcoso != null)
                    _sterileTalcoso += estrazione.sterile_talcoso.Value * estrazione.tonnellateBenna;
                // Sterile goes into one total by priority: exploration job, then ramp job or ramp
                // site, then cultivation job, and otherwise AltroSterile.
                if (estrazione.sterile != null)
                {
                    if (estrazione.rapportino1.lavoro1.esplorazione != null && estrazione.rapportino1.lavoro1.esplorazione.Value)
                    {
                        _sterileEsplorazione += estrazione.sterile.Value * estrazione.tonnellateBenna;
                    }
                    else
                    {
                        if ((estrazione.rapportino1.lavoro1.rampe != null && estrazione.rapportino1.lavoro1.rampe.Value)
                            || (estrazione.rapportino1.cantiere1.rampa != null && estrazione.rapportino1.cantiere1.rampa.Value))
                        {
                            _sterileScavoRampe += estrazione.sterile.Value * estrazione.tonnellateBenna;
                        }
                        else
                        {
                            if (estrazione.rapportino1.lavoro1.coltivazione != null && estrazione.rapportino1.lavoro1.coltivazione.Value)
                                _sterileColtivazione += estrazione.sterile.Value * estrazione.tonnellateBenna;
                            else
                                _altroSterile += estrazione.sterile.Value * estrazione.tonnellateBenna;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Fill volume is viaggi times the machine's mq, for example 5 trips at mq 3 give 15. It
        /// goes into Ripiena, Battuti or both, following the job flags, and stays zero when mq is
        /// null.
        /// </summary>
        public RecordDettaglioMacchina(ripiena ripiena)
        {
            _macchina = ripiena.macchine;
            _ore = ripiena.ore;
            if (ripiena.macchine.mq != null)
            {
                if (ripiena.rapportino1.lavoro1.ripiena != null && ripiena.rapportino1.lavoro1.ripiena.Value)
                {
                    _ripiena += ripiena.viaggi * ripiena.macchine.mq.Value;
                }
                if (ripiena.rapportino1.lavoro1.battuti != null && ripiena.rapportino1.lavoro1.battuti.Value)
                {
                    _battuti += ripiena.viaggi * ripiena.macchine.mq.Value;
                }
            }
        }

        public macchine Macchina
        {
            get { return _macchina; }
            set { _macchina = value; }
        }
        
        public double Ore
        {
            get { return _ore; }
            set { _ore = value; }
        }

        public double Bianco
        {
            get { return _bianco; }
            set { _bianco = value; }
        }

        public double Grigio
        {
            get { return _grigio; }
            set { _grigio = value; }
        }

        public double Doc
        {
            get { return _doc; }
            set { _doc = value; }
        }

        public double SterileTalcoso
        {
            get { return _sterileTalcoso; }
            set { _sterileTalcoso = value; }
        }

        public double SterileColtivazione
        {
            get { return _sterileColtivazione; }
            set { _sterileColtivazione = value; }
        }

        public double SterileEsplorazione
        {
            get { return _sterileEsplorazione; }
            set { _sterileEsplorazione = value; }
        }
        
        public double SterileScavoRampe
        {
            get { return _sterileScavoRampe; }
            set { _sterileScavoRampe = value; }
        }

        public double AltroSterile
        {
            get { return _altroSterile; }
            set { _altroSterile = value; }
        }

        public double Ripiena
        {
            get { return _ripiena; }
            set { _ripiena = value; }
        }

        public double Battuti
        {
            get { return _battuti; }
            set { _battuti = value; }
        }
    }
}
