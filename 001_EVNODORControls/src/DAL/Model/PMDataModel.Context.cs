/*
 * Exposes the PMDataModel entity data model as an Entity Framework ObjectContext. Each constructor
 * binds the context to a database connection and turns on lazy loading. Each ObjectSet property
 * hands out the set for one entity set, created on first read and cached in a private field. Each
 * AddTo method queues a new entity for insertion into the entity set of the same name. The
 * repositories in this document take an instance of this context as a parameter and query through
 * its sets, so the context has to stay alive while their results and lazily loaded navigation
 * properties are read.
 */
namespace EVNODOR.Controls.DAL.Model
{
    using System.Data.Objects;
    using System.Data.EntityClient;
    
    /// <summary>
    /// The container name passed to every base constructor and each entity set name string below
    /// must match the conceptual model this context is built on. ObjectContext checks them against
    /// its metadata, so a mismatch shows up at run time when the set or AddObject is first used,
    /// not at compile time.
    /// </summary>
    public class PMDataModel : ObjectContext
    {
        #region Constructors
    
        /// <summary>
        /// Reads the connection string named PMDataModel from the application configuration file.
        /// The "name=" prefix makes Entity Framework look it up there instead of treating the text
        /// as a literal connection string. The second argument is the default container used to
        /// resolve the entity set names below.
        /// </summary>
        public PMDataModel()
            : base("name=PMDataModel", "PMDataModel")
        {
            // With lazy loading on, reading a navigation property such as rapportino.cantiere1 or
            // sondaggi.cantiere1 runs its own query the first time it is touched. Without it,
            // those properties would be null unless loaded another way, and code like GetSondaggi
            // reading sondaggio.cantiere1.nome would find null.
            this.ContextOptions.LazyLoadingEnabled = true;
        }
    
        /// <summary>
        /// Takes an entity connection string, or a "name=" reference to one, chosen by the caller,
        /// so the same model can be pointed at another database. Lazy loading is switched on
        /// exactly as in the default constructor.
        /// </summary>
        public PMDataModel(string connectionString)
            : base(connectionString, "PMDataModel")
        {
            // A consequence of lazy loading for callers: in a loop over many entities, each first
            // access to a not-yet-loaded navigation property can cost one more database query.
            this.ContextOptions.LazyLoadingEnabled = true;
        }
    
        /// <summary>
        /// Reuses an EntityConnection the caller has already built, instead of creating one from
        /// configuration, so the caller decides which database this context reaches.
        /// </summary>
        public PMDataModel(EntityConnection connection)
            : base(connection, "PMDataModel")
        {
            this.ContextOptions.LazyLoadingEnabled = true;
        }

        #endregion
        #region ObjectSet Properties
    
        /// <summary>
        /// Cache for the cantiere set. It stays null until the property is first read, then holds
        /// the same ObjectSet for the rest of this context's life.
        /// </summary>
        private ObjectSet<cantiere> _cantiere;
        /// <summary>
        /// An ObjectSet is bound to the context that created it; queries and tracking through it go
        /// through this context, so it should not be used once the context is disposed.
        /// </summary>
        public ObjectSet<cantiere> cantiere
        {
            get
            {
                // The null check means the set is created once per context. Later reads return the
                // cached instance instead of calling CreateObjectSet again, and every entity set
                // property below follows this same pattern.
                if ((_cantiere == null))
                {
                    // CreateObjectSet resolves "cantiere" against the default container given in
                    // the constructors. The string, not the property name, decides which entity
                    // set is used.
                    _cantiere = base.CreateObjectSet<cantiere>("cantiere");
                }
                return _cantiere;
            }
        }
    
        private ObjectSet<livelli> _livelli;
        /// <summary>
        /// Reading this property, like any in this region, only gives access to the set. No query
        /// runs until the set is enumerated or a LINQ operator over it is executed.
        /// </summary>
        public ObjectSet<livelli> livelli
        {
            get
            {
                if ((_livelli == null))
                {
                    _livelli = base.CreateObjectSet<livelli>("livelli");
                }
                return _livelli;
            }
        }
    
