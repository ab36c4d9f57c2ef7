using System;
using System.ComponentModel;
using System.Data.Metadata.Edm;
using System.Data.Objects;
using System.Data.Objects.DataClasses;
using System.Runtime.Serialization;
using System.Xml.Serialization;

// EF4 loads the entity classes of this assembly by their attributes (several models may share it).
[assembly: EdmSchemaAttribute()]
// Relationships of the ProduzioneDataModel model: the attribute-based loader of EF4 reads them from the assembly.
[assembly: EdmRelationshipAttribute("LinqDataAccess.Produzione.Model", "FK_rapportino_cantiere", "cantiere", RelationshipMultiplicity.One, typeof(LinqDataAccess.Produzione.Model.cantiere), "rapportino", RelationshipMultiplicity.Many, typeof(LinqDataAccess.Produzione.Model.rapportino), true)]
[assembly: EdmRelationshipAttribute("LinqDataAccess.Produzione.Model", "FK_estrazione_rapportino", "rapportino", RelationshipMultiplicity.One, typeof(LinqDataAccess.Produzione.Model.rapportino), "estrazione", RelationshipMultiplicity.Many, typeof(LinqDataAccess.Produzione.Model.estrazione), true)]
[assembly: EdmRelationshipAttribute("LinqDataAccess.Produzione.Model", "FK_utilizzo_esplosivo_rapportino", "rapportino", RelationshipMultiplicity.ZeroOrOne, typeof(LinqDataAccess.Produzione.Model.rapportino), "utilizzo_esplosivo", RelationshipMultiplicity.Many, typeof(LinqDataAccess.Produzione.Model.utilizzo_esplosivo), true)]
[assembly: EdmRelationshipAttribute("LinqDataAccess.Produzione.Model", "FK_utilizzo_esplosivo_esplosivo", "esplosivo", RelationshipMultiplicity.ZeroOrOne, typeof(LinqDataAccess.Produzione.Model.esplosivo), "utilizzo_esplosivo", RelationshipMultiplicity.Many, typeof(LinqDataAccess.Produzione.Model.utilizzo_esplosivo), true)]
[assembly: EdmRelationshipAttribute("LinqDataAccess.Produzione.Model", "FK_utilizzo_macchine_rapportino", "rapportino", RelationshipMultiplicity.ZeroOrOne, typeof(LinqDataAccess.Produzione.Model.rapportino), "utilizzo_macchine", RelationshipMultiplicity.Many, typeof(LinqDataAccess.Produzione.Model.utilizzo_macchine), true)]
[assembly: EdmRelationshipAttribute("LinqDataAccess.Produzione.Model", "FK_utilizzo_macchine_macchine", "macchine", RelationshipMultiplicity.ZeroOrOne, typeof(LinqDataAccess.Produzione.Model.macchine), "utilizzo_macchine", RelationshipMultiplicity.Many, typeof(LinqDataAccess.Produzione.Model.utilizzo_macchine), true)]
[assembly: EdmRelationshipAttribute("LinqDataAccess.Produzione.Model", "FK_utilizzo_macchine_AttivitaMacchine", "AttivitaMacchine", RelationshipMultiplicity.ZeroOrOne, typeof(LinqDataAccess.Produzione.Model.AttivitaMacchine), "utilizzo_macchine", RelationshipMultiplicity.Many, typeof(LinqDataAccess.Produzione.Model.utilizzo_macchine), true)]

namespace LinqDataAccess.Produzione.Model
{
    /// <summary>
    /// ObjectContext over the ProduzioneDataModel entity container, metadata embedded as LinqDataAccess.Produzione.Model.ProduzioneDataModel.csdl/ssdl/msl.
    /// Obtained from LinqDALGlobals; entities loaded through one instance stay tracked until
    /// SaveChanges, which the callers issue themselves.
    /// </summary>
    public class ProduzioneDataModel : ObjectContext
    {
        public ProduzioneDataModel(string connectionString)
            : base(connectionString, "ProduzioneDataModel")
        {
            this.ContextOptions.LazyLoadingEnabled = true;
        }

