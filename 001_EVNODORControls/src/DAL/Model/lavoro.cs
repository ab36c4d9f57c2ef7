/*
 * Maps a row of the lavoro table onto an Entity Framework EntityObject with an integer key, a
 * nullable description, two nullable integer columns and five nullable Boolean flags. Beside the
 * cdc column, a cdc1 navigation property resolves the related cdc entity through the FK_lavoro_cdc
 * association in the RelationshipManager. Createlavoro sets only id, and everything else starts
 * null. Each setter runs its partial Changing hook, reports the change, stores the value through
 * StructuralObject.SetValidValue, reports completion and then runs its Changed hook.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Kind of work of a shift report, with the flags that classify its output.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="lavoro")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class lavoro : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new lavoro object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static lavoro Createlavoro(global::System.Int32 id)
        {
            // A new lavoro() leaves every flag null rather than false, so a freshly created lavoro
            // has no classification until its flags are set.
            lavoro lavoro = new lavoro();
            lavoro.id = id;
            return lavoro;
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
                // This is a guarded write. Setting id to 7 when it already holds 7 skips the hooks
                // and notifications, while setting 7 over 8 runs the full sequence.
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
        /// <summary>
        /// These partial methods are declared here without bodies. A partial method with no
        /// implementing declaration does nothing when called, so the setter's behaviour comes only
        /// from the report and store steps unless an implementation is written.
        /// </summary>
        partial void OnidChanging(global::System.Int32 value);
        partial void OnidChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public global::System.String descrizione
        {
            get
            {
                return _descrizione;
            }
            set
            {
                OndescrizioneChanging(value);
                ReportPropertyChanging("descrizione");
                // With true, SetValidValue accepts null for descrizione; with false, a null would
                // raise a ConstraintException.
                _descrizione = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("descrizione");
                OndescrizioneChanged();
            }
        }
        private global::System.String _descrizione;
        partial void OndescrizioneChanging(global::System.String value);
        partial void OndescrizioneChanged();
    
        /// <summary>
        /// cdc here is only an int column. The related cdc entity is reached through cdc1 below,
        /// and this class does not copy between the two.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Int32> cdc
        {
            get
            {
                return _cdc;
            }
            set
            {
                OncdcChanging(value);
                ReportPropertyChanging("cdc");
                _cdc = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("cdc");
                OncdcChanged();
            }
        }
        private Nullable<global::System.Int32> _cdc;
        partial void OncdcChanging(Nullable<global::System.Int32> value);
        partial void OncdcChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Int32> zona
        {
            get
            {
                return _zona;
            }
            set
            {
                OnzonaChanging(value);
                ReportPropertyChanging("zona");
                _zona = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("zona");
                OnzonaChanged();
            }
        }
        private Nullable<global::System.Int32> _zona;
        partial void OnzonaChanging(Nullable<global::System.Int32> value);
        partial void OnzonaChanged();
    
        /// <summary>
        /// Nullable Boolean gives three states: true, false and null. Comparing with == true treats
        /// null as not set, while comparing with != false counts null as set.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> coltivazione
        {
            get
            {
                return _coltivazione;
            }
            set
            {
                OncoltivazioneChanging(value);
                ReportPropertyChanging("coltivazione");
                _coltivazione = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("coltivazione");
                OncoltivazioneChanged();
            }
        }
        private Nullable<global::System.Boolean> _coltivazione;
        partial void OncoltivazioneChanging(Nullable<global::System.Boolean> value);
        partial void OncoltivazioneChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> ripiena
        {
            get
            {
                return _ripiena;
            }
            set
            {
                // Like every non-key setter, ripiena has no equality check, so writing the same
                // flag twice still raises two sets of change reports.
                OnripienaChanging(value);
                ReportPropertyChanging("ripiena");
                _ripiena = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ripiena");
                OnripienaChanged();
            }
        }
        private Nullable<global::System.Boolean> _ripiena;
        partial void OnripienaChanging(Nullable<global::System.Boolean> value);
        partial void OnripienaChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> battuti
        {
            get
            {
                return _battuti;
            }
            set
            {
                OnbattutiChanging(value);
                ReportPropertyChanging("battuti");
                _battuti = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("battuti");
                OnbattutiChanged();
            }
        }
        private Nullable<global::System.Boolean> _battuti;
        partial void OnbattutiChanging(Nullable<global::System.Boolean> value);
        partial void OnbattutiChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> rampe
        {
            get
            {
                return _rampe;
            }
            set
            {
                OnrampeChanging(value);
                ReportPropertyChanging("rampe");
                _rampe = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rampe");
                OnrampeChanged();
            }
        }
        private Nullable<global::System.Boolean> _rampe;
        partial void OnrampeChanging(Nullable<global::System.Boolean> value);
        partial void OnrampeChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> esplorazione
        {
            get
            {
                return _esplorazione;
            }
            set
            {
                // esplorazione is the last of the five flags and follows the same three-state
                // rule: null, false and true are each stored and reported as distinct values.
                OnesplorazioneChanging(value);
                ReportPropertyChanging("esplorazione");
                _esplorazione = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("esplorazione");
                OnesplorazioneChanged();
            }
        }
        private Nullable<global::System.Boolean> _esplorazione;
        partial void OnesplorazioneChanging(Nullable<global::System.Boolean> value);
        partial void OnesplorazioneChanged();

        #endregion

        #region Navigation Properties
    
        /// <summary>
        /// The XML and SOAP serializers skip this navigation property. Data contract serialization
        /// still writes it, and IsReference on the class keeps shared cdc instances as one
        /// reference.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_lavoro_cdc", "cdc")]
        public cdc cdc1
        {
            get
            {
                // This reads the current end of FK_lavoro_cdc. It returns null when no cdc is
                // attached or loaded, and setting it to null removes the link.
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cdc>("EVNODOR.Controls.DAL.Model.FK_lavoro_cdc", "cdc").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cdc>("EVNODOR.Controls.DAL.Model.FK_lavoro_cdc", "cdc").Value = value;
            }
        }
        /// <summary>
        /// The EntityReference exposes Load and IsLoaded for loading cdc explicitly, and
        /// BrowsableAttribute(false) keeps it out of property grids.
        /// </summary>
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<cdc> cdc1Reference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cdc>("EVNODOR.Controls.DAL.Model.FK_lavoro_cdc", "cdc");
            }
            set
            {
                // Null is ignored. A non-null reference, such as one produced by data contract
                // deserialization of this member, is attached through InitializeRelatedReference.
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<cdc>("EVNODOR.Controls.DAL.Model.FK_lavoro_cdc", "cdc", value);
                }
            }
        }

        #endregion
    }
}