        private ObjectSet<avanzamento_galleria> _avanzamento_galleria;
        /// <summary>
        /// GetAvanzamentoGalleriaByData and GetAvanzamentoCantieri filter this set on the overlap
        /// of its Dal..Al period with the requested range. Because the set is an IQueryable source,
        /// that filter is translated to SQL rather than run in memory.
        /// </summary>
        public ObjectSet<avanzamento_galleria> avanzamento_galleria
        {
            get
            {
                if ((_avanzamento_galleria == null))
                {
                    _avanzamento_galleria = base.CreateObjectSet<avanzamento_galleria>("avanzamento_galleria");
                }
                return _avanzamento_galleria;
            }
        }
    
        private ObjectSet<budget> _budget;
        public ObjectSet<budget> budget
        {
            get
            {
                if ((_budget == null))
                {
                    _budget = base.CreateObjectSet<budget>("budget");
                }
                return _budget;
            }
        }
    
        private ObjectSet<cdc> _cdc;
        /// <summary>
        /// The string used here and the one used in AddTocdc are the same, which is what makes the
        /// property and the AddTo method reach one and the same entity set.
        /// </summary>
        public ObjectSet<cdc> cdc
        {
            get
            {
                if ((_cdc == null))
                {
                    _cdc = base.CreateObjectSet<cdc>("cdc");
                }
                return _cdc;
            }
        }
    
        private ObjectSet<cdc_operai> _cdc_operai;
        public ObjectSet<cdc_operai> cdc_operai
        {
            get
            {
                if ((_cdc_operai == null))
                {
                    _cdc_operai = base.CreateObjectSet<cdc_operai>("cdc_operai");
                }
                return _cdc_operai;
            }
        }
    
        private ObjectSet<cernita> _cernita;
        public ObjectSet<cernita> cernita
        {
            get
            {
                if ((_cernita == null))
                {
                    _cernita = base.CreateObjectSet<cernita>("cernita");
                }
                return _cernita;
            }
        }
    
        private ObjectSet<consumi_gasolio> _consumi_gasolio;
        public ObjectSet<consumi_gasolio> consumi_gasolio
        {
            get
            {
                if ((_consumi_gasolio == null))
                {
                    _consumi_gasolio = base.CreateObjectSet<consumi_gasolio>("consumi_gasolio");
                }
                return _consumi_gasolio;
            }
        }
    
        private ObjectSet<consumi_gasolio_giornalieri> _consumi_gasolio_giornalieri;
        public ObjectSet<consumi_gasolio_giornalieri> consumi_gasolio_giornalieri
        {
            get
            {
                if ((_consumi_gasolio_giornalieri == null))
                {
                    _consumi_gasolio_giornalieri = base.CreateObjectSet<consumi_gasolio_giornalieri>("consumi_gasolio_giornalieri");
                }
                return _consumi_gasolio_giornalieri;
            }
        }
    
        private ObjectSet<consumi_materiali_giornalieri> _consumi_materiali_giornalieri;
        public ObjectSet<consumi_materiali_giornalieri> consumi_materiali_giornalieri
        {
            get
            {
                if ((_consumi_materiali_giornalieri == null))
                {
                    _consumi_materiali_giornalieri = base.CreateObjectSet<consumi_materiali_giornalieri>("consumi_materiali_giornalieri");
                }
                return _consumi_materiali_giornalieri;
            }
        }
    
        private ObjectSet<consumi_mensili> _consumi_mensili;
        public ObjectSet<consumi_mensili> consumi_mensili
        {
            get
            {
                if ((_consumi_mensili == null))
                {
                    _consumi_mensili = base.CreateObjectSet<consumi_mensili>("consumi_mensili");
                }
                return _consumi_mensili;
            }
        }
    