        private ObjectSet<AttivitaMacchine> _AttivitaMacchine;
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

        private ObjectSet<GlossarioAttivitaCantieri> _GlossarioAttivitaCantieri;
        public ObjectSet<GlossarioAttivitaCantieri> GlossarioAttivitaCantieri
        {
            get
            {
                if ((_GlossarioAttivitaCantieri == null))
                {
                    _GlossarioAttivitaCantieri = base.CreateObjectSet<GlossarioAttivitaCantieri>("GlossarioAttivitaCantieri");
                }
                return _GlossarioAttivitaCantieri;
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

        private ObjectSet<cantiere> _cantiere;
        public ObjectSet<cantiere> cantiere
        {
            get
            {
                if ((_cantiere == null))
                {
                    _cantiere = base.CreateObjectSet<cantiere>("cantiere");
                }
                return _cantiere;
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

        private ObjectSet<avanzamento_galleria> _avanzamento_galleria;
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

        private ObjectSet<rapportino> _rapportino;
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

    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="AttivitaMacchine")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class AttivitaMacchine : EntityObject
    {
        private Int32 _Id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 Id
        {
            get
            {
                return _Id;
            }
            set
            {
                if (_Id != value)
                {
                    ReportPropertyChanging("Id");
                    _Id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("Id");
                }
            }
        }

        private String _Descrizione;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public String Descrizione
        {
            get
            {
                return _Descrizione;
            }
            set
            {
                ReportPropertyChanging("Descrizione");
                _Descrizione = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Descrizione");
            }
        }

        private Boolean _Attiva;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Boolean Attiva
        {
            get
            {
                return _Attiva;
            }
            set
            {
                ReportPropertyChanging("Attiva");
                _Attiva = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Attiva");
            }
        }

        private Boolean _ConteggiaAvanzamento;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Boolean ConteggiaAvanzamento
        {
            get
            {
                return _ConteggiaAvanzamento;
            }
            set
            {
                ReportPropertyChanging("ConteggiaAvanzamento");
                _ConteggiaAvanzamento = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ConteggiaAvanzamento");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="MacchineAttivita")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class MacchineAttivita : EntityObject
    {
        private Int32 _Id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 Id
        {
            get
            {
                return _Id;
            }
            set
            {
                if (_Id != value)
                {
                    ReportPropertyChanging("Id");
                    _Id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("Id");
                }
            }
        }

        private Int32 _FK_Macchina;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 FK_Macchina
        {
            get
            {
                return _FK_Macchina;
            }
            set
            {
                ReportPropertyChanging("FK_Macchina");
                _FK_Macchina = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("FK_Macchina");
            }
        }

        private Int32 _FK_Attivita;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 FK_Attivita
        {
            get
            {
                return _FK_Attivita;
            }
            set
            {
                ReportPropertyChanging("FK_Attivita");
                _FK_Attivita = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("FK_Attivita");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="GlossarioAttivitaCantieri")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class GlossarioAttivitaCantieri : EntityObject
    {
        private Int32 _Id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 Id
        {
            get
            {
                return _Id;
            }
            set
            {
                if (_Id != value)
                {
                    ReportPropertyChanging("Id");
                    _Id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("Id");
                }
            }
        }

        private String _Nome;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public String Nome
        {
            get
            {
                return _Nome;
            }
            set
            {
                ReportPropertyChanging("Nome");
                _Nome = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Nome");
            }
        }

        private Boolean _Attiva;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Boolean Attiva
        {
            get
            {
                return _Attiva;
            }
            set
            {
                ReportPropertyChanging("Attiva");
                _Attiva = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Attiva");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="categorie_materiale")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class categorie_materiale : EntityObject
    {
        private Int32 _Id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 Id
        {
            get
            {
                return _Id;
            }
            set
            {
                if (_Id != value)
                {
                    ReportPropertyChanging("Id");
                    _Id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("Id");
                }
            }
        }

        private String _Descrizione;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public String Descrizione
        {
            get
            {
                return _Descrizione;
            }
            set
            {
                ReportPropertyChanging("Descrizione");
                _Descrizione = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Descrizione");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="cantiere")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class cantiere : EntityObject
    {
        private Int32 _id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }

        private String _nome;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public String nome
        {
            get
            {
                return _nome;
            }
            set
            {
                ReportPropertyChanging("nome");
                _nome = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("nome");
            }
        }

        private Int32 _zona;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 zona
        {
            get
            {
                return _zona;
            }
            set
            {
                ReportPropertyChanging("zona");
                _zona = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("zona");
            }
        }

        private Nullable<Boolean> _rampa;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Boolean> rampa
        {
            get
            {
                return _rampa;
            }
            set
            {
                ReportPropertyChanging("rampa");
                _rampa = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rampa");
            }
        }

        private Nullable<Boolean> _esplorazione;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Boolean> esplorazione
        {
            get
            {
                return _esplorazione;
            }
            set
            {
                ReportPropertyChanging("esplorazione");
                _esplorazione = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("esplorazione");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="lavoro")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class lavoro : EntityObject
    {
        private Int32 _id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }

        private Nullable<Boolean> _coltivazione;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Boolean> coltivazione
        {
            get
            {
                return _coltivazione;
            }
            set
            {
                ReportPropertyChanging("coltivazione");
                _coltivazione = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("coltivazione");
            }
        }

        private Nullable<Boolean> _ripiena;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Boolean> ripiena
        {
            get
            {
                return _ripiena;
            }
            set
            {
                ReportPropertyChanging("ripiena");
                _ripiena = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ripiena");
            }
        }

        private Nullable<Boolean> _battuti;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Boolean> battuti
        {
            get
            {
                return _battuti;
            }
            set
            {
                ReportPropertyChanging("battuti");
                _battuti = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("battuti");
            }
        }

        private Nullable<Boolean> _rampe;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Boolean> rampe
        {
            get
            {
                return _rampe;
            }
            set
            {
                ReportPropertyChanging("rampe");
                _rampe = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rampe");
            }
        }

        private Nullable<Boolean> _esplorazione;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Boolean> esplorazione
        {
            get
            {
                return _esplorazione;
            }
            set
            {
                ReportPropertyChanging("esplorazione");
                _esplorazione = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("esplorazione");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="macchine")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class macchine : EntityObject
    {
        private Int32 _id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }

        private String _descrizione;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public String descrizione
        {
            get
            {
                return _descrizione;
            }
            set
            {
                ReportPropertyChanging("descrizione");
                _descrizione = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("descrizione");
            }
        }

        private Nullable<Double> _tonnellate;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Double> tonnellate
        {
            get
            {
                return _tonnellate;
            }
            set
            {
                ReportPropertyChanging("tonnellate");
                _tonnellate = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("tonnellate");
            }
        }

        private Nullable<Double> _mq;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Double> mq
        {
            get
            {
                return _mq;
            }
            set
            {
                ReportPropertyChanging("mq");
                _mq = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("mq");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="esplosivo")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class esplosivo : EntityObject
    {
        private Int32 _id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }

        private String _descrizione;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public String descrizione
        {
            get
            {
                return _descrizione;
            }
            set
            {
                ReportPropertyChanging("descrizione");
                _descrizione = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("descrizione");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="materiale")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class materiale : EntityObject
    {
        private Int32 _id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }

        private String _descrizione;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public String descrizione
        {
            get
            {
                return _descrizione;
            }
            set
            {
                ReportPropertyChanging("descrizione");
                _descrizione = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("descrizione");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="budget")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class budget : EntityObject
    {
        private Int32 _anno;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 anno
        {
            get
            {
                return _anno;
            }
            set
            {
                if (_anno != value)
                {
                    ReportPropertyChanging("anno");
                    _anno = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("anno");
                }
            }
        }

        private Int32 _mese;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 mese
        {
            get
            {
                return _mese;
            }
            set
            {
                if (_mese != value)
                {
                    ReportPropertyChanging("mese");
                    _mese = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("mese");
                }
            }
        }

        private Double _prod_talco;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Double prod_talco
        {
            get
            {
                return _prod_talco;
            }
            set
            {
                ReportPropertyChanging("prod_talco");
                _prod_talco = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("prod_talco");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="avanzamento_galleria")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class avanzamento_galleria : EntityObject
    {
        private Int32 _Id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 Id
        {
            get
            {
                return _Id;
            }
            set
            {
                if (_Id != value)
                {
                    ReportPropertyChanging("Id");
                    _Id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("Id");
                }
            }
        }

        private Nullable<DateTime> _Dal;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<DateTime> Dal
        {
            get
            {
                return _Dal;
            }
            set
            {
                ReportPropertyChanging("Dal");
                _Dal = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Dal");
            }
        }

        private Nullable<DateTime> _Al;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<DateTime> Al
        {
            get
            {
                return _Al;
            }
            set
            {
                ReportPropertyChanging("Al");
                _Al = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Al");
            }
        }

        private Nullable<Int32> _FK_Cantiere;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Int32> FK_Cantiere
        {
            get
            {
                return _FK_Cantiere;
            }
            set
            {
                ReportPropertyChanging("FK_Cantiere");
                _FK_Cantiere = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("FK_Cantiere");
            }
        }

        private Nullable<Double> _Metri;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Double> Metri
        {
            get
            {
                return _Metri;
            }
            set
            {
                ReportPropertyChanging("Metri");
                _Metri = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Metri");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="rapportino")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class rapportino : EntityObject
    {
        private Int32 _id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }

        private DateTime _data;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public DateTime data
        {
            get
            {
                return _data;
            }
            set
            {
                ReportPropertyChanging("data");
                _data = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("data");
            }
        }

        private Int32 _cantiere;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 cantiere
        {
            get
            {
                return _cantiere;
            }
            set
            {
                ReportPropertyChanging("cantiere");
                _cantiere = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("cantiere");
            }
        }

        private Int32 _lavoro;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 lavoro
        {
            get
            {
                return _lavoro;
            }
            set
            {
                ReportPropertyChanging("lavoro");
                _lavoro = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("lavoro");
            }
        }

        private Double _coefficiente;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Double coefficiente
        {
            get
            {
                return _coefficiente;
            }
            set
            {
                ReportPropertyChanging("coefficiente");
                _coefficiente = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("coefficiente");
            }
        }

        private Nullable<Boolean> _sotto_talco;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Boolean> sotto_talco
        {
            get
            {
                return _sotto_talco;
            }
            set
            {
                ReportPropertyChanging("sotto_talco");
                _sotto_talco = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("sotto_talco");
            }
        }

        private Nullable<Boolean> _sotto_cemento;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Boolean> sotto_cemento
        {
            get
            {
                return _sotto_cemento;
            }
            set
            {
                ReportPropertyChanging("sotto_cemento");
                _sotto_cemento = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("sotto_cemento");
            }
        }

        private Nullable<Double> _metri_scavo;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Double> metri_scavo
        {
            get
            {
                return _metri_scavo;
            }
            set
            {
                ReportPropertyChanging("metri_scavo");
                _metri_scavo = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("metri_scavo");
            }
        }

        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("LinqDataAccess.Produzione.Model", "FK_rapportino_cantiere", "cantiere")]
        public cantiere cantiere1
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cantiere>("LinqDataAccess.Produzione.Model.FK_rapportino_cantiere", "cantiere").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cantiere>("LinqDataAccess.Produzione.Model.FK_rapportino_cantiere", "cantiere").Value = value;
            }
        }

        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("LinqDataAccess.Produzione.Model", "FK_estrazione_rapportino", "estrazione")]
        public EntityCollection<estrazione> estrazione
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<estrazione>("LinqDataAccess.Produzione.Model.FK_estrazione_rapportino", "estrazione");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<estrazione>("LinqDataAccess.Produzione.Model.FK_estrazione_rapportino", "estrazione", value);
                }
            }
        }

        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("LinqDataAccess.Produzione.Model", "FK_utilizzo_esplosivo_rapportino", "utilizzo_esplosivo")]
        public EntityCollection<utilizzo_esplosivo> utilizzo_esplosivo
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<utilizzo_esplosivo>("LinqDataAccess.Produzione.Model.FK_utilizzo_esplosivo_rapportino", "utilizzo_esplosivo");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<utilizzo_esplosivo>("LinqDataAccess.Produzione.Model.FK_utilizzo_esplosivo_rapportino", "utilizzo_esplosivo", value);
                }
            }
        }

        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("LinqDataAccess.Produzione.Model", "FK_utilizzo_macchine_rapportino", "utilizzo_macchine")]
        public EntityCollection<utilizzo_macchine> utilizzo_macchine
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<utilizzo_macchine>("LinqDataAccess.Produzione.Model.FK_utilizzo_macchine_rapportino", "utilizzo_macchine");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<utilizzo_macchine>("LinqDataAccess.Produzione.Model.FK_utilizzo_macchine_rapportino", "utilizzo_macchine", value);
                }
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="estrazione")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class estrazione : EntityObject
    {
        private Int32 _id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }

        private Int32 _rapportino;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 rapportino
        {
            get
            {
                return _rapportino;
            }
            set
            {
                ReportPropertyChanging("rapportino");
                _rapportino = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rapportino");
            }
        }

        private Nullable<Int32> _pala;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Int32> pala
        {
            get
            {
                return _pala;
            }
            set
            {
                ReportPropertyChanging("pala");
                _pala = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("pala");
            }
        }

        private Double _ore;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Double ore
        {
            get
            {
                return _ore;
            }
            set
            {
                ReportPropertyChanging("ore");
                _ore = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ore");
            }
        }

        private Nullable<Double> _bianco;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Double> bianco
        {
            get
            {
                return _bianco;
            }
            set
            {
                ReportPropertyChanging("bianco");
                _bianco = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("bianco");
            }
        }

        private Nullable<Double> _grigio;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Double> grigio
        {
            get
            {
                return _grigio;
            }
            set
            {
                ReportPropertyChanging("grigio");
                _grigio = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("grigio");
            }
        }

        private Nullable<Double> _doc;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Double> doc
        {
            get
            {
                return _doc;
            }
            set
            {
                ReportPropertyChanging("doc");
                _doc = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("doc");
            }
        }

        private Nullable<Double> _sterile;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Double> sterile
        {
            get
            {
                return _sterile;
            }
            set
            {
                ReportPropertyChanging("sterile");
                _sterile = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("sterile");
            }
        }

        private Nullable<Double> _sterile_talcoso;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Double> sterile_talcoso
        {
            get
            {
                return _sterile_talcoso;
            }
            set
            {
                ReportPropertyChanging("sterile_talcoso");
                _sterile_talcoso = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("sterile_talcoso");
            }
        }

        private Double _tonnellateBenna;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Double tonnellateBenna
        {
            get
            {
                return _tonnellateBenna;
            }
            set
            {
                ReportPropertyChanging("tonnellateBenna");
                _tonnellateBenna = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("tonnellateBenna");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="ripiena")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class ripiena : EntityObject
    {
        private Int32 _id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }

        private Int32 _rapportino;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 rapportino
        {
            get
            {
                return _rapportino;
            }
            set
            {
                ReportPropertyChanging("rapportino");
                _rapportino = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rapportino");
            }
        }

        private Int32 _mezzo;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 mezzo
        {
            get
            {
                return _mezzo;
            }
            set
            {
                ReportPropertyChanging("mezzo");
                _mezzo = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("mezzo");
            }
        }

        private Double _ore;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Double ore
        {
            get
            {
                return _ore;
            }
            set
            {
                ReportPropertyChanging("ore");
                _ore = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ore");
            }
        }

        private Int32 _viaggi;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 viaggi
        {
            get
            {
                return _viaggi;
            }
            set
            {
                ReportPropertyChanging("viaggi");
                _viaggi = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("viaggi");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="cdc_operai")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class cdc_operai : EntityObject
    {
        private Int32 _id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }

        private Int32 _rapportino;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 rapportino
        {
            get
            {
                return _rapportino;
            }
            set
            {
                ReportPropertyChanging("rapportino");
                _rapportino = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rapportino");
            }
        }

        private Double _ore;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Double ore
        {
            get
            {
                return _ore;
            }
            set
            {
                ReportPropertyChanging("ore");
                _ore = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ore");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="utilizzo_esplosivo")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class utilizzo_esplosivo : EntityObject
    {
        private Int32 _id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }

        private Nullable<Int32> _rapportino;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Int32> rapportino
        {
            get
            {
                return _rapportino;
            }
            set
            {
                ReportPropertyChanging("rapportino");
                _rapportino = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rapportino");
            }
        }

        private Nullable<Int32> _esplosivo;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Int32> esplosivo
        {
            get
            {
                return _esplosivo;
            }
            set
            {
                ReportPropertyChanging("esplosivo");
                _esplosivo = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("esplosivo");
            }
        }

        private Nullable<Double> _quantita;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Double> quantita
        {
            get
            {
                return _quantita;
            }
            set
            {
                ReportPropertyChanging("quantita");
                _quantita = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("quantita");
            }
        }

        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("LinqDataAccess.Produzione.Model", "FK_utilizzo_esplosivo_esplosivo", "esplosivo")]
        public esplosivo esplosivo1
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<esplosivo>("LinqDataAccess.Produzione.Model.FK_utilizzo_esplosivo_esplosivo", "esplosivo").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<esplosivo>("LinqDataAccess.Produzione.Model.FK_utilizzo_esplosivo_esplosivo", "esplosivo").Value = value;
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="utilizzo_macchine")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class utilizzo_macchine : EntityObject
    {
        private Int32 _id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }

        private Nullable<Int32> _rapportino;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Int32> rapportino
        {
            get
            {
                return _rapportino;
            }
            set
            {
                ReportPropertyChanging("rapportino");
                _rapportino = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rapportino");
            }
        }

        private Nullable<Int32> _macchina;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Int32> macchina
        {
            get
            {
                return _macchina;
            }
            set
            {
                ReportPropertyChanging("macchina");
                _macchina = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("macchina");
            }
        }

        private Nullable<Double> _ore;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Double> ore
        {
            get
            {
                return _ore;
            }
            set
            {
                ReportPropertyChanging("ore");
                _ore = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ore");
            }
        }

        private Nullable<Int32> _FK_Attivita;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Int32> FK_Attivita
        {
            get
            {
                return _FK_Attivita;
            }
            set
            {
                ReportPropertyChanging("FK_Attivita");
                _FK_Attivita = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("FK_Attivita");
            }
        }

        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("LinqDataAccess.Produzione.Model", "FK_utilizzo_macchine_macchine", "macchine")]
        public macchine macchine
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<macchine>("LinqDataAccess.Produzione.Model.FK_utilizzo_macchine_macchine", "macchine").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<macchine>("LinqDataAccess.Produzione.Model.FK_utilizzo_macchine_macchine", "macchine").Value = value;
            }
        }

        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("LinqDataAccess.Produzione.Model", "FK_utilizzo_macchine_AttivitaMacchine", "AttivitaMacchine")]
        public AttivitaMacchine AttivitaMacchine
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<AttivitaMacchine>("LinqDataAccess.Produzione.Model.FK_utilizzo_macchine_AttivitaMacchine", "AttivitaMacchine").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<AttivitaMacchine>("LinqDataAccess.Produzione.Model.FK_utilizzo_macchine_AttivitaMacchine", "AttivitaMacchine").Value = value;
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Produzione.Model", Name="utilizzo_materiale")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class utilizzo_materiale : EntityObject
    {
        private Int32 _id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }

        private Nullable<Int32> _rapportino;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Int32> rapportino
        {
            get
            {
                return _rapportino;
            }
            set
            {
                ReportPropertyChanging("rapportino");
                _rapportino = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rapportino");
            }
        }

        private Nullable<Int32> _materiale;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Int32> materiale
        {
            get
            {
                return _materiale;
            }
            set
            {
                ReportPropertyChanging("materiale");
                _materiale = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("materiale");
            }
        }

        private Nullable<Double> _quantita;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Double> quantita
        {
            get
            {
                return _quantita;
            }
            set
            {
                ReportPropertyChanging("quantita");
                _quantita = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("quantita");
            }
        }
    }

}
