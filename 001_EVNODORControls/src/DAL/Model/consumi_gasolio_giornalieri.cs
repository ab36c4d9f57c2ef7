/*
 * Maps the consumi_gasolio_giornalieri entity onto an Entity Framework EntityObject with the
 * single key property id. Createconsumi_gasolio_giornalieri fills in id on a new, detached
 * instance.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Daily share of the diesel consumption.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="consumi_gasolio_giornalieri")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class consumi_gasolio_giornalieri : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new consumi_gasolio_giornalieri object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static consumi_gasolio_giornalieri Createconsumi_gasolio_giornalieri(global::System.Int32 id)
        {
            // The instance is not attached to any context, so it is not saved until the caller
            // adds it.
            consumi_gasolio_giornalieri consumi_gasolio_giornalieri = new consumi_gasolio_giornalieri();
            consumi_gasolio_giornalieri.id = id;
            return consumi_gasolio_giornalieri;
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
                // Reassigning the current id is a no-op. A different value runs OnidChanging, the
                // tracker notifications and OnidChanged in that order.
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

        #endregion
    }
}
