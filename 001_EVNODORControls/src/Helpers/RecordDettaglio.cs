/*
 * Accumulates production totals and detail lines for shift reports, so that several reports can be
 * merged into one summary record. The rapportino constructor copies the header data and classifies
 * the site type. InitEstrazione and InitRipiena then add tonnages and fill volumes, and the
 * AddDettaglio methods append worker, machine and material lines. Add folds another record's
 * totals and lists into this one. Init copies only header fields, so a blank record can be seeded
 * with Init and then summed with Add. Computed properties turn stored codes into labels and sum
 * worker hours.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using EVNODOR.Controls.DAL.Model;

namespace EVNODOR.Controls.Helpers
{
    public class RecordDettaglio
    {
        private int _settimana;
        private DateTime _data;
        private cantiere _cantiere;
        private turno _turno;
        private string _dettaglioTurno;
        private operaio _capoturno;
        /// <summary>
        /// Holds 0 when the report is sotto_talco, 1 when it is sotto_cemento and 2 otherwise;
        /// TipoCantiereDesc shows 2 as "n.s.".
        /// </summary>
        private int _tipoCantiere;
        private lavoro _lavoro;
        //Privati
        private double _talcoDoc = 0;
        private double _talcoBianco = 0;
        private double _talcoGrigio = 0;
        //Materiali
        private double _sterileColtivazione = 0;
        private double _sterileTalcoso = 0;
        private double _sterileEsplorazione = 0;
        private double _sterileRampe = 0;
        private double _altroSterile = 0;
        private double _avanzamentoCantieri = 0;
        //Ripiena
        private double _ripiena = 0;
        private double _battuti = 0;
        //Rampe
        private double _metriRampe = 0;
        //Sterile pistone
        private double _sterileGrigio = 0;

        /// <summary>
        /// Add copies item references from the other record into these lists, so after a merge both
        /// records point at the same detail objects.
        /// </summary>
        private IList<RecordDettaglioOperai> _dettaglioOperai = new List<RecordDettaglioOperai>();
        private IList<RecordDettaglioMacchina> _dettaglioMacchine = new List<RecordDettaglioMacchina>();
        private IList<RecordDettaglioMateriale> _dettaglioMateriale = new List<RecordDettaglioMateriale>();

        public RecordDettaglio()
        {

        }

        /// <summary>
        /// Reads the navigation properties cantiere1, turno1, operaio and lavoro1 as they are, and
        /// leaves every tonnage total at zero until InitEstrazione, InitRipiena or Add runs.
        /// </summary>
        public RecordDettaglio(rapportino rapportino)
        {
            _settimana = rapportino.settimana;
            _data = rapportino.data;
            _cantiere = rapportino.cantiere1;
            _turno = rapportino.turno1;
            _capoturno = rapportino.operaio;
            _dettaglioTurno = rapportino.dettaglio_turno;
            // sotto_talco is checked first, so a report with both flags set counts as type 0.
            if (rapportino.sotto_talco != null && rapportino.sotto_talco.Value)
            {
                _tipoCantiere = 0;
            }
            else if (rapportino.sotto_cemento != null && rapportino.sotto_cemento.Value)
            {
                _tipoCantiere = 1;
            }
            else
            {
                _tipoCantiere = 2;
            }
            _lavoro = rapportino.lavoro1;

            _avanzamentoCantieri = rapportino.AvanzamentoCantieri;
            // _metriRampe stays 0 when metri_scavo is null.
            if (rapportino.metri_scavo != null)
                _metriRampe = rapportino.metri_scavo.Value;
        }

        /// <summary>
        /// Copies the header fields and _metriRampe only; the totals, including
        /// AvanzamentoCantieri, and the three lists keep their current values, ready to be summed
        /// with Add.
        /// </summary>
        public void Init(RecordDettaglio source)
        {
            _settimana = source.Settimana;
            _data = source.Data;
            _cantiere = source.Cantiere;
            _turno = source.Turno;
            _dettaglioTurno = source.DettaglioTurno;
            _capoturno = source.Capoturno;
            _tipoCantiere = source.TipoCantiere;
            _lavoro = source.Lavoro;
            _metriRampe = source._metriRampe;
        }

        /// <summary>
        /// Adds one extraction record, weighting each fraction by tonnellateBenna; records with no
        /// machine or a zero tonnellateBenna add nothing. For example, doc 0.4 with tonnellateBenna
        /// 10 adds 4 to _talcoDoc.
        /// </summary>
        public void InitEstrazione(estrazione estrazione)
        {
            if (estrazione.macchine != null && estrazione.tonnellateBenna != 0)
            {
                if (estrazione.doc != null)
                    _talcoDoc += estrazione.doc.Value * estrazione.tonnellateBenna;
                if (estrazione.bianco != null)
                    _talcoBianco += estrazione.bianco.Value * estrazione.tonnellateBenna;
                if (estrazione.grigio != null)
                {
                    // Splits grigio by coefficiente taken as a percentage. For example, grigio
                    // 0.5, tonnellateBenna 20 and coefficiente 70 add 7 to _talcoGrigio and 3 each
                    // to _sterileColtivazione and _sterileGrigio.
                    _talcoGrigio += estrazione.grigio.Value * estrazione.tonnellateBenna * estrazione.rapportino1.coefficiente / 100;
                    _sterileColtivazione += estrazione.grigio.Value * estrazione.tonnellateBenna * (100 - estrazione.rapportino1.coefficiente) / 100;
                    _sterileGrigio += estrazione.grigio.Value * estrazione.tonnellateBenna * (100 - estrazione.rapportino1.coefficiente) / 100;
                }
                if (estrazione.sterile_talcoso != null)
                    _sterileTalcoso += estrazione.sterile_talcoso.Value * estrazione.tonnellateBenna;
                // Each sterile amount goes into exactly one total, checked in this order:
                // exploration job, then a ramp job or ramp site, then a cultivation job, and
                // otherwise _altroSterile.
                if (estrazione.sterile != null)
                {
                    if (estrazione.rapportino1.lavoro1.esplorazione != null && estrazione.rapportino1.lavoro1.esplorazione.Value)
                    {
                        _sterileEsplorazione += estrazione.sterile.Value * estrazione.tonnellateBenna;
                    }
                    else
                    {
                        if ((estrazione.rapportino1.lavoro1.rampe != null && estrazione.rapportino1.lavoro1.rampe.Value) 
                            ||(estrazione.rapportino1.cantiere1.rampa != null && estrazione.rapportino1.cantiere1.rampa.Value))
                        {
                            _sterileRampe += estrazione.sterile.Value * estrazione.tonnellateBenna;
                        }
                        else
                        {
                            if (estrazione.rapportino1.lavoro1.coltivazione != null && estrazione.rapportino1.lavoro1.coltivazione.Value)
                                _sterileColtivazione += estrazione.sterile.Value*estrazione.tonnellateBenna;
                            else
                                _altroSterile += estrazione.sterile.Value * estrazione.tonnellateBenna;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Fill volume is viaggi times the machine's mq, and it is added only when mq is set; for
        /// example, 6 trips at mq 4 add 24. If the job has both ripiena and battuti set, the same
        /// volume is added to both totals.
        /// </summary>
        public void InitRipiena(ripiena ripiena)
        {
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

        /// <summary>
        /// Joins the activity descriptions of the whole report with no separator, so every worker
        /// line from the same report gets the same text.
        /// </summary>
        public void AddDettaglioOperai(cdc_operai dettaglio)
        {
            string attivita = string.Empty;
            foreach (attivita_rapportino a in dettaglio.rapportino1.attivita_rapportino)
            {
                attivita += a.DescrizioneAttivita;
            }
            _dettaglioOperai.Add(new RecordDettaglioOperai(dettaglio.operaio, dettaglio.ore, attivita));
        }

        public void AddDettaglioMacchine(utilizzo_macchine dettaglio)
        {
            // ore must hold a value, because .Value is read without a check.
            _dettaglioMacchine.Add(new RecordDettaglioMacchina(dettaglio.macchine, dettaglio.ore.Value));
        }

        /// <summary>
        /// The machine line works out its own split of the extraction; this record's totals change
        /// only through InitEstrazione.
        /// </summary>
        internal void AddDettaglioMacchine(estrazione estrazione)
        {
            _dettaglioMacchine.Add(new RecordDettaglioMacchina(estrazione));
        }

        /// <summary>
        /// As with extractions, the fill quantities on the machine line are separate from _ripiena
        /// and _battuti here.
        /// </summary>
        internal void AddDettaglioMacchine(ripiena ripiena)
        {
            _dettaglioMacchine.Add(new RecordDettaglioMacchina(ripiena));
        }

        /// <summary>
        /// When the material has a non-zero peso, the quantity is converted by weight; for example,
        /// quantita 5 with peso 2.5 stores 12.5. With peso null or 0, the raw quantity is kept.
        /// </summary>
        public void AddDettaglioMateriale(utilizzo_materiale dettaglio)
        {
            double quantita;
            if (dettaglio.materiale1.peso != null && dettaglio.materiale1.peso != 0)
              quantita = dettaglio.quantita.Value * dettaglio.materiale1.peso.Value;
            else
              quantita = dettaglio.quantita.Value;
            _dettaglioMateriale.Add(new RecordDettaglioMateriale(dettaglio.materiale1, quantita));
        }

        /// <summary>
        /// Explosive quantities are stored as they are, with no weight conversion.
        /// </summary>
        public void AddDettaglioMateriale(utilizzo_esplosivo dettaglio)
        {
            _dettaglioMateriale.Add(new RecordDettaglioMateriale(dettaglio.esplosivo1, dettaglio.quantita.Value));
        }

        /// <summary>
        /// Sums every accumulator except _metriRampe, which comes only from the constructor or from
        /// Init, and then appends the other record's detail lines.
        /// </summary>
        public void Add(RecordDettaglio toAdd)
        {
            _talcoDoc += toAdd.TalcoDoc;
            _talcoBianco += toAdd.TalcoBianco;
            _talcoGrigio += toAdd.TalcoGrigio;
            _sterileTalcoso += toAdd.SterileTalcoso;
            _sterileColtivazione += toAdd.SterileColtivazione;
            _sterileEsplorazione += toAdd.SterileEsplorazione;
            _sterileRampe += toAdd.SterileRampe;
            _altroSterile += toAdd.AltroSterile;
            _avanzamentoCantieri += toAdd.AvanzamentoCantieri;
            _ripiena += toAdd.Ripiena;
            _battuti += toAdd.Battuti;
            _sterileGrigio += toAdd._sterileGrigio;

            foreach (RecordDettaglioOperai o in toAdd.LstDettagliOperai)
            {
                _dettaglioOperai.Add(o);
            }
            foreach (RecordDettaglioMacchina m in toAdd.LstDettagliMacchine)
            {
                _dettaglioMacchine.Add(m);
            }
            foreach (RecordDettaglioMateriale m in toAdd.LstDettaglioMateriali)
            {
                _dettaglioMateriale.Add(m);
            }
        }

        public int Settimana
        {
            get { return _settimana; }
            set { _settimana = value; }
        }

        public DateTime Data
        {
            get { return _data; }
            set { _data = value; }
        }

        public cantiere Cantiere
        {
            get { return _cantiere; }
            set { _cantiere = value; }
        }

        /// <summary>
        /// Maps the site's numeric zone code to a label; any code outside 0–4 gives an empty
        /// string. Reading it requires Cantiere to be set.
        /// </summary>
        public string Zona
        {
            get
            {
                switch (_cantiere.zona)
                {
                    case 0:
                        return "NORD";
                    case 1:
                        return "SUD";
                    case 2:
                        return "GENERALE";
                    case 3:
                        return "EST. SUD";
                    case 4:
                        return "EST. NORD";
                    default:
                        return string.Empty;
                }
            }
        }

        public turno Turno
        {
            get { return _turno; }
            set { _turno = value; }
        }

        public string DettaglioTurno
        {
            get { return _dettaglioTurno; }
            set { _dettaglioTurno = value; }
        }

        public operaio Capoturno
        {
            get { return _capoturno; }
            set { _capoturno = value; }
        }

        public int TipoCantiere
        {
            get { return _tipoCantiere; }
            set { _tipoCantiere = value; }
        }

        /// <summary>
        /// Codes other than 0 and 1 fall through to "n.s.".
        /// </summary>
        public string TipoCantiereDesc
        {
            get
            {
                switch (_tipoCantiere)
                { 
                    case 0:
                        return "Sotto talco";
                    case 1:
                        return "Sotto cemento";
                }
                return "n.s.";
            }
        }

        public lavoro Lavoro
        {
            get { return _lavoro; }
            set { _lavoro = value; }
        }

        /// <summary>
        /// Joins the label of each true job flag with no separator, then adds the job zone with a
        /// leading space. For example, coltivazione true with zona 0 gives "Estrazione NORD". A
        /// null zona adds nothing, and so does a code outside 0–4.
        /// </summary>
        public string TipoLavoro
        {
            get 
            {
                string attivita = string.Empty;
                if (_lavoro.esplorazione != null && _lavoro.esplorazione.Value)
                {
                    attivita += "Esplorazione";
                }
                if (_lavoro.ripiena != null && _lavoro.ripiena.Value)
                {
                    attivita += "Ripiena";
                }
                if (_lavoro.battuti != null && _lavoro.battuti.Value)
                {
                    attivita += "Ripiena (battuti)";
                }
                if (_lavoro.rampe != null && _lavoro.rampe.Value)
                {
                    attivita += "Scavo Rampe";
                }
                if (_lavoro.coltivazione != null && _lavoro.coltivazione.Value)
                {
                    attivita += "Estrazione";
                }
                if (_lavoro.zona != null)
                {
                    switch (_lavoro.zona.Value)
                    {
                        case 0:
                            attivita += " NORD";
                            break;
                        case 1:
                            attivita += " SUD";
                            break;
                        case 2:
                            attivita += " GENERALE";
                            break;
                        case 3:
                            attivita += " EST. SUD";
                            break;
                        case 4:
                            attivita += " EST. NORD";
                            break;
                    }
                }
                return attivita;
            }
        }

        public double TalcoDoc
        {
            get { return _talcoDoc; }
            set { _talcoDoc = value;}
        }

        public double TalcoBianco
        {
            get { return _talcoBianco; }
            set { _talcoBianco = value; }
        }

        public double TalcoGrigio
        {
            get { return _talcoGrigio; }
            set { _talcoGrigio = value;}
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

        /// <summary>
        /// Read-only: the value changes only through InitEstrazione and Add.
        /// </summary>
        public double SterileGrigio
        {
            get { return _sterileGrigio; }
        }

        public double SterileEsplorazione
        {
            get { return _sterileEsplorazione; }
            set { _sterileEsplorazione = value; }
        }
        
        public double SterileRampe
        {
            get { return _sterileRampe; }
            set { _sterileRampe = value; }
        }

        public double AltroSterile
        {
            get { return _altroSterile; }
            set { _altroSterile = value; }
        }

        public double AvanzamentoCantieri
        {
            get { return _avanzamentoCantieri; }
            set { _avanzamentoCantieri = value; }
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

        public double MetriRampe
        {
            get { return _metriRampe; }
            set { _metriRampe = value; }
        }

        /// <summary>
        /// Reports the accumulated AvanzamentoCantieri only for exploration jobs, and 0 for any
        /// other job.
        /// </summary>
        public double MetriEsplorazione
        {
            get { if (_lavoro.esplorazione != null && _lavoro.esplorazione.Value) return _avanzamentoCantieri; else return 0; }
        }

        /// <summary>
        /// Returns the live list, so adding to it changes this record and anything merged from it
        /// afterwards.
        /// </summary>
        public IList<RecordDettaglioOperai> LstDettagliOperai
        {
            get { return _dettaglioOperai; }
        }

        public IList<RecordDettaglioMacchina> LstDettagliMacchine
        {
            get { return _dettaglioMacchine; }
        }

        public IList<RecordDettaglioMateriale> LstDettaglioMateriali
        {
            get { return _dettaglioMateriale; }
        }

        /// <summary>
        /// Recomputed on every read as the sum of Ore over the current worker lines.
        /// </summary>
        public double OreOperai
        {
            get { return LstDettagliOperai.Sum(x => x.Ore); }
        }
    }
}
