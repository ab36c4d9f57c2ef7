namespace EVNODOR.Controls.DAL.Model {
    #region EntityObjects
    /// <summary>
    /// No Metadata Documentation available.
    /// </summary>
    [global::System.Data.Objects.DataClasses.EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="operaio")]
    [global::System.SerializableAttribute()]
    [global::System.Runtime.Serialization.DataContractAttribute(IsReference=true)]
    public partial class operaio : global::System.Data.Objects.DataClasses.EntityObject {
        /// <summary>
        /// Create a new operaio object.
        /// </summary>
        /// <param name="matricola">Initial value of the matricola property.</param>
        /// <param name="cognome">Initial value of the cognome property.</param>
        /// <param name="nome">Initial value of the nome property.</param>
        public static operaio Createoperaio(string matricola, string cognome, string nome) {
            operaio operaio = new operaio();
            operaio.matricola = matricola;
            operaio.cognome = cognome;
            operaio.nome = nome;
            return operaio;
        }
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string matricola {
            get {
                return _matricola;
            }
            set {
                if (_matricola != value) {
                    OnmatricolaChanging(value);
                    ReportPropertyChanging("matricola");
                    _matricola = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false);
                    ReportPropertyChanged("matricola");
                    OnmatricolaChanged();
                }
            }
        }
        private string _matricola;
        partial void OnmatricolaChanging(string value);
        partial void OnmatricolaChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string cognome {
            get {
                return _cognome;
            }
            set {
                OncognomeChanging(value);
                ReportPropertyChanging("cognome");
                _cognome = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false);
                ReportPropertyChanged("cognome");
                OncognomeChanged();
            }
        }
        private string _cognome;
        partial void OncognomeChanging(string value);
        partial void OncognomeChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string nome {
            get {
                return _nome;
            }
            set {
                OnnomeChanging(value);
                ReportPropertyChanging("nome");
                _nome = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false);
                ReportPropertyChanged("nome");
                OnnomeChanged();
            }
        }
        private string _nome;
        partial void OnnomeChanging(string value);
        partial void OnnomeChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string nota {
            get {
                return _nota;
            }
            set {
                OnnotaChanging(value);
                ReportPropertyChanging("nota");
                _nota = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("nota");
                OnnotaChanged();
            }
        }
        private string _nota;
        partial void OnnotaChanging(string value);
        partial void OnnotaChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<bool> capoturno {
            get {
                return _capoturno;
            }
            set {
                OncapoturnoChanging(value);
                ReportPropertyChanging("capoturno");
                _capoturno = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("capoturno");
                OncapoturnoChanged();
            }
        }
        private global::System.Nullable<bool> _capoturno;
        partial void OncapoturnoChanging(global::System.Nullable<bool> value);
        partial void OncapoturnoChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<int> turno {
            get {
                return _turno;
            }
            set {
                OnturnoChanging(value);
                ReportPropertyChanging("turno");
                _turno = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("turno");
                OnturnoChanged();
            }
        }
        private global::System.Nullable<int> _turno;
        partial void OnturnoChanging(global::System.Nullable<int> value);
        partial void OnturnoChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<bool> attivo {
            get {
                return _attivo;
            }
            set {
                OnattivoChanging(value);
                ReportPropertyChanging("attivo");
                _attivo = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("attivo");
                OnattivoChanged();
            }
        }
        private global::System.Nullable<bool> _attivo;
        partial void OnattivoChanging(global::System.Nullable<bool> value);
        partial void OnattivoChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<bool> visibile_capiturno {
            get {
                return _visibile_capiturno;
            }
            set {
                Onvisibile_capiturnoChanging(value);
                ReportPropertyChanging("visibile_capiturno");
                _visibile_capiturno = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("visibile_capiturno");
                Onvisibile_capiturnoChanged();
            }
        }
        private global::System.Nullable<bool> _visibile_capiturno;
        partial void Onvisibile_capiturnoChanging(global::System.Nullable<bool> value);
        partial void Onvisibile_capiturnoChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        [global::System.Xml.Serialization.SoapIgnoreAttribute()]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        [global::System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_cdc_operai_operaio", "cdc_operai")]
        public global::System.Data.Objects.DataClasses.EntityCollection<cdc_operai> cdc_operai {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedCollection<cdc_operai>("EVNODOR.Controls.DAL.Model.FK_cdc_operai_operaio", "cdc_operai");
            }
            set {
                if ((value != null)) {
                    ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.InitializeRelatedCollection<cdc_operai>("EVNODOR.Controls.DAL.Model.FK_cdc_operai_operaio", "cdc_operai", value);
                }
            }
        }
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        [global::System.Xml.Serialization.SoapIgnoreAttribute()]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        [global::System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_rapportino_operaio", "rapportino")]
        public global::System.Data.Objects.DataClasses.EntityCollection<rapportino> rapportino {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedCollection<rapportino>("EVNODOR.Controls.DAL.Model.FK_rapportino_operaio", "rapportino");
            }
            set {
                if ((value != null)) {
                    ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.InitializeRelatedCollection<rapportino>("EVNODOR.Controls.DAL.Model.FK_rapportino_operaio", "rapportino", value);
                }
            }
        }
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        [global::System.Xml.Serialization.SoapIgnoreAttribute()]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        [global::System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_presenza_operaio", "presenza")]
        public global::System.Data.Objects.DataClasses.EntityCollection<presenza> presenza {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedCollection<presenza>("EVNODOR.Controls.DAL.Model.FK_presenza_operaio", "presenza");
            }
            set {
                if ((value != null)) {
                    ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.InitializeRelatedCollection<presenza>("EVNODOR.Controls.DAL.Model.FK_presenza_operaio", "presenza", value);
                }
            }
        }
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        [global::System.Xml.Serialization.SoapIgnoreAttribute()]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        [global::System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_anomalie_presenze_operai_anomalie_presenze_operai", "anomalie_presenze_operai")]
        public global::System.Data.Objects.DataClasses.EntityCollection<anomalie_presenze_operai> anomalie_presenze_operai {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedCollection<anomalie_presenze_operai>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_anomalie_presenze_operai", "anomalie_presenze_operai");
            }
            set {
                if ((value != null)) {
                    ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.InitializeRelatedCollection<anomalie_presenze_operai>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_anomalie_presenze_operai", "anomalie_presenze_operai", value);
                }
            }
        }
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        [global::System.Xml.Serialization.SoapIgnoreAttribute()]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        [global::System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_anomalie_presenze_operai_operaio", "anomalie_presenze_operai")]
        public global::System.Data.Objects.DataClasses.EntityCollection<anomalie_presenze_operai> anomalie_presenze_operai1 {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedCollection<anomalie_presenze_operai>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_operaio", "anomalie_presenze_operai");
            }
            set {
                if ((value != null)) {
                    ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.InitializeRelatedCollection<anomalie_presenze_operai>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_operaio", "anomalie_presenze_operai", value);
                }
            }
        }
    }
    
    /// <summary>
    /// No Metadata Documentation available.
    /// </summary>
    [global::System.Data.Objects.DataClasses.EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="presenza")]
    [global::System.SerializableAttribute()]
    [global::System.Runtime.Serialization.DataContractAttribute(IsReference=true)]
    public partial class presenza : global::System.Data.Objects.DataClasses.EntityObject {
        /// <summary>
        /// Create a new presenza object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        /// <param name="data">Initial value of the data property.</param>
        /// <param name="settimana">Initial value of the settimana property.</param>
        /// <param name="matricola">Initial value of the matricola property.</param>
        /// <param name="stato">Initial value of the stato property.</param>
        /// <param name="turno">Initial value of the turno property.</param>
        /// <param name="sabato">Initial value of the sabato property.</param>
        /// <param name="primo_turno_sabato">Initial value of the primo_turno_sabato property.</param>
        /// <param name="secondo_turno_sabato">Initial value of the secondo_turno_sabato property.</param>
        public static presenza Createpresenza(int id, global::System.DateTime data, int settimana, string matricola, int stato, int turno, bool sabato, bool primo_turno_sabato, bool secondo_turno_sabato) {
            presenza presenza = new presenza();
            presenza.id = id;
            presenza.data = data;
            presenza.settimana = settimana;
            presenza.matricola = matricola;
            presenza.stato = stato;
            presenza.turno = turno;
            presenza.sabato = sabato;
            presenza.primo_turno_sabato = primo_turno_sabato;
            presenza.secondo_turno_sabato = secondo_turno_sabato;
            return presenza;
        }
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public int id {
            get {
                return _id;
            }
            set {
                if (_id != value) {
                    OnidChanging(value);
                    ReportPropertyChanging("id");
                    _id = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                    OnidChanged();
                }
            }
        }
        private int _id;
        partial void OnidChanging(int value);
        partial void OnidChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.DateTime data {
            get {
                return _data;
            }
            set {
                OndataChanging(value);
                ReportPropertyChanging("data");
                _data = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("data");
                OndataChanged();
            }
        }
        private global::System.DateTime _data;
        partial void OndataChanging(global::System.DateTime value);
        partial void OndataChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public int settimana {
            get {
                return _settimana;
            }
            set {
                OnsettimanaChanging(value);
                ReportPropertyChanging("settimana");
                _settimana = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("settimana");
                OnsettimanaChanged();
            }
        }
        private int _settimana;
        partial void OnsettimanaChanging(int value);
        partial void OnsettimanaChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string matricola {
            get {
                return _matricola;
            }
            set {
                OnmatricolaChanging(value);
                ReportPropertyChanging("matricola");
                _matricola = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false);
                ReportPropertyChanged("matricola");
                OnmatricolaChanged();
            }
        }
        private string _matricola;
        partial void OnmatricolaChanging(string value);
        partial void OnmatricolaChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public int stato {
            get {
                return _stato;
            }
            set {
                OnstatoChanging(value);
                ReportPropertyChanging("stato");
                _stato = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("stato");
                OnstatoChanged();
            }
        }
        private int _stato;
        partial void OnstatoChanging(int value);
        partial void OnstatoChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public int turno {
            get {
                return _turno;
            }
            set {
                OnturnoChanging(value);
                ReportPropertyChanging("turno");
                _turno = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("turno");
                OnturnoChanged();
            }
        }
        private int _turno;
        partial void OnturnoChanging(int value);
        partial void OnturnoChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<double> ore_tot {
            get {
                return _ore_tot;
            }
            set {
                Onore_totChanging(value);
                ReportPropertyChanging("ore_tot");
                _ore_tot = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ore_tot");
                Onore_totChanged();
            }
        }
        private global::System.Nullable<double> _ore_tot;
        partial void Onore_totChanging(global::System.Nullable<double> value);
        partial void Onore_totChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public bool sabato {
            get {
                return _sabato;
            }
            set {
                OnsabatoChanging(value);
                ReportPropertyChanging("sabato");
                _sabato = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("sabato");
                OnsabatoChanged();
            }
        }
        private bool _sabato;
        partial void OnsabatoChanging(bool value);
        partial void OnsabatoChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public bool primo_turno_sabato {
            get {
                return _primo_turno_sabato;
            }
            set {
                Onprimo_turno_sabatoChanging(value);
                ReportPropertyChanging("primo_turno_sabato");
                _primo_turno_sabato = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("primo_turno_sabato");
                Onprimo_turno_sabatoChanged();
            }
        }
        private bool _primo_turno_sabato;
        partial void Onprimo_turno_sabatoChanging(bool value);
        partial void Onprimo_turno_sabatoChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public bool secondo_turno_sabato {
            get {
                return _secondo_turno_sabato;
            }
            set {
                Onsecondo_turno_sabatoChanging(value);
                ReportPropertyChanging("secondo_turno_sabato");
                _secondo_turno_sabato = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("secondo_turno_sabato");
                Onsecondo_turno_sabatoChanged();
            }
        }
        private bool _secondo_turno_sabato;
        partial void Onsecondo_turno_sabatoChanging(bool value);
        partial void Onsecondo_turno_sabatoChanged();
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        [global::System.Xml.Serialization.SoapIgnoreAttribute()]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        [global::System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_presenza_operaio", "operaio")]
        public operaio operaio {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_presenza_operaio", "operaio").Value;
            }
            set {
                ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_presenza_operaio", "operaio").Value = value;
            }
        }
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.ComponentModel.BrowsableAttribute(false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Data.Objects.DataClasses.EntityReference<operaio> operaioReference {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_presenza_operaio", "operaio");
            }
            set {
                if ((value != null)) {
                    ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.InitializeRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_presenza_operaio", "operaio", value);
                }
            }
        }
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        [global::System.Xml.Serialization.SoapIgnoreAttribute()]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        [global::System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_presenza_stato_presenza", "stato_presenza")]
        public stato_presenza stato_presenza {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<stato_presenza>("EVNODOR.Controls.DAL.Model.FK_presenza_stato_presenza", "stato_presenza").Value;
            }
            set {
                ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<stato_presenza>("EVNODOR.Controls.DAL.Model.FK_presenza_stato_presenza", "stato_presenza").Value = value;
            }
        }
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.ComponentModel.BrowsableAttribute(false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Data.Objects.DataClasses.EntityReference<stato_presenza> stato_presenzaReference {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<stato_presenza>("EVNODOR.Controls.DAL.Model.FK_presenza_stato_presenza", "stato_presenza");
            }
            set {
                if ((value != null)) {
                    ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.InitializeRelatedReference<stato_presenza>("EVNODOR.Controls.DAL.Model.FK_presenza_stato_presenza", "stato_presenza", value);
                }
            }
        }
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        [global::System.Xml.Serialization.SoapIgnoreAttribute()]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        [global::System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_presenza_turno", "turno")]
        public turno turno1 {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<turno>("EVNODOR.Controls.DAL.Model.FK_presenza_turno", "turno").Value;
            }
            set {
                ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<turno>("EVNODOR.Controls.DAL.Model.FK_presenza_turno", "turno").Value = value;
            }
        }
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.ComponentModel.BrowsableAttribute(false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Data.Objects.DataClasses.EntityReference<turno> turno1Reference {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<turno>("EVNODOR.Controls.DAL.Model.FK_presenza_turno", "turno");
            }
            set {
                if ((value != null)) {
                    ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.InitializeRelatedReference<turno>("EVNODOR.Controls.DAL.Model.FK_presenza_turno", "turno", value);
                }
            }
        }
    }
    #endregion
    
}
