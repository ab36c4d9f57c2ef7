/*
 * Maps the subledger table as an entity with an int key and two nullable text columns, the code
 * and a description. Createsubledger sets only the key. Each setter wraps its write in partial
 * hooks and the tracker's change reports, and the key setter skips all of them when the value is
 * unchanged.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Subledger of a site. The code column subledger is the property subledger1, as in cdc.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="subledger")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class subledger : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new subledger object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static subledger Createsubledger(global::System.Int32 id)
        {
            subledger subledger = new subledger();
            // The code and description stay null until assigned.
            subledger.id = id;
            return subledger;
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
                // Equal values skip the reports, and a key change on a tracked entity is rejected
                // by the state manager.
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
        public global::System.String subledger1
        {
            // Returns the code text, which may be null since the column is nullable.
            get
            {
                return _subledger1;
            }
            set
            {
                // No equality test: rewriting the same code still reports a change to the tracker.
                Onsubledger1Changing(value);
                ReportPropertyChanging("subledger1");
                // The true argument accepts null; with false, a null code would raise a
                // ConstraintException.
                _subledger1 = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("subledger1");
                Onsubledger1Changed();
            }
        }
        private global::System.String _subledger1;
        partial void Onsubledger1Changing(global::System.String value);
        partial void Onsubledger1Changed();
    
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
                // As with the code, every assignment reports a change, even an equal one.
                OndescrizioneChanging(value);
                ReportPropertyChanging("descrizione");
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