        private ObjectSet<esplosivo> _esplosivo;
        public ObjectSet<esplosivo> esplosivo
        {
            get
            {
                if ((_esplosivo == null))
                {
                    _esplosivo = base.CreateObjectSet<esplosivo>("esplosivo");
                }
                return _esplosivo;
            }
        }
    
        private ObjectSet<estrazione> _estrazione;
        public ObjectSet<estrazione> estrazione
        {
            get
            {
                if ((_estrazione == null))
                {
                    _estrazione = base.CreateObjectSet<estrazione>("estrazione");
                }
                return _estrazione;
            }
        }
    
        private ObjectSet<lavoro> _lavoro;
        public ObjectSet<lavoro> lavoro
        {
            get
            {
                if ((_lavoro == null))
                {
                    _lavoro = base.CreateObjectSet<lavoro>("lavoro");
                }
                return _lavoro;
            }
        }
    
        private ObjectSet<macchine> _macchine;
        public ObjectSet<macchine> macchine
        {
            get
            {
                if ((_macchine == null))
                {
                    _macchine = base.CreateObjectSet<macchine>("macchine");
                }
                return _macchine;
            }
        }
    
        private ObjectSet<materiale> _materiale;
        public ObjectSet<materiale> materiale
        {
            get
            {
                if ((_materiale == null))
                {
                    _materiale = base.CreateObjectSet<materiale>("materiale");
                }
                return _materiale;
            }
        }
    
        private ObjectSet<metri_esplorazione> _metri_esplorazione;
        public ObjectSet<metri_esplorazione> metri_esplorazione
        {
            get
            {
                if ((_metri_esplorazione == null))
                {
                    _metri_esplorazione = base.CreateObjectSet<metri_esplorazione>("metri_esplorazione");
                }
                return _metri_esplorazione;
            }
        }
    
        private ObjectSet<operaio> _operaio;
        public ObjectSet<operaio> operaio
        {
            get
            {
                if ((_operaio == null))
                {
                    _operaio = base.CreateObjectSet<operaio>("operaio");
                }
                return _operaio;
            }
        }
    
        private ObjectSet<presenza> _presenza;
        public ObjectSet<presenza> presenza
        {
            get
            {
                if ((_presenza == null))
                {
                    _presenza = base.CreateObjectSet<presenza>("presenza");
                }
                return _presenza;
            }
        }
    
        private ObjectSet<rapportino> _rapportino;
        /// <summary>
        /// ProduzioneRepository reads rapportino through this set. It filters on data and cantiere
        /// and sorts through the cantiere1 navigation, and all of those conditions are evaluated by
        /// the database.
        /// </summary>
        public ObjectSet<rapportino> rapportino
        {
            get
            {
                if ((_rapportino == null))
                {
                    _rapportino = base.CreateObjectSet<rapportino>("rapportino");
                }
                return _rapportino;
            }
        }
    
        private ObjectSet<ripiena> _ripiena;
        public ObjectSet<ripiena> ripiena
        {
            get
            {
                if ((_ripiena == null))
                {
                    _ripiena = base.CreateObjectSet<ripiena>("ripiena");
                }
                return _ripiena;
            }
        }
    
        private ObjectSet<sondaggi> _sondaggi;
        /// <summary>
        /// SondaggiRepository reads this set twice. Once for the listing of rows whose inizio_foro
        /// is within the last fifteen days, and once per zona for totals over an inclusive
        /// fine_foro range.
        /// </summary>
        public ObjectSet<sondaggi> sondaggi
        {
            get
            {
                if ((_sondaggi == null))
                {
                    _sondaggi = base.CreateObjectSet<sondaggi>("sondaggi");
                }
                return _sondaggi;
            }
        }
    
        private ObjectSet<stato_presenza> _stato_presenza;
        public ObjectSet<stato_presenza> stato_presenza
        {
            get
            {
                if ((_stato_presenza == null))
                {
                    _stato_presenza = base.CreateObjectSet<stato_presenza>("stato_presenza");
                }
                return _stato_presenza;
            }
        }
    
