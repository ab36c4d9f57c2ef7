/*
 * Defines an Entity Framework entity with an integer key and one required boolean flag. Every
 * setter runs the same sequence. It calls the partial Changing hook, then ReportPropertyChanging
 * so the context's change tracker can record the old value. It then writes the field through
 * StructuralObject.SetValidValue, calls ReportPropertyChanged, and finally the partial Changed
 * hook. The factory takes exactly the non-nullable properties and assigns them through these
 * setters.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Machine activity; ConteggiaAvanzamento marks the activities that advance a gallery.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="AttivitaMacchine")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class AttivitaMacchine : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new AttivitaMacchine object.
        /// </summary>
        /// <param name="Id">Initial value of the Id property.</param>
        /// <param name="ConteggiaAvanzamento">Initial value of the ConteggiaAvanzamento property.</param>
        public static AttivitaMacchine CreateAttivitaMacchine(global::System.Int32 Id, global::System.Boolean ConteggiaAvanzamento)
        {
            AttivitaMacchine AttivitaMacchine = new AttivitaMacchine();
            // Assigning through the setter fires the hooks and notifications even during
            // construction, except for Id 0, which equals the field's starting value and is
            // skipped by the guard.
            AttivitaMacchine.Id = Id;
            AttivitaMacchine.ConteggiaAvanzamento = ConteggiaAvanzamento;
            return AttivitaMacchine;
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
                // Writing back the current key returns at once. For example, Id = 5 on an entity
                // whose key is already 5 raises no notifications and never reaches the tracker.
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
        /// Partial hooks; if no other part of the class implements them, the compiler removes their
        /// calls.
        /// </summary>
        partial void OnIdChanging(global::System.Int32 value);
        partial void OnIdChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Boolean ConteggiaAvanzamento
        {
            get
            {
                return _ConteggiaAvanzamento;
            }
            set
            {
                // There is no equality guard here, unlike Id, so assigning the same flag again
                // still raises both notifications and both hooks.
                OnConteggiaAvanzamentoChanging(value);
                ReportPropertyChanging("ConteggiaAvanzamento");
                _ConteggiaAvanzamento = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ConteggiaAvanzamento");
                OnConteggiaAvanzamentoChanged();
            }
        }
        private global::System.Boolean _ConteggiaAvanzamento;
        partial void OnConteggiaAvanzamentoChanging(global::System.Boolean value);
        partial void OnConteggiaAvanzamentoChanged();

        #endregion
    }
}
