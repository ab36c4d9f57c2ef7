/*
 * Defines the Entity Framework entity for a rapportino row. Each EDM scalar property keeps its
 * value in a private backing field and wraps every write in ReportPropertyChanging and
 * ReportPropertyChanged, so the object context can track the change. Navigation properties hold no
 * data themselves. Each one asks the entity's RelationshipManager for the related end of a named
 * FK_ association: a single EntityReference (cantiere, lavoro, operaio, turno) or an
 * EntityCollection (cdc_operai, estrazione, ripiena, the utilizzo_ collections and
 * attivita_rapportino). Createrapportino fills every non-nullable scalar in one call, and the
 * nullable scalars start as null, while AvanzamentoCantieri lives outside the model and its change
 * tracking.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    
    /// <summary>
    /// The EDM attribute binds this class to the conceptual entity rapportino. IsReference=true
    /// makes the data-contract serializer write each shared object once and refer back to it, which
    /// lets it handle cycles such as a rapportino whose ripiena items point back to it through
    /// rapportino1.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="rapportino")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class rapportino : EntityObject {
        /// <summary>
        /// Backing field for AvanzamentoCantieri, 0 on every new instance. It has no DataMember or
        /// EDM attribute, so data-contract serialization and the object context both ignore it,
        /// while binary serialization under [Serializable] still includes it as an ordinary field.
        /// </summary>
        private double _avanzamentoCantieri = 0;

        #region Factory Method
    
        /// <summary>
        /// Create a new rapportino object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        /// <param name="data">Initial value of the data property.</param>
        /// <param name="settimana">Initial value of the settimana property.</param>
        /// <param name="turno">Initial value of the turno property.</param>
        /// <param name="capoturno">Initial value of the capoturno property.</param>
        /// <param name="cantiere">Initial value of the cantiere property.</param>
        /// <param name="lavoro">Initial value of the lavoro property.</param>
        /// <param name="coefficiente">Initial value of the coefficiente property.</param>
        /// <param name="ore_tot">Initial value of the ore_tot property.</param>
        public static rapportino Createrapportino(global::System.Int32 id, global::System.DateTime data, global::System.Int32 settimana, global::System.Int32 turno, global::System.String capoturno, global::System.Int32 cantiere, global::System.Int32 lavoro, global::System.Double coefficiente, global::System.Double ore_tot) {
            // Assigns the nine non-nullable scalars through their setters, so each assignment
            // raises the same change notifications as a normal write. Nullable properties such as
            // sotto_talco or metri_scavo, and all navigation properties, are left unset. For
            // example, Createrapportino(0, d, 12, 2, s, 4, 7, 1.0, 8.0) with a non-null s gives
            // settimana 12, turno 2, cantiere 4, lavoro 7 and ore_tot 8.0.
            rapportino rapportino = new rapportino();
            rapportino.id = id;
            rapportino.data = data;
            rapportino.settimana = settimana;
            rapportino.turno = turno;
            // A null capoturno makes the setter's SetValidValue(value, false) throw, so the
            // factory cannot produce an instance without one.
            rapportino.capoturno = capoturno;
            rapportino.cantiere = cantiere;
            rapportino.lavoro = lavoro;
            rapportino.coefficiente = coefficiente;
            rapportino.ore_tot = ore_tot;
            return rapportino;
        }
        #endregion
        #region Primitive Properties
    
        /// <summary>
        /// id is the entity key (EntityKeyProperty=true), the value by which the object context
        /// identifies the row once the entity is attached.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                // Only a real change is reported. Setting id to 7 when it is already 7 returns
                // without calling ReportPropertyChanging or ReportPropertyChanged, whereas the
                // other setters in this class report even an unchanged value.
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    // For Int32, DateTime, Double and their nullable forms, SetValidValue hands
                    // the value back as is; the nullability check only matters for the string
                    // overloads used by capoturno and dettaglio_turno.
                    _id = StructuralObject.SetValidValue(value);
                    // ReportPropertyChanged comes after the field is written, so PropertyChanged
                    // listeners and the state manager see the new id, not the old one.
                    ReportPropertyChanged("id");
                }
            }
        }
        private global::System.Int32 _id;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.DateTime data
        {
            get
            {
                return _data;
            }
            set
            {
                // Unlike id, this setter has no equality check. Every assignment, even of the
                // current date, is reported to the change tracker, and the same holds for every
                // scalar setter after it in this class.
                ReportPropertyChanging("data");
                _data = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("data");
            }
        }
        private global::System.DateTime _data;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 settimana
        {
            get
            {
                return _settimana;
            }
            set
            {
                ReportPropertyChanging("settimana");
                _settimana = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("settimana");
            }
        }
        private global::System.Int32 _settimana;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 turno
        {
            get
            {
                return _turno;
            }
            set
            {
                ReportPropertyChanging("turno");
                _turno = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("turno");
            }
        }
        private global::System.Int32 _turno;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.String capoturno
        {
            get
            {
                return _capoturno;
            }
            set
            {
                ReportPropertyChanging("capoturno");
                // SetValidValue(value, false) enforces the non-null column: passing null throws a
                // ConstraintException after ReportPropertyChanging has already run, and _capoturno
                // keeps its previous value.
                _capoturno = StructuralObject.SetValidValue(value, false);
                ReportPropertyChanged("capoturno");
            }
        }
        private global::System.String _capoturno;
    
        /// <summary>
        /// The integer cantiere is a separate member from the cantiere1 navigation property below;
        /// setting this integer does not itself touch the related cantiere entity in the shown
        /// code.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 cantiere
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
        private global::System.Int32 _cantiere;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 lavoro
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
        private global::System.Int32 _lavoro;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Double coefficiente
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
        private global::System.Double _coefficiente;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Double ore_tot
        {
            get
            {
                return _ore_tot;
            }
            set
            {
                ReportPropertyChanging("ore_tot");
                _ore_tot = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ore_tot");
            }
        }
        private global::System.Double _ore_tot;
    
        /// <summary>
        /// sotto_talco and the other Nullable&lt;bool&gt; flags have three states: null when never
        /// set (as right after Createrapportino), true or false.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> sotto_talco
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
        private Nullable<global::System.Boolean> _sotto_talco;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> sotto_cemento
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
        private Nullable<global::System.Boolean> _sotto_cemento;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public global::System.String dettaglio_turno
        {
            get
            {
                return _dettaglio_turno;
            }
            set
            {
                ReportPropertyChanging("dettaglio_turno");
                // Passing true lets SetValidValue accept null, matching IsNullable=true for
                // dettaglio_turno, in contrast to the false used for capoturno.
                _dettaglio_turno = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("dettaglio_turno");
            }
        }
        private global::System.String _dettaglio_turno;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> sabato
        {
            get
            {
                return _sabato;
            }
            set
            {
                ReportPropertyChanging("sabato");
                _sabato = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("sabato");
            }
        }
        private Nullable<global::System.Boolean> _sabato;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> conteggia_sterile
        {
            get
            {
                return _conteggia_sterile;
            }
            set
            {
                ReportPropertyChanging("conteggia_sterile");
                _conteggia_sterile = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("conteggia_sterile");
            }
        }
        private Nullable<global::System.Boolean> _conteggia_sterile;
    
        /// <summary>
        /// metri_avanzamento and metri_scavo are nullable doubles, so a missing measurement is null
        /// rather than 0, and code that reads them has to test HasValue or supply a default before
        /// doing arithmetic.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> metri_avanzamento
        {
            get
            {
                return _metri_avanzamento;
            }
            set
            {
                ReportPropertyChanging("metri_avanzamento");
                _metri_avanzamento = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("metri_avanzamento");
            }
        }
        private Nullable<global::System.Double> _metri_avanzamento;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> metri_scavo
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
        private Nullable<global::System.Double> _metri_scavo;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> effettuato_avanzamento
        {
            get
            {
                return _effettuato_avanzamento;
            }
            set
            {
                ReportPropertyChanging("effettuato_avanzamento");
                _effettuato_avanzamento = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("effettuato_avanzamento");
            }
        }
        private Nullable<global::System.Boolean> _effettuato_avanzamento;

        #endregion


        #region Navigation Properties
    
        /// <summary>
        /// cantiere1 reads and writes the single entity at the cantiere role of
        /// FK_rapportino_cantiere. The getter returns null when no related entity is present, and
        /// assigning through the setter, null included, changes the relationship.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_rapportino_cantiere", "cantiere")]
        public cantiere cantiere1
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cantiere>("EVNODOR.Controls.DAL.Model.FK_rapportino_cantiere", "cantiere").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cantiere>("EVNODOR.Controls.DAL.Model.FK_rapportino_cantiere", "cantiere").Value = value;
            }
        }
        /// <summary>
        /// cantiere1Reference exposes the EntityReference object itself, so callers can reach Load,
        /// IsLoaded or EntityKey. BrowsableAttribute(false) hides it from designer property grids.
        /// </summary>
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<cantiere> cantiere1Reference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cantiere>("EVNODOR.Controls.DAL.Model.FK_rapportino_cantiere", "cantiere");
            }
            set
            {
                // A null assignment is ignored and leaves the current reference in place; only a
                // non-null EntityReference reaches InitializeRelatedReference, the same rule every
                // Reference and collection setter in this class follows.
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<cantiere>("EVNODOR.Controls.DAL.Model.FK_rapportino_cantiere", "cantiere", value);
                }
            }
        }
    
        /// <summary>
        /// cdc_operai is the many side of FK_cdc_operai_rapportino: the getter returns the
        /// relationship manager's collection, so Add and Remove on it change which cdc_operai rows
        /// are linked to this rapportino.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_cdc_operai_rapportino", "cdc_operai")]
        public EntityCollection<cdc_operai> cdc_operai
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<cdc_operai>("EVNODOR.Controls.DAL.Model.FK_cdc_operai_rapportino", "cdc_operai");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<cdc_operai>("EVNODOR.Controls.DAL.Model.FK_cdc_operai_rapportino", "cdc_operai", value);
                }
            }
        }
    
        /// <summary>
        /// XmlIgnore and SoapIgnore keep this and the other navigation properties out of XML and
        /// SOAP serialization, while DataMember still includes them in data-contract output.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_estrazione_rapportino", "estrazione")]
        public EntityCollection<estrazione> estrazione
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<estrazione>("EVNODOR.Controls.DAL.Model.FK_estrazione_rapportino", "estrazione");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<estrazione>("EVNODOR.Controls.DAL.Model.FK_estrazione_rapportino", "estrazione", value);
                }
            }
        }
    
        /// <summary>
        /// lavoro1 follows the same pattern as cantiere1 for FK_rapportino_lavoro and is a separate
        /// member from the integer lavoro property.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_rapportino_lavoro", "lavoro")]
        public lavoro lavoro1
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<lavoro>("EVNODOR.Controls.DAL.Model.FK_rapportino_lavoro", "lavoro").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<lavoro>("EVNODOR.Controls.DAL.Model.FK_rapportino_lavoro", "lavoro").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<lavoro> lavoro1Reference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<lavoro>("EVNODOR.Controls.DAL.Model.FK_rapportino_lavoro", "lavoro");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<lavoro>("EVNODOR.Controls.DAL.Model.FK_rapportino_lavoro", "lavoro", value);
                }
            }
        }
    
        /// <summary>
        /// The operaio reference is the shift leader: capoturno holds its matricola, the
        /// foreign-key value of the FK_rapportino_operaio association.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_rapportino_operaio", "operaio")]
        public operaio operaio
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_rapportino_operaio", "operaio").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_rapportino_operaio", "operaio").Value = value;
            }
        }
        /// <summary>
        /// operaioReference gives access to the EntityReference behind operaio, for example to call
        /// Load before reading operaio.
        /// </summary>
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<operaio> operaioReference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_rapportino_operaio", "operaio");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_rapportino_operaio", "operaio", value);
                }
            }
        }
    
        /// <summary>
        /// turno1 resolves FK_rapportino_turno; like cantiere1 and lavoro1 it carries a 1 suffix,
        /// since the name turno is already taken by the integer property and a class cannot have
        /// two members with the same name.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_rapportino_turno", "turno")]
        public turno turno1
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<turno>("EVNODOR.Controls.DAL.Model.FK_rapportino_turno", "turno").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<turno>("EVNODOR.Controls.DAL.Model.FK_rapportino_turno", "turno").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<turno> turno1Reference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<turno>("EVNODOR.Controls.DAL.Model.FK_rapportino_turno", "turno");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<turno>("EVNODOR.Controls.DAL.Model.FK_rapportino_turno", "turno", value);
                }
            }
        }
    
        /// <summary>
        /// ripiena is the collection end of FK_ripiena_rapportino: each ripiena in it reaches back
        /// to this rapportino through its rapportino1 property.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_ripiena_rapportino", "ripiena")]
        public EntityCollection<ripiena> ripiena
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<ripiena>("EVNODOR.Controls.DAL.Model.FK_ripiena_rapportino", "ripiena");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<ripiena>("EVNODOR.Controls.DAL.Model.FK_ripiena_rapportino", "ripiena", value);
                }
            }
        }
    
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_utilizzo_esplosivo_rapportino", "utilizzo_esplosivo")]
        public EntityCollection<utilizzo_esplosivo> utilizzo_esplosivo
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<utilizzo_esplosivo>("EVNODOR.Controls.DAL.Model.FK_utilizzo_esplosivo_rapportino", "utilizzo_esplosivo");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<utilizzo_esplosivo>("EVNODOR.Controls.DAL.Model.FK_utilizzo_esplosivo_rapportino", "utilizzo_esplosivo", value);
                }
            }
        }
    
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_utilizzo_macchine_rapportino", "utilizzo_macchine")]
        public EntityCollection<utilizzo_macchine> utilizzo_macchine
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<utilizzo_macchine>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_rapportino", "utilizzo_macchine");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<utilizzo_macchine>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_rapportino", "utilizzo_macchine", value);
                }
            }
        }
    
        /// <summary>
        /// This collection uses FK_utilizzo_materiale_rapportino; ripiena has its own
        /// utilizzo_materiale collection under FK_utilizzo_materiale_ripiena, so utilizzo_materiale
        /// rows relate to the two parents through two separate associations.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_utilizzo_materiale_rapportino", "utilizzo_materiale")]
        public EntityCollection<utilizzo_materiale> utilizzo_materiale
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<utilizzo_materiale>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_rapportino", "utilizzo_materiale");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<utilizzo_materiale>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_rapportino", "utilizzo_materiale", value);
                }
            }
        }
    
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_attivita_rapportino_rapportino", "attivita_rapportino")]
        public EntityCollection<attivita_rapportino> attivita_rapportino
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<attivita_rapportino>("EVNODOR.Controls.DAL.Model.FK_attivita_rapportino_rapportino", "attivita_rapportino");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<attivita_rapportino>("EVNODOR.Controls.DAL.Model.FK_attivita_rapportino_rapportino", "attivita_rapportino", value);
                }
            }
        }

        #endregion

        /// <summary>
        /// AvanzamentoCantieri is a plain property with no change reporting. Writing it never marks
        /// the entity modified and the object context does not store it, so its value exists only
        /// on this in-memory instance and is 0 again whenever an entity is newly created or
        /// materialized.
        /// </summary>
        public double AvanzamentoCantieri
        {
            get { return _avanzamentoCantieri; }
            set { _avanzamentoCantieri = value; }
        }
    }
}