        private ObjectSet<subledger> _subledger;
        public ObjectSet<subledger> subledger
        {
            get
            {
                if ((_subledger == null))
                {
                    _subledger = base.CreateObjectSet<subledger>("subledger");
                }
                return _subledger;
            }
        }
    
        private ObjectSet<trasportato> _trasportato;
        public ObjectSet<trasportato> trasportato
        {
            get
            {
                if ((_trasportato == null))
                {
                    _trasportato = base.CreateObjectSet<trasportato>("trasportato");
                }
                return _trasportato;
            }
        }
    
        private ObjectSet<turno> _turno;
        public ObjectSet<turno> turno
        {
            get
            {
                if ((_turno == null))
                {
                    _turno = base.CreateObjectSet<turno>("turno");
                }
                return _turno;
            }
        }
    
        private ObjectSet<utilizzo_esplosivo> _utilizzo_esplosivo;
        public ObjectSet<utilizzo_esplosivo> utilizzo_esplosivo
        {
            get
            {
                if ((_utilizzo_esplosivo == null))
                {
                    _utilizzo_esplosivo = base.CreateObjectSet<utilizzo_esplosivo>("utilizzo_esplosivo");
                }
                return _utilizzo_esplosivo;
            }
        }
    
        private ObjectSet<utilizzo_macchine> _utilizzo_macchine;
        /// <summary>
        /// The count of rapportino rows that qualify as an advance looks through each report's
        /// utilizzo_macchine entities and their AttivitaMacchine. Entities of this type are reached
        /// there through navigation properties inside the same SQL query.
        /// </summary>
        public ObjectSet<utilizzo_macchine> utilizzo_macchine
        {
            get
            {
                if ((_utilizzo_macchine == null))
                {
                    _utilizzo_macchine = base.CreateObjectSet<utilizzo_macchine>("utilizzo_macchine");
                }
                return _utilizzo_macchine;
            }
        }
    
        private ObjectSet<utilizzo_materiale> _utilizzo_materiale;
        public ObjectSet<utilizzo_materiale> utilizzo_materiale
        {
            get
            {
                if ((_utilizzo_materiale == null))
                {
                    _utilizzo_materiale = base.CreateObjectSet<utilizzo_materiale>("utilizzo_materiale");
                }
                return _utilizzo_materiale;
            }
        }
    
        private ObjectSet<attivita_rapportino> _attivita_rapportino;
        public ObjectSet<attivita_rapportino> attivita_rapportino
        {
            get
            {
                if ((_attivita_rapportino == null))
                {
                    _attivita_rapportino = base.CreateObjectSet<attivita_rapportino>("attivita_rapportino");
                }
                return _attivita_rapportino;
            }
        }
    
        private ObjectSet<AttivitaMacchine> _AttivitaMacchine;
        /// <summary>
        /// AttivitaMacchine and MacchineAttivita are separate entity sets with separate types, each
        /// created from its own string. Swapping the strings would make CreateObjectSet fail,
        /// because the set's element type would no longer match the generic argument.
        /// </summary>
        public ObjectSet<AttivitaMacchine> AttivitaMacchine
        {
            get
            {
                if ((_AttivitaMacchine == null))
                {
                    _AttivitaMacchine = base.CreateObjectSet<AttivitaMacchine>("AttivitaMacchine");
                }
                return _AttivitaMacchine;
            }
        }
    
        private ObjectSet<setup> _setup;
        public ObjectSet<setup> setup
        {
            get
            {
                if ((_setup == null))
                {
                    _setup = base.CreateObjectSet<setup>("setup");
                }
                return _setup;
            }
        }
    
        private ObjectSet<MacchineAttivita> _MacchineAttivita;
        public ObjectSet<MacchineAttivita> MacchineAttivita
        {
            get
            {
                if ((_MacchineAttivita == null))
                {
                    _MacchineAttivita = base.CreateObjectSet<MacchineAttivita>("MacchineAttivita");
                }
                return _MacchineAttivita;
            }
        }
    
