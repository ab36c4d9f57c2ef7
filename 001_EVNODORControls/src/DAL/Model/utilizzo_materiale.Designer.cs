#pragma warning disable 1591

namespace EVNODOR.Controls.DAL.Model {
    /// <summary>
    /// No Metadata Documentation available.
    /// </summary>
    [global::System.Serializable()]
    [global::System.Data.Objects.DataClasses.EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="utilizzo_materiale")]
    [global::System.Runtime.Serialization.DataContractAttribute(IsReference=true)]
    public class utilizzo_materiale : global::System.Data.Objects.DataClasses.EntityObject {
        #region Factory Method
        
        /// <summary>
        /// Create a new utilizzo_materiale object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static utilizzo_materiale Createutilizzo_materiale(int id) {
            utilizzo_materiale utilizzo_materiale = new utilizzo_materiale();
            utilizzo_materiale.id = id;
            return utilizzo_materiale;
        }

        #endregion

        #region Primitive Properties
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public int id {
            get {
                return ((int)(_id));
            }
            set {
                if (_id != value) {
                    ReportPropertyChanging("id");
                    _id = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }
        private int _id;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<int> rapportino {
            get {
                return _rapportino;
            }
            set {
                ReportPropertyChanging("rapportino");
                _rapportino = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rapportino");
            }
        }
        private global::System.Nullable<int> _rapportino;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<int> materiale {
            get {
                return _materiale;
            }
            set {
                ReportPropertyChanging("materiale");
                _materiale = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("materiale");
            }
        }
        private global::System.Nullable<int> _materiale;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<double> quantita {
            get {
                return _quantita;
            }
            set {
                ReportPropertyChanging("quantita");
                _quantita = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("quantita");
            }
        }
        private global::System.Nullable<double> _quantita;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<int> idRipiena {
            get {
                return _idRipiena;
            }
            set {
                ReportPropertyChanging("idRipiena");
                _idRipiena = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("idRipiena");
            }
        }
        private global::System.Nullable<int> _idRipiena;

        #endregion

        #region Navigation Properties
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        [global::System.Xml.Serialization.SoapIgnoreAttribute()]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        [global::System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_utilizzo_materiale_materiale", "materiale")]
        public EVNODOR.Controls.DAL.Model.materiale materiale1 {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<EVNODOR.Controls.DAL.Model.materiale>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_materiale", "materiale").Value;
            }
            set {
                ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<EVNODOR.Controls.DAL.Model.materiale>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_materiale", "materiale").Value = value;
            }
        }
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.ComponentModel.BrowsableAttribute(false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Data.Objects.DataClasses.EntityReference<EVNODOR.Controls.DAL.Model.materiale> materiale1Reference {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<EVNODOR.Controls.DAL.Model.materiale>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_materiale", "materiale");
            }
            set {
                if ((value != null)) {
                    ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.InitializeRelatedReference<EVNODOR.Controls.DAL.Model.materiale>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_materiale", "materiale", value);
                }
            }
        }
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        [global::System.Xml.Serialization.SoapIgnoreAttribute()]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        [global::System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_utilizzo_materiale_rapportino", "rapportino")]
        public EVNODOR.Controls.DAL.Model.rapportino rapportino1 {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<EVNODOR.Controls.DAL.Model.rapportino>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_rapportino", "rapportino").Value;
            }
            set {
                ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<EVNODOR.Controls.DAL.Model.rapportino>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_rapportino", "rapportino").Value = value;
            }
        }
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.ComponentModel.BrowsableAttribute(false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Data.Objects.DataClasses.EntityReference<EVNODOR.Controls.DAL.Model.rapportino> rapportino1Reference {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<EVNODOR.Controls.DAL.Model.rapportino>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_rapportino", "rapportino");
            }
            set {
                if ((value != null)) {
                    ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.InitializeRelatedReference<EVNODOR.Controls.DAL.Model.rapportino>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_rapportino", "rapportino", value);
                }
            }
        }
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        [global::System.Xml.Serialization.SoapIgnoreAttribute()]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        [global::System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_utilizzo_materiale_ripiena", "ripiena")]
        public EVNODOR.Controls.DAL.Model.ripiena ripiena {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<EVNODOR.Controls.DAL.Model.ripiena>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_ripiena", "ripiena").Value;
            }
            set {
                ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<EVNODOR.Controls.DAL.Model.ripiena>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_ripiena", "ripiena").Value = value;
            }
        }
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.ComponentModel.BrowsableAttribute(false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Data.Objects.DataClasses.EntityReference<EVNODOR.Controls.DAL.Model.ripiena> ripienaReference {
            get {
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.GetRelatedReference<EVNODOR.Controls.DAL.Model.ripiena>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_ripiena", "ripiena");
            }
            set {
                if ((value != null)) {
                    ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)(this)).RelationshipManager.InitializeRelatedReference<EVNODOR.Controls.DAL.Model.ripiena>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_ripiena", "ripiena", value);
                }
            }
        }

        #endregion

    }
}
#pragma warning restore 1591
