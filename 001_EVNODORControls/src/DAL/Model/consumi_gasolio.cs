/*
 * Maps the consumi_gasolio entity onto an Entity Framework EntityObject whose one property here is
 * the key id. The factory creates a detached object with id set, and saving it needs a context.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Diesel delivered over a period.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="consumi_gasolio")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class consumi_gasolio : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new consumi_gasolio object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static consumi_gasolio Createconsumi_gasolio(global::System.Int32 id)
        {
            consumi_gasolio consumi_gasolio = new consumi_gasolio();
            consumi_gasolio.id = id;
            return consumi_gasolio;
        }

        #endregion

        #region Primitive Properties
    
        /// <summary>
        /// The entity key. IsReference on the class makes data contract serialization write an
        /// instance referenced twice only once.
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
                // Same-value assignments stop here, so only a real change of id reaches the
                // Changing and Changed hooks and the tracker.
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