        private ObjectSet<categorie_materiale> _categorie_materiale;
        public ObjectSet<categorie_materiale> categorie_materiale
        {
            get
            {
                if ((_categorie_materiale == null))
                {
                    _categorie_materiale = base.CreateObjectSet<categorie_materiale>("categorie_materiale");
                }
                return _categorie_materiale;
            }
        }
    
        private ObjectSet<anomalie_presenze> _anomalie_presenze;
        public ObjectSet<anomalie_presenze> anomalie_presenze
        {
            get
            {
                if ((_anomalie_presenze == null))
                {
                    _anomalie_presenze = base.CreateObjectSet<anomalie_presenze>("anomalie_presenze");
                }
                return _anomalie_presenze;
            }
        }
    
        private ObjectSet<anomalie_presenze_operai> _anomalie_presenze_operai;
        public ObjectSet<anomalie_presenze_operai> anomalie_presenze_operai
        {
            get
            {
                if ((_anomalie_presenze_operai == null))
                {
                    _anomalie_presenze_operai = base.CreateObjectSet<anomalie_presenze_operai>("anomalie_presenze_operai");
                }
                return _anomalie_presenze_operai;
            }
        }
    
        private ObjectSet<utenti> _utenti;
        /// <summary>
        /// UtentiRepository lists every row of this set, sorted by cognome then nome.
        /// </summary>
        public ObjectSet<utenti> utenti
        {
            get
            {
                if ((_utenti == null))
                {
                    _utenti = base.CreateObjectSet<utenti>("utenti");
                }
                return _utenti;
            }
        }

        #endregion
        #region AddTo Methods
    
        /// <summary>
        /// Marks the given cantiere as Added in this context's state manager under the "cantiere"
        /// entity set. No row is written until SaveChanges is called on this same context, and the
        /// entity stays tracked by this context afterwards.
        /// </summary>
        public void AddTocantiere(cantiere cantiere)
        {
            base.AddObject("cantiere", cantiere);
        }
    
        /// <summary>
        /// As in every AddTo method, the string must name the entity set whose type matches the
        /// argument; otherwise AddObject rejects the entity.
        /// </summary>
        public void AddTolivelli(livelli livelli)
        {
            base.AddObject("livelli", livelli);
        }
    
        public void AddToavanzamento_galleria(avanzamento_galleria avanzamento_galleria)
        {
            base.AddObject("avanzamento_galleria", avanzamento_galleria);
        }
    
        public void AddTobudget(budget budget)
        {
            base.AddObject("budget", budget);
        }
    
        public void AddTocdc(cdc cdc)
        {
            base.AddObject("cdc", cdc);
        }
    
        public void AddTocdc_operai(cdc_operai cdc_operai)
        {
            base.AddObject("cdc_operai", cdc_operai);
        }
    
        public void AddTocernita(cernita cernita)
        {
            base.AddObject("cernita", cernita);
        }
    
        public void AddToconsumi_gasolio(consumi_gasolio consumi_gasolio)
        {
            base.AddObject("consumi_gasolio", consumi_gasolio);
        }
    
        public void AddToconsumi_gasolio_giornalieri(consumi_gasolio_giornalieri consumi_gasolio_giornalieri)
        {
            base.AddObject("consumi_gasolio_giornalieri", consumi_gasolio_giornalieri);
        }
    
        public void AddToconsumi_materiali_giornalieri(consumi_materiali_giornalieri consumi_materiali_giornalieri)
        {
            base.AddObject("consumi_materiali_giornalieri", consumi_materiali_giornalieri);
        }
    
        public void AddToconsumi_mensili(consumi_mensili consumi_mensili)
        {
            base.AddObject("consumi_mensili", consumi_mensili);
        }
    
        public void AddToesplosivo(esplosivo esplosivo)
        {
            base.AddObject("esplosivo", esplosivo);
        }
    
        public void AddToestrazione(estrazione estrazione)
        {
            base.AddObject("estrazione", estrazione);
        }
    
