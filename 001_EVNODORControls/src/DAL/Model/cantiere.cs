/*
 * Maps the cantiere entity onto an Entity Framework EntityObject with key id, the scalar columns
 * nome, zona, livello, subledger and rampa, and two single-valued associations to livelli and
 * subledger. Createcantiere sets the two non-nullable values, id and zona, and the rest start at
 * null. Scalar setters store the value and report it to the change tracker. Navigation properties
 * keep no field and go through the relationship manager, so livelli and livelliReference read and
 * write the same related end, as do subledger1 and subledger1Reference.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Work site. zona: 0 Nord, 1 Sud, 2 Generale, 3 Est. Sud, 4 Est. Nord; id -1 is the general site.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="cantiere")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class cantiere : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new cantiere object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        /// <param name="zona">Initial value of the zona property.</param>
        public static cantiere Createcantiere(global::System.Int32 id, global::System.Int32 zona)
        {
            // Only id and zona are parameters because they are the non-nullable columns. nome,
            // livello, subledger and rampa keep their default null until set.
            cantiere cantiere = new cantiere();
            cantiere.id = id;
            cantiere.zona = zona;
            return cantiere;
        }

        #endregion

        #region Primitive Properties
    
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
                // Only the key setter skips equal values, so reassigning the same id raises no
                // Changing or Changed notification.
                if (_id != value)
                {
                    OnidChanging(value);
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                    OnidChanged();
                }
            }
        }
        private global::System.Int32 _id;
        partial void OnidChanging(global::System.Int32 value);
        partial void OnidChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public global::System.String nome
        {
            get
            {
                return _nome;
            }
            set
            {
                // Non-key setters have no equality check. Assigning the current nome again still
                // runs both hooks and reports a change, which can mark the property as modified on
                // a tracked entity.
                OnnomeChanging(value);
                ReportPropertyChanging("nome");
                // The true argument declares the column nullable, so null is stored as is instead
                // of being rejected.
                _nome = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("nome");
                OnnomeChanged();
            }
        }
        private global::System.String _nome;
        partial void OnnomeChanging(global::System.String value);
        partial void OnnomeChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 zona
        {
            get
            {
                return _zona;
            }
            set
            {
                OnzonaChanging(value);
                ReportPropertyChanging("zona");
                // Any int is accepted. The codes listed in the class summary are not checked here,
                // so a value such as 7 is stored unchanged.
                _zona = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("zona");
                OnzonaChanged();
            }
        }
        private global::System.Int32 _zona;
        partial void OnzonaChanging(global::System.Int32 value);
        partial void OnzonaChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Int32> livello
        {
            get
            {
                return _livello;
            }
            set
            {
                OnlivelloChanging(value);
                ReportPropertyChanging("livello");
                // Nullable int: SetValidValue stores null as well as any number.
                _livello = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("livello");
                OnlivelloChanged();
            }
        }
        private Nullable<global::System.Int32> _livello;
        partial void OnlivelloChanging(Nullable<global::System.Int32> value);
        partial void OnlivelloChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Int32> subledger
        {
            get
            {
                return _subledger;
            }
            set
            {
                OnsubledgerChanging(value);
                ReportPropertyChanging("subledger");
                _subledger = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("subledger");
                OnsubledgerChanged();
            }
        }
        private Nullable<global::System.Int32> _subledger;
        partial void OnsubledgerChanging(Nullable<global::System.Int32> value);
        partial void OnsubledgerChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> rampa
        {
            get
            {
                return _rampa;
            }
            set
            {
                OnrampaChanging(value);
                ReportPropertyChanging("rampa");
                // Three states can be stored: true, false and null.
                _rampa = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rampa");
                OnrampaChanged();
            }
        }
        private Nullable<global::System.Boolean> _rampa;
        partial void OnrampaChanging(Nullable<global::System.Boolean> value);
        partial void OnrampaChanged();

        #endregion

        #region Navigation Properties
    
        /// <summary>
        /// Excluded from XML and SOAP serialization. DataMember still includes it in data contract
        /// serialization, where IsReference on the class writes a shared or cyclic reference once
        /// instead of recursing.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_cantiere_livelli", "livelli")]
        public livelli livelli
        {
            get
            {
                // There is no backing field. The value is read from the EntityReference for
                // FK_cantiere_livelli and is null when no related livelli is set or loaded.
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<livelli>("EVNODOR.Controls.DAL.Model.FK_cantiere_livelli", "livelli").Value;
            }
            // Assigning through Value sets the relationship on the shared reference, and assigning
            // null clears it.
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<livelli>("EVNODOR.Controls.DAL.Model.FK_cantiere_livelli", "livelli").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<livelli> livelliReference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<livelli>("EVNODOR.Controls.DAL.Model.FK_cantiere_livelli", "livelli");
            }
            set
            {
                // A null assignment is ignored. A non-null reference is handed to
                // InitializeRelatedReference, which wires an existing EntityReference into this
                // entity's relationship manager, as data contract deserialization of this member
                // requires.
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<livelli>("EVNODOR.Controls.DAL.Model.FK_cantiere_livelli", "livelli", value);
                }
            }
        }
    
        /// <summary>
        /// Named subledger1 because the class already has the scalar property subledger. The
        /// navigation follows FK_cantiere_subledger and shares its related end with
        /// subledger1Reference.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_cantiere_subledger", "subledger")]
        public subledger subledger1
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<subledger>("EVNODOR.Controls.DAL.Model.FK_cantiere_subledger", "subledger").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<subledger>("EVNODOR.Controls.DAL.Model.FK_cantiere_subledger", "subledger").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<subledger> subledger1Reference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<subledger>("EVNODOR.Controls.DAL.Model.FK_cantiere_subledger", "subledger");
            }
            set
            {
                // Same null guard as livelliReference: null leaves the current reference in place.
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<subledger>("EVNODOR.Controls.DAL.Model.FK_cantiere_subledger", "subledger", value);
                }
            }
        }

        #endregion
    }
}
