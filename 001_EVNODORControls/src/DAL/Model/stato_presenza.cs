/*
 * Maps the stato_presenza table as an entity that declares only its key, id_stato.
 * Createstato_presenza sets the key, and the setter reports to the tracker only when the value
 * actually changes, with partial hooks before and after the write.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Attendance status of a presenza.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="stato_presenza")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class stato_presenza : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new stato_presenza object.
        /// </summary>
        /// <param name="id_stato">Initial value of the id_stato property.</param>
        public static stato_presenza Createstato_presenza(global::System.Int32 id_stato)
        {
            // The key is the only value an instance carries here, so for example
            // Createstato_presenza(3) differs from another status only by id_stato.
            stato_presenza stato_presenza = new stato_presenza();
            stato_presenza.id_stato = id_stato;
            return stato_presenza;
        }

        #endregion

        #region Primitive Properties
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 id_stato
        {
            get
            {
                return _id_stato;
            }
            set
            {
                // Equal values skip the reports, while a different value on a tracked entity is a
                // key change that the state manager rejects.
                if (_id_stato != value)
                {
                    // The hook runs first, so an implementation can throw to refuse the value
                    // before the tracker sees it.
                    Onid_statoChanging(value);
                    ReportPropertyChanging("id_stato");
                    // For an int, SetValidValue returns the value unchanged.
                    _id_stato = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id_stato");
                    Onid_statoChanged();
                }
            }
        }
        private global::System.Int32 _id_stato;
        partial void Onid_statoChanging(global::System.Int32 value);
        partial void Onid_statoChanged();

        #endregion
    }
}
