/*
 * Defines an Entity Framework entity, metri_esplorazione, with four required scalar values (Id as
 * entity key, Data, Turno, Metri) and one reference to a turno entity through the
 * FK_metri_esplorazione_turno relationship. Each scalar setter wraps its field write between
 * ReportPropertyChanging and ReportPropertyChanged, so the ObjectContext change tracker sees the
 * old and the new value. The two navigation properties hold no field of their own. Both go through
 * the relationship manager that EntityObject supplies, so reads and writes reflect whatever the
 * context has loaded or attached. DataContract with IsReference=true lets the serializer keep
 * shared references and cycles between entities.
 */
namespace EVNODOR.Controls.DAL.Model
{
    #region Entities
    
    /// <summary>
    /// No Metadata Documentation available.
    /// </summary>
    [global::System.Data.Objects.DataClasses.EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="metri_esplorazione")]
    [global::System.Runtime.Serialization.DataContractAttribute(IsReference=true)]
    [global::System.Serializable()]
    public class metri_esplorazione : global::System.Data.Objects.DataClasses.EntityObject
    {
        #region Factory Method
        
        /// <summary>
        /// Create a new metri_esplorazione object.
        /// </summary>
        /// <param name="id">Initial value of the Id property.</param>
        /// <param name="data">Initial value of the Data property.</param>
        /// <param name="turno">Initial value of the Turno property.</param>
        /// <param name="metri">Initial value of the Metri property.</param>
        public static metri_esplorazione Createmetri_esplorazione(global::System.Int32 id, global::System.DateTime data, global::System.Int32 turno, global::System.Double metri)
        {
            // The assignments below go through the property setters, so the change notifications
            // fire even on this new, unattached object. Setting Turno here as an int does not
            // populate turno1.
            metri_esplorazione metri_esplorazione = new metri_esplorazione();
            metri_esplorazione.Id = id;
            metri_esplorazione.Data = data;
            metri_esplorazione.Turno = turno;
            metri_esplorazione.Metri = metri;
            return metri_esplorazione;
        }
        
        #endregion
        #region Primitive Properties
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Int32 Id
        {
            get
            {
                return _Id;
            }
            set
            {
                // Only Id skips the notifications when the value is unchanged. For example,
                // assigning 5 to an entity whose Id is already 5 raises no events and marks
                // nothing modified, while the other setters report every assignment.
                if (_Id != value)
                {
                    ReportPropertyChanging("Id");
                    // For a non-nullable value type, SetValidValue hands the value back as it is,
                    // so the call adds no check here.
                    _Id = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("Id");
                }
            }
        }
        private global::System.Int32 _Id;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.DateTime Data
        {
            get
            {
                return _Data;
            }
            set
            {
                // There is no equality check, so writing the same date again still reports a
                // change and can mark the property modified.
                ReportPropertyChanging("Data");
                _Data = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Data");
            }
        }
        private global::System.DateTime _Data;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Int32 Turno
        {
            get
            {
                return _Turno;
            }
            set
            {
                ReportPropertyChanging("Turno");
                _Turno = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Turno");
            }
        }
        private global::System.Int32 _Turno;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Double Metri
        {
            get
            {
                return _Metri;
            }
            set
            {
                ReportPropertyChanging("Metri");
                // A double passes through SetValidValue unchecked, so NaN or infinity is stored as
                // given.
                _Metri = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Metri");
            }
        }
        private global::System.Double _Metri;

        #endregion

        #region Navigation Properties

        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        [global::System.Xml.Serialization.SoapIgnoreAttribute()]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        [global::System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_metri_esplorazione_turno", "turno")]
        public turno turno1
        {
            get
            {
                // Value is null when no turno is related to this entity or the related end is not
                // loaded.
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<turno>("EVNODOR.Controls.DAL.Model.FK_metri_esplorazione_turno", "turno").Value;
            }
            set
            {
                ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<turno>("EVNODOR.Controls.DAL.Model.FK_metri_esplorazione_turno", "turno").Value = value;
            }
        }
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.ComponentModel.BrowsableAttribute(false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Data.Objects.DataClasses.EntityReference<turno> turno1Reference
        {
            get
            {
                // Returns the EntityReference itself, which exposes Load, IsLoaded and EntityKey
                // for explicit loading, or for setting the relationship by key without fetching
                // the turno.
                return ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<turno>("EVNODOR.Controls.DAL.Model.FK_metri_esplorazione_turno", "turno");
            }
            set
            {
                // A null assignment is ignored and leaves the existing reference in place. A
                // non-null value goes to InitializeRelatedReference, and the DataMember attribute
                // lets deserialization reach this setter.
                if ((value != null))
                {
                    ((global::System.Data.Objects.DataClasses.IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<turno>("EVNODOR.Controls.DAL.Model.FK_metri_esplorazione_turno", "turno", value);
                }
            }
        }

        #endregion
    }

    #endregion
}
