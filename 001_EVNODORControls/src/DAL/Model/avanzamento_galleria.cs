/*
 * Defines an Entity Framework entity for a measured advance over a date interval, with a nullable
 * link to a cantiere row. All four data columns are nullable, so the factory needs only Id.
 * Setters follow the same hook, notify, validate, notify and hook order. A scalar FK_Cantiere
 * column and a cantiere navigation property describe the same link. The navigation property
 * reaches the related row through the RelationshipManager, and its EntityReference companion
 * supports explicit loading and rebinding.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Metres of gallery advance of one site over the period Dal-Al. Id is set by the database.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="avanzamento_galleria")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class avanzamento_galleria : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new avanzamento_galleria object.
        /// </summary>
        /// <param name="Id">Initial value of the Id property.</param>
        public static avanzamento_galleria Createavanzamento_galleria(global::System.Int32 Id)
        {
            avanzamento_galleria avanzamento_galleria = new avanzamento_galleria();
            // Dal, Al, FK_Cantiere and Metri are left null, and Id 0 is skipped by the key guard.
            avanzamento_galleria.Id = Id;
            return avanzamento_galleria;
        }

        #endregion

        #region Primitive Properties
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 Id
        {
            get
            {
                return _Id;
            }
            set
            {
                // Assigning the key it already has does nothing, so no key-change notification
                // reaches the tracker.
                if (_Id != value)
                {
                    OnIdChanging(value);
                    ReportPropertyChanging("Id");
                    _Id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("Id");
                    OnIdChanged();
                }
            }
        }
        private global::System.Int32 _Id;
        partial void OnIdChanging(global::System.Int32 value);
        partial void OnIdChanged();
    
        /// <summary>
        /// Dal and Al are independent nullable dates, and nothing checks their order. For example,
        /// Dal after Al is stored as given, and either can be null.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.DateTime> Dal
        {
            get
            {
                return _Dal;
            }
            set
            {
                OnDalChanging(value);
                ReportPropertyChanging("Dal");
                _Dal = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Dal");
                OnDalChanged();
            }
        }
        private Nullable<global::System.DateTime> _Dal;
        partial void OnDalChanging(Nullable<global::System.DateTime> value);
        partial void OnDalChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.DateTime> Al
        {
            get
            {
                return _Al;
            }
            set
            {
                OnAlChanging(value);
                ReportPropertyChanging("Al");
                _Al = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Al");
                OnAlChanged();
            }
        }
        private Nullable<global::System.DateTime> _Al;
        partial void OnAlChanging(Nullable<global::System.DateTime> value);
        partial void OnAlChanged();
    
        /// <summary>
        /// Setting this int does not update the cantiere navigation property below, and setting
        /// cantiere does not write this field here.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Int32> FK_Cantiere
        {
            get
            {
                return _FK_Cantiere;
            }
            set
            {
                OnFK_CantiereChanging(value);
                ReportPropertyChanging("FK_Cantiere");
                _FK_Cantiere = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("FK_Cantiere");
                OnFK_CantiereChanged();
            }
        }
        private Nullable<global::System.Int32> _FK_Cantiere;
        partial void OnFK_CantiereChanging(Nullable<global::System.Int32> value);
        partial void OnFK_CantiereChanged();
    
        /// <summary>
        /// Stored as a nullable double with no sign or range check, so a fractional value such as
        /// 12.5 or a negative number is kept unchanged.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> Metri
        {
            get
            {
                return _Metri;
            }
            set
            {
                OnMetriChanging(value);
                ReportPropertyChanging("Metri");
                _Metri = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Metri");
                OnMetriChanged();
            }
        }
        private Nullable<global::System.Double> _Metri;
        partial void OnMetriChanging(Nullable<global::System.Double> value);
        partial void OnMetriChanged();

        #endregion

        #region Navigation Properties
    
        /// <summary>
        /// The cantiere row currently held by the relationship, or null if none is attached. It is
        /// excluded from XML and SOAP serialization but included by the DataContract serializer.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_avanzamento_galleria_cantiere", "cantiere")]
        public cantiere cantiere
        {
            get
            {
                // The relationship and role names must match the model's association exactly. A
                // mismatch surfaces only when this getter runs.
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cantiere>("EVNODOR.Controls.DAL.Model.FK_avanzamento_galleria_cantiere", "cantiere").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cantiere>("EVNODOR.Controls.DAL.Model.FK_avanzamento_galleria_cantiere", "cantiere").Value = value;
            }
        }
        /// <summary>
        /// This exposes the EntityReference itself, so callers can Load the related cantiere
        /// explicitly or inspect whether it is loaded. Assigning null is ignored; any other value
        /// is bound to this relationship by InitializeRelatedReference.
        /// </summary>
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<cantiere> cantiereReference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cantiere>("EVNODOR.Controls.DAL.Model.FK_avanzamento_galleria_cantiere", "cantiere");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<cantiere>("EVNODOR.Controls.DAL.Model.FK_avanzamento_galleria_cantiere", "cantiere", value);
                }
            }
        }

        #endregion
    }
}
