/*
 * Maps the categorie_materiale entity onto an Entity Framework EntityObject with key Id and an
 * optional Descrizione. Createcategorie_materiale sets only Id, the one non-nullable value, and
 * returns a detached instance. Both setters report the change to the change tracker around the
 * store, with partial hooks on either side.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Category of materials.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="categorie_materiale")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class categorie_materiale : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new categorie_materiale object.
        /// </summary>
        /// <param name="Id">Initial value of the Id property.</param>
        public static categorie_materiale Createcategorie_materiale(global::System.Int32 Id)
        {
            categorie_materiale categorie_materiale = new categorie_materiale();
            categorie_materiale.Id = Id;
            return categorie_materiale;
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
                // Assigning the current Id returns early. Any other value is reported as a change
                // to the key.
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
        partial void OnIdChanging(global::System.Int32 value);
        partial void OnIdChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public global::System.String Descrizione
        {
            get
            {
                return _Descrizione;
            }
            set
            {
                // There is no equality check here, so setting the same Descrizione again still
                // reports a change. The true argument to SetValidValue below lets null through.
                OnDescrizioneChanging(value);
                ReportPropertyChanging("Descrizione");
                _Descrizione = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Descrizione");
                OnDescrizioneChanged();
            }
        }
        private global::System.String _Descrizione;
        partial void OnDescrizioneChanging(global::System.String value);
        partial void OnDescrizioneChanged();

        #endregion
    }
}
