/*
 * Maps the consumi_materiali_giornalieri entity onto an Entity Framework EntityObject keyed by id.
 * The factory sets that key on a detached instance, and every change to it is reported to the
 * change tracker.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Daily share of the material consumption.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="consumi_materiali_giornalieri")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class consumi_materiali_giornalieri : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new consumi_materiali_giornalieri object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static consumi_materiali_giornalieri Createconsumi_materiali_giornalieri(global::System.Int32 id)
        {
            // Only id is set. The instance belongs to no context until the caller adds it.
            consumi_materiali_giornalieri consumi_materiali_giornalieri = new consumi_materiali_giornalieri();
            consumi_materiali_giornalieri.id = id;
            return consumi_materiali_giornalieri;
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
                // The guard means an assignment of the value already held neither calls the
                // partial hooks nor reports a change to the tracker.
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
