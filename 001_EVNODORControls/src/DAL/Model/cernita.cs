/*
 * Maps the cernita entity onto an Entity Framework EntityObject whose one property here is the key
 * id. Createcernita returns a detached instance with id set, and the caller adds it to a context.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Sorting result of a day.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="cernita")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class cernita : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new cernita object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static cernita Createcernita(global::System.Int32 id)
        {
            cernita cernita = new cernita();
            cernita.id = id;
            return cernita;
        }

        #endregion

        #region Primitive Properties
    
        /// <summary>
        /// Non-nullable key, so it stays 0 when an instance is built without the factory.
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
                // Equal values return early. Otherwise the partial hooks and tracker notifications
                // run around the store, and the hooks do nothing unless another part of the
                // partial class implements them.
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
