/*
 * Defines the Entity Framework entity for a ripiena row, built the same way as rapportino: scalar
 * properties keep private backing fields and report writes to change tracking, and navigation
 * properties fetch their related ends from the RelationshipManager by association and role name. A
 * ripiena links to one rapportino through FK_ripiena_rapportino and to one macchine through
 * FK_ripiena_macchine, and has a utilizzo_materiale collection. Createripiena sets all five
 * scalars at once, and since all of them are non-nullable value types, no null check applies to
 * any of them.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// IsReference=true on the data contract lets a ripiena and its rapportino1 parent, which lists
    /// it again in its ripiena collection, be serialized without looping.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="ripiena")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class ripiena : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new ripiena object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        /// <param name="rapportino">Initial value of the rapportino property.</param>
        /// <param name="mezzo">Initial value of the mezzo property.</param>
        /// <param name="ore">Initial value of the ore property.</param>
        /// <param name="viaggi">Initial value of the viaggi property.</param>
        public static ripiena Createripiena(global::System.Int32 id, global::System.Int32 rapportino, global::System.Int32 mezzo, global::System.Double ore, global::System.Int32 viaggi)
        {
            // For example, Createripiena(0, 5, 3, 2.5, 4) gives id 0, rapportino 5, mezzo 3, ore
            // 2.5 and viaggi 4, while macchine and rapportino1 stay unset until assigned or
            // loaded.
            ripiena ripiena = new ripiena();
            ripiena.id = id;
            ripiena.rapportino = rapportino;
            ripiena.mezzo = mezzo;
            ripiena.ore = ore;
            ripiena.viaggi = viaggi;
            return ripiena;
        }

        #endregion

        #region Primitive Properties
    
        /// <summary>
        /// id is the entity key; its setter is the only one in this class that skips change
        /// reporting when the same value is assigned again.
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
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }
        private global::System.Int32 _id;
    
        /// <summary>
        /// The integer rapportino is a separate member from the rapportino1 navigation property; in
        /// the shown code changing one does not update the other.
        /// </summary>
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
                ReportPropertyChanging("rapportino");
                _rapportino = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rapportino");
            }
        }
        private global::System.Int32 _rapportino;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 mezzo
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
        private global::System.Int32 _mezzo;
    
        /// <summary>
        /// ore is a double and viaggi an int; neither setter checks for zero or negative values, so
        /// any number is stored and reported as given.
        /// </summary>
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
                ReportPropertyChanging("ore");
                _ore = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ore");
            }
        }
        private global::System.Double _ore;
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 viaggi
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
        private global::System.Int32 _viaggi;

        #endregion


        #region Navigation Properties
    
        /// <summary>
        /// macchine resolves the single related entity at the macchine role of FK_ripiena_macchine.
        /// The getter gives null when none is present, and the setter, null included, changes the
        /// relationship.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_ripiena_macchine", "macchine")]
        public macchine macchine
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<macchine>("EVNODOR.Controls.DAL.Model.FK_ripiena_macchine", "macchine").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<macchine>("EVNODOR.Controls.DAL.Model.FK_ripiena_macchine", "macchine").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<macchine> macchineReference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<macchine>("EVNODOR.Controls.DAL.Model.FK_ripiena_macchine", "macchine");
            }
            set
            {
                // Null is ignored here, so assigning null to macchineReference never clears the
                // relationship; only assigning null to macchine itself reaches the link.
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<macchine>("EVNODOR.Controls.DAL.Model.FK_ripiena_macchine", "macchine", value);
                }
            }
        }
    
        /// <summary>
        /// rapportino1 is the other end of the association that rapportino.ripiena uses, so adding
        /// this ripiena to a rapportino's ripiena collection and setting rapportino1 describe the
        /// same link.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_ripiena_rapportino", "rapportino")]
        public rapportino rapportino1
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_ripiena_rapportino", "rapportino").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_ripiena_rapportino", "rapportino").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<rapportino> rapportino1Reference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_ripiena_rapportino", "rapportino");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_ripiena_rapportino", "rapportino", value);
                }
            }
        }
    
        /// <summary>
        /// Items here belong through FK_utilizzo_materiale_ripiena, an association separate from
        /// the one rapportino uses for its own utilizzo_materiale collection.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_utilizzo_materiale_ripiena", "utilizzo_materiale")]
        public EntityCollection<utilizzo_materiale> utilizzo_materiale
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<utilizzo_materiale>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_ripiena", "utilizzo_materiale");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<utilizzo_materiale>("EVNODOR.Controls.DAL.Model.FK_utilizzo_materiale_ripiena", "utilizzo_materiale", value);
                }
            }
        }

        #endregion

    }
}
