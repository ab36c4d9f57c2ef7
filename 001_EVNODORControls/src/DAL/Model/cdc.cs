/*
 * Maps the cdc entity onto an Entity Framework EntityObject with key id and two optional strings,
 * cdc1 and descrizione. Createcdc sets only id, so a new instance starts with both strings null.
 * Each setter wraps the store in Changing and Changed hooks and tracker notifications, and only
 * the key setter skips an unchanged value.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Cost centre. The code column cdc is the property cdc1, since a member may not take its class's name.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="cdc")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class cdc : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new cdc object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static cdc Createcdc(global::System.Int32 id)
        {
            // The new instance is detached, and the caller adds it to a context before it can be
            // saved.
            cdc cdc = new cdc();
            cdc.id = id;
            return cdc;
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
                // Equal values return early, so reassigning the same id is silent.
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
        public global::System.String cdc1
        {
            get
            {
                return _cdc1;
            }
            set
            {
                // Runs on every assignment, including one of the current value, because non-key
                // setters have no equality guard.
                Oncdc1Changing(value);
                ReportPropertyChanging("cdc1");
                // Nullable column: SetValidValue with true stores null without raising an error.
                _cdc1 = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("cdc1");
                Oncdc1Changed();
            }
        }
        private global::System.String _cdc1;
        partial void Oncdc1Changing(global::System.String value);
        partial void Oncdc1Changed();
    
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
                ReportPropertyChanging("descrizione");
                // Same nullable handling as cdc1, so descrizione may be left null.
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
