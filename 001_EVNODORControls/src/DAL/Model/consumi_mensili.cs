/*
 * Maps the consumi_mensili entity onto an Entity Framework EntityObject with the key property id.
 * Createconsumi_mensili returns a detached instance with that key set, ready to be added to a
 * context.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Material consumption entered as a total over a period.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="consumi_mensili")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class consumi_mensili : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new consumi_mensili object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static consumi_mensili Createconsumi_mensili(global::System.Int32 id)
        {
            consumi_mensili consumi_mensili = new consumi_mensili();
            consumi_mensili.id = id;
            return consumi_mensili;
        }

        #endregion

        #region Primitive Properties
    
        /// <summary>
        /// Non-nullable key, so SetValidValue passes every int through unchanged.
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
                // An equal value returns early. Otherwise ReportPropertyChanging runs before the
                // store and ReportPropertyChanged after it, between the two partial hooks.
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
