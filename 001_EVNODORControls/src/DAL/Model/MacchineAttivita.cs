/*
 * Defines an Entity Framework entity that holds only its integer key. The factory creates an
 * instance and assigns Id through the setter. The setter wraps the write in change-tracker
 * notifications and partial hooks.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Activity allowed for a machine.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="MacchineAttivita")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class MacchineAttivita : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new MacchineAttivita object.
        /// </summary>
        /// <param name="Id">Initial value of the Id property.</param>
        public static MacchineAttivita CreateMacchineAttivita(global::System.Int32 Id)
        {
            MacchineAttivita MacchineAttivita = new MacchineAttivita();
            // A key of 0 is skipped by the setter's guard because the field already starts at 0,
            // so that path raises no notifications.
            MacchineAttivita.Id = Id;
            return MacchineAttivita;
        }

        #endregion

        #region Primitive Properties
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 Id
        {
            get
            {
                return _Id;
            }
            set
            {
                // An unchanged key skips the hooks and the tracker. For example, setting 7 when
                // _Id is 7 does nothing, while setting 8 runs the full Changing/Changed sequence.
                if (_Id != value)
                {
                    OnIdChanging(value);
                    ReportPropertyChanging("Id");
                    _Id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("Id");
                    OnIdChanged();
                }
            }
        }
        private global::System.Int32 _Id;
        /// <summary>
        /// Partial hooks; with no implementing part they compile away.
        /// </summary>
        partial void OnIdChanging(global::System.Int32 value);
        partial void OnIdChanged();

        #endregion
    }
}
