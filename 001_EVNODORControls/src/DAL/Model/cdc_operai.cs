/*
 * Maps the cdc_operai entity onto an Entity Framework EntityObject keyed by id, with scalar
 * matricola, rapportino and ore. It is also related to operaio and rapportino through
 * FK_cdc_operai_operaio and FK_cdc_operai_rapportino. Createcdc_operai takes all four non-nullable
 * values at once. The navigation properties keep no fields and read and write their related ends
 * through the relationship manager. Setters report each change to the change tracker, and only the
 * key setter skips an unchanged value.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Hours of one worker (matricola) on one shift report.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="cdc_operai")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class cdc_operai : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new cdc_operai object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        /// <param name="matricola">Initial value of the matricola property.</param>
        /// <param name="rapportino">Initial value of the rapportino property.</param>
        /// <param name="ore">Initial value of the ore property.</param>
        public static cdc_operai Createcdc_operai(global::System.Int32 id, global::System.String matricola, global::System.Int32 rapportino, global::System.Double ore)
        {
            // All four members are parameters because none is nullable. A null matricola makes its
            // setter throw here, during construction.
            cdc_operai cdc_operai = new cdc_operai();
            cdc_operai.id = id;
            cdc_operai.matricola = matricola;
            cdc_operai.rapportino = rapportino;
            cdc_operai.ore = ore;
            return cdc_operai;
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
                // Reassigning the current id returns early without any notification.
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
        public global::System.String matricola
        {
            get
            {
                return _matricola;
            }
            set
            {
                // Fires on every assignment, the same value included, since non-key members have
                // no equality guard.
                OnmatricolaChanging(value);
                ReportPropertyChanging("matricola");
                // The false argument marks the column non-nullable. Assigning null makes
                // SetValidValue throw a ConstraintException before the store, so _matricola keeps
                // its old value.
                _matricola = StructuralObject.SetValidValue(value, false);
                ReportPropertyChanged("matricola");
                OnmatricolaChanged();
            }
        }
        private global::System.String _matricola;
        partial void OnmatricolaChanging(global::System.String value);
        partial void OnmatricolaChanged();
    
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
                // Plain int: any value is stored, and no check is made here that a matching
                // rapportino exists.
                _rapportino = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rapportino");
                OnrapportinoChanged();
            }
        }
        private global::System.Int32 _rapportino;
        partial void OnrapportinoChanging(global::System.Int32 value);
        partial void OnrapportinoChanged();
    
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
                // Doubles pass through SetValidValue unchanged, so fractional hours such as 7.5
                // are kept exactly. Zero and negative values are not rejected here.
                _ore = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ore");
                OnoreChanged();
            }
        }
        private global::System.Double _ore;
        partial void OnoreChanging(global::System.Double value);
        partial void OnoreChanged();

        #endregion

        #region Navigation Properties
    
        /// <summary>
        /// Hidden from XML and SOAP serialization, but DataMember keeps it in data contract output.
        /// The getter reads the Value of the shared EntityReference, which is null when no operaio
        /// is related or loaded.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_cdc_operai_operaio", "operaio")]
        public operaio operaio
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_cdc_operai_operaio", "operaio").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_cdc_operai_operaio", "operaio").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<operaio> operaioReference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_cdc_operai_operaio", "operaio");
            }
            set
            {
                // Null is ignored. A non-null EntityReference is installed through
                // InitializeRelatedReference, the path data contract deserialization takes for
                // this member.
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_cdc_operai_operaio", "operaio", value);
                }
            }
        }
    
        /// <summary>
        /// Called rapportino1 because the scalar property rapportino already holds that name. It
        /// navigates FK_cdc_operai_rapportino.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_cdc_operai_rapportino", "rapportino")]
        public rapportino rapportino1
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_cdc_operai_rapportino", "rapportino").Value;
            }
            // Assigning an entity relates it, and assigning null clears the relationship.
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_cdc_operai_rapportino", "rapportino").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<rapportino> rapportino1Reference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_cdc_operai_rapportino", "rapportino");
            }
            set
            {
                // Same null guard as operaioReference: null leaves the current reference in place.
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_cdc_operai_rapportino", "rapportino", value);
                }
            }
        }

        #endregion
    }
}