        public void AddTolavoro(lavoro lavoro)
        {
            base.AddObject("lavoro", lavoro);
        }
    
        public void AddTomacchine(macchine macchine)
        {
            base.AddObject("macchine", macchine);
        }
    
        public void AddTomateriale(materiale materiale)
        {
            base.AddObject("materiale", materiale);
        }
    
        public void AddTometri_esplorazione(metri_esplorazione metri_esplorazione)
        {
            base.AddObject("metri_esplorazione", metri_esplorazione);
        }
    
        public void AddTooperaio(operaio operaio)
        {
            base.AddObject("operaio", operaio);
        }
    
        public void AddTopresenza(presenza presenza)
        {
            base.AddObject("presenza", presenza);
        }
    
        /// <summary>
        /// New rapportino entities queued here show up in the ProduzioneRepository queries only
        /// after SaveChanges, because those queries read the database rather than the context's
        /// pending changes.
        /// </summary>
        public void AddTorapportino(rapportino rapportino)
        {
            base.AddObject("rapportino", rapportino);
        }
    
        public void AddToripiena(ripiena ripiena)
        {
            base.AddObject("ripiena", ripiena);
        }
    
        public void AddTosondaggi(sondaggi sondaggi)
        {
            base.AddObject("sondaggi", sondaggi);
        }
    
        public void AddTostato_presenza(stato_presenza stato_presenza)
        {
            base.AddObject("stato_presenza", stato_presenza);
        }
    
        public void AddTosubledger(subledger subledger)
        {
            base.AddObject("subledger", subledger);
        }
    
        public void AddTotrasportato(trasportato trasportato)
        {
            base.AddObject("trasportato", trasportato);
        }
    
        public void AddToturno(turno turno)
        {
            base.AddObject("turno", turno);
        }
    
        public void AddToutilizzo_esplosivo(utilizzo_esplosivo utilizzo_esplosivo)
        {
            base.AddObject("utilizzo_esplosivo", utilizzo_esplosivo);
        }
    
        public void AddToutilizzo_macchine(utilizzo_macchine utilizzo_macchine)
        {
            base.AddObject("utilizzo_macchine", utilizzo_macchine);
        }
    
        public void AddToutilizzo_materiale(utilizzo_materiale utilizzo_materiale)
        {
            base.AddObject("utilizzo_materiale", utilizzo_materiale);
        }
    
        public void AddToattivita_rapportino(attivita_rapportino attivita_rapportino)
        {
            base.AddObject("attivita_rapportino", attivita_rapportino);
        }
    
        /// <summary>
        /// The parameter is camel-cased while the entity set keeps the name "AttivitaMacchine";
        /// only the string argument matters to AddObject.
        /// </summary>
        public void AddToAttivitaMacchine(AttivitaMacchine attivitaMacchine)
        {
            base.AddObject("AttivitaMacchine", attivitaMacchine);
        }
    
        public void AddTosetup(setup setup)
        {
            base.AddObject("setup", setup);
        }
    
        public void AddToMacchineAttivita(MacchineAttivita macchineAttivita)
        {
            base.AddObject("MacchineAttivita", macchineAttivita);
        }
    
        public void AddTocategorie_materiale(categorie_materiale categorie_materiale)
        {
            base.AddObject("categorie_materiale", categorie_materiale);
        }
    
        public void AddToanomalie_presenze(anomalie_presenze anomalie_presenze)
        {
            base.AddObject("anomalie_presenze", anomalie_presenze);
        }
    
        public void AddToanomalie_presenze_operai(anomalie_presenze_operai anomalie_presenze_operai)
        {
            base.AddObject("anomalie_presenze_operai", anomalie_presenze_operai);
        }
    
        /// <summary>
        /// A utenti entity added here appears in the table GetUtenti builds only once it has been
        /// saved.
        /// </summary>
        public void AddToutenti(utenti utenti)
        {
            base.AddObject("utenti", utenti);
        }

        #endregion
    }
}
