/*
 * Maps the budget entity onto an Entity Framework EntityObject whose key is the pair anno and
 * mese. Createbudget builds a detached instance with both key parts filled in, and the caller adds
 * it to a context for it to be saved. Each setter reports the change to the change tracker before
 * and after storing the value, with partial hooks on either side.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Monthly production target, one row per anno and mese.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="budget")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class budget : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new budget object.
        /// </summary>
        /// <param name="anno">Initial value of the anno property.</param>
        /// <param name="mese">Initial value of the mese property.</param>
        public static budget Createbudget(global::System.Int32 anno, global::System.Int32 mese)
        {
            // Both key parts are parameters because they are non-nullable and together form the
            // entity key. The new object belongs to no context yet.
            budget budget = new budget();
            budget.anno = anno;
            budget.mese = mese;
            return budget;
        }

        #endregion

        #region Primitive Properties
    
        /// <summary>
        /// First key part. Together with mese it identifies a row, so mese 3 and mese 4 under one
        /// anno are two rows, while a second row with the same pair collides on the key.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 anno
        {
            get
            {
                return _anno;
            }
            set
            {
                // Assigning the value already held returns early, so an unchanged key raises no
                // notification.
                if (_anno != value)
                {
                    // The Changing and Changed hooks are partial methods. Unless another part of
                    // the class implements them, these calls do nothing.
                    OnannoChanging(value);
                    ReportPropertyChanging("anno");
                    _anno = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("anno");
                    OnannoChanged();
                }
            }
        }
        private global::System.Int32 _anno;
        partial void OnannoChanging(global::System.Int32 value);
        partial void OnannoChanged();
    
        /// <summary>
        /// Second key part, guarded and reported in the same order as anno.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 mese
        {
            get
            {
                return _mese;
            }
            set
            {
                if (_mese != value)
                {
                    OnmeseChanging(value);
                    ReportPropertyChanging("mese");
                    _mese = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("mese");
                    OnmeseChanged();
                }
            }
        }
        private global::System.Int32 _mese;
        partial void OnmeseChanging(global::System.Int32 value);
        partial void OnmeseChanged();

        #endregion
    }
}
