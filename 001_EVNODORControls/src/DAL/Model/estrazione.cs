/*
 * Maps a row of the estrazione table onto an Entity Framework EntityObject that has four required
 * columns (the key, rapportino, ore and tonnellateBenna) and six nullable ones. Createestrazione
 * fills exactly the required columns, so a new row holds nulls only where the model allows them.
 * Two navigation properties reach related entities through the entity's RelationshipManager, using
 * the FK_estrazione_macchine and FK_estrazione_rapportino associations. Every setter follows the
 * same sequence: hook, report, store, report, hook.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Buckets loaded by one loader (pala) on a shift report, per quality; tonnellateBenna is tonnes per bucket.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="estrazione")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class estrazione : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new estrazione object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        /// <param name="rapportino">Initial value of the rapportino property.</param>
        /// <param name="ore">Initial value of the ore property.</param>
        /// <param name="tonnellateBenna">Initial value of the tonnellateBenna property.</param>
        public static estrazione Createestrazione(global::System.Int32 id, global::System.Int32 rapportino, global::System.Double ore, global::System.Double tonnellateBenna)
        {
            // On construction, doubles default to 0.0 and nullable fields to null, so every field
            // not assigned below starts as null.
            estrazione estrazione = new estrazione();
            estrazione.id = id;
            estrazione.rapportino = rapportino;
            estrazione.ore = ore;
            estrazione.tonnellateBenna = tonnellateBenna;
            return estrazione;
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
                // Only the key setter compares before writing. A write of the same id raises
                // nothing, whereas the setters below report a change on every assignment, even
                // when the value is already held.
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
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 rapportino
        {
            get
            {
                return _rapportino;
            }
            set
            {
                OnrapportinoChanging(value);
                ReportPropertyChanging("rapportino");
                // rapportino is a non-nullable int, so a row holds 0 here until the factory or a
                // setter assigns a value.
                _rapportino = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rapportino");
                OnrapportinoChanged();
            }
        }
        private global::System.Int32 _rapportino;
        partial void OnrapportinoChanging(global::System.Int32 value);
        partial void OnrapportinoChanged();
    
        /// <summary>
        /// pala is a Nullable&lt;Int32&gt; with IsNullable=true, so a row may have no value here.
        /// Code that reads it must check HasValue or call GetValueOrDefault before using the
        /// number.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Int32> pala
        {
            get
            {
                return _pala;
            }
            set
            {
                OnpalaChanging(value);
                ReportPropertyChanging("pala");
                _pala = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("pala");
                OnpalaChanged();
            }
        }
        private Nullable<global::System.Int32> _pala;
        partial void OnpalaChanging(Nullable<global::System.Int32> value);
        partial void OnpalaChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Double ore
        {
            get
            {
                return _ore;
            }
            set
            {
                OnoreChanging(value);
                ReportPropertyChanging("ore");
                // ore is a plain double with IsNullable=false. SetValidValue returns value types
                // as given, so negative or NaN values are stored without complaint.
                _ore = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ore");
                OnoreChanged();
            }
        }
        private global::System.Double _ore;
        partial void OnoreChanging(global::System.Double value);
        partial void OnoreChanged();
    
        /// <summary>
        /// bianco, grigio, doc, sterile and sterile_talcoso share one shape: a nullable double with
        /// its own pair of hooks. For each of them, null and 0.0 are different states.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> bianco
        {
            get
            {
                return _bianco;
            }
            set
            {
                OnbiancoChanging(value);
                ReportPropertyChanging("bianco");
                _bianco = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("bianco");
                OnbiancoChanged();
            }
        }
        private Nullable<global::System.Double> _bianco;
        partial void OnbiancoChanging(Nullable<global::System.Double> value);
        partial void OnbiancoChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> grigio
        {
            get
            {
                return _grigio;
            }
            set
            {
                OngrigioChanging(value);
                ReportPropertyChanging("grigio");
                _grigio = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("grigio");
                OngrigioChanged();
            }
        }
        private Nullable<global::System.Double> _grigio;
        partial void OngrigioChanging(Nullable<global::System.Double> value);
        partial void OngrigioChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> doc
        {
            get
            {
                return _doc;
            }
            set
            {
                OndocChanging(value);
                ReportPropertyChanging("doc");
                _doc = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("doc");
                OndocChanged();
            }
        }
        private Nullable<global::System.Double> _doc;
        partial void OndocChanging(Nullable<global::System.Double> value);
        partial void OndocChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> sterile
        {
            get
            {
                return _sterile;
            }
            set
            {
                OnsterileChanging(value);
                ReportPropertyChanging("sterile");
                _sterile = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("sterile");
                OnsterileChanged();
            }
        }
        private Nullable<global::System.Double> _sterile;
        partial void OnsterileChanging(Nullable<global::System.Double> value);
        partial void OnsterileChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> sterile_talcoso
        {
            get
            {
                return _sterile_talcoso;
            }
            set
            {
                // The hook names keep the underscore from the column name, so an implementation
                // must be declared as Onsterile_talcosoChanging to match this call.
                Onsterile_talcosoChanging(value);
                ReportPropertyChanging("sterile_talcoso");
                _sterile_talcoso = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("sterile_talcoso");
                Onsterile_talcosoChanged();
            }
        }
        private Nullable<global::System.Double> _sterile_talcoso;
        partial void Onsterile_talcosoChanging(Nullable<global::System.Double> value);
        partial void Onsterile_talcosoChanged();
    
        /// <summary>
        /// tonnellateBenna is required and stored on each row, so its value does not follow the
        /// linked macchine's tonnellate. Nothing in this class copies between the two.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Double tonnellateBenna
        {
            get
            {
                return _tonnellateBenna;
            }
            set
            {
                OntonnellateBennaChanging(value);
                ReportPropertyChanging("tonnellateBenna");
                _tonnellateBenna = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("tonnellateBenna");
                OntonnellateBennaChanged();
            }
        }
        private global::System.Double _tonnellateBenna;
        partial void OntonnellateBennaChanging(global::System.Double value);
        partial void OntonnellateBennaChanged();

        #endregion

        #region Navigation Properties
    
        /// <summary>
        /// XmlIgnore and SoapIgnore keep the XML and SOAP serializers from walking into the related
        /// entity. DataMember still includes it in data contract serialization, where
        /// IsReference=true on the class preserves shared references and cycles.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_estrazione_macchine", "macchine")]
        public macchine macchine
        {
            get
            {
                // Value is whatever the EntityReference currently holds. It is null when no
                // related macchine is attached or loaded, so callers must check it before use.
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<macchine>("EVNODOR.Controls.DAL.Model.FK_estrazione_macchine", "macchine").Value;
            }
            // Assigning a macchine links it through the association, and assigning null clears the
            // related end.
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<macchine>("EVNODOR.Controls.DAL.Model.FK_estrazione_macchine", "macchine").Value = value;
            }
        }
        /// <summary>
        /// BrowsableAttribute(false) hides this property from designers and property grids. The
        /// returned reference exposes Load and IsLoaded for explicit loading.
        /// </summary>
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<macchine> macchineReference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<macchine>("EVNODOR.Controls.DAL.Model.FK_estrazione_macchine", "macchine");
            }
            set
            {
                // A null assignment is ignored and the existing reference stays. A non-null one,
                // such as one produced when this DataMember is deserialized, is attached through
                // InitializeRelatedReference.
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<macchine>("EVNODOR.Controls.DAL.Model.FK_estrazione_macchine", "macchine", value);
                }
            }
        }
    
        /// <summary>
        /// A member named rapportino already exists as the int column, so the navigation to the
        /// rapportino entity carries the 1 suffix, while the role string stays rapportino.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_estrazione_rapportino", "rapportino")]
        public rapportino rapportino1
        {
            get
            {
                // The relationship name and role strings must match the association in the model,
                // the same pair that the attribute above names. A mismatch only shows up at
                // runtime, when this getter runs.
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_estrazione_rapportino", "rapportino").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_estrazione_rapportino", "rapportino").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<rapportino> rapportino1Reference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_estrazione_rapportino", "rapportino");
            }
            set
            {
                // The same null rule applies as for macchineReference: a null assignment leaves
                // the current reference untouched.
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_estrazione_rapportino", "rapportino", value);
                }
            }
        }

        #endregion
    }
}
