/*
 * Maps the setup table as an entity holding coefficiente besides its int key. Createsetup fills
 * the key and leaves coefficiente null, and each setter wraps its write in partial hooks and the
 * tracker's change reports, so a context saves a changed coefficiente on SaveChanges.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// General settings, one row: coefficiente is the grey-talc percentage.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="setup")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class setup : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new setup object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static setup Createsetup(global::System.Int32 id)
        {
            setup setup = new setup();
            // Only the key is filled, so readers of a fresh object must handle null: coefficiente
            // ?? 0 gives 0 here.
            setup.id = id;
            return setup;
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
                // Assigning the same key again skips the reports, while a real key change on a
                // tracked entity is rejected by the state manager.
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
        public Nullable<global::System.Double> coefficiente
        {
            get
            {
                return _coefficiente;
            }
            set
            {
                // No equality test: assigning an equal coefficiente still reports a change to the
                // tracker.
                OncoefficienteChanging(value);
                ReportPropertyChanging("coefficiente");
                // Any double is stored unchanged, including 0, negatives and values above 100.
                _coefficiente = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("coefficiente");
                OncoefficienteChanged();
            }
        }
        private Nullable<global::System.Double> _coefficiente;
        partial void OncoefficienteChanging(Nullable<global::System.Double> value);
        partial void OncoefficienteChanged();

        #endregion
    }
}
