/*
 * Maps a row of the livelli table onto an Entity Framework EntityObject that holds only an integer
 * key and a nullable descrizione. Createlivelli sets the key and leaves descrizione null. The
 * setters report to the change tracker around each write, with partial hooks before and after.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Mine level; a cantiere belongs to one through livello.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="livelli")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class livelli : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new livelli object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static livelli Createlivelli(global::System.Int32 id)
        {
            livelli livelli = new livelli();
            livelli.id = id;
            return livelli;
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
                // Only a different id passes this check. Reassigning the current key raises no
                // notification, so a tracked entity never sees a report for its unchanged key.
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
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public global::System.String descrizione
        {
            get
            {
                return _descrizione;
            }
            set
            {
                OndescrizioneChanging(value);
                // Changing is reported before the field is overwritten and Changed after it, so
                // the tracker and listeners see the old value first and then the new one. Swapping
                // the order would hide the old value.
                ReportPropertyChanging("descrizione");
                // true permits null, matching IsNullable=true above.
                _descrizione = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("descrizione");
                OndescrizioneChanged();
            }
        }
        private global::System.String _descrizione;
        partial void OndescrizioneChanging(global::System.String value);
        partial void OndescrizioneChanged();

        #endregion
    }
}
