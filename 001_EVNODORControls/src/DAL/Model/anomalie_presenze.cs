/*
 * Defines an Entity Framework entity with an integer key, an optional description and an optional
 * active flag. Each setter brackets its write with partial hooks and
 * ReportPropertyChanging/ReportPropertyChanged, so the owning context tracks edits. Only the key
 * setter skips work when the value is unchanged. The factory requires just Id, because the other
 * two columns accept null.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Kind of absence or attendance anomaly (giustificativo); Id is set by the database.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="anomalie_presenze")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class anomalie_presenze : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new anomalie_presenze object.
        /// </summary>
        /// <param name="Id">Initial value of the Id property.</param>
        public static anomalie_presenze Createanomalie_presenze(global::System.Int32 Id)
        {
            anomalie_presenze anomalie_presenze = new anomalie_presenze();
            // Descrizione and Attivo are not set here and stay null until assigned.
            anomalie_presenze.Id = Id;
            return anomalie_presenze;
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
                // Reassigning the existing key is a no-op, so no key-change notification reaches
                // the tracker.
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
                OnDescrizioneChanging(value);
                ReportPropertyChanging("Descrizione");
                // The true argument declares the string nullable, so null is stored as given. The
                // non-nullable strings elsewhere in this model pass false instead and are rejected
                // when null.
                _Descrizione = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Descrizione");
                OnDescrizioneChanged();
            }
        }
        private global::System.String _Descrizione;
        partial void OnDescrizioneChanging(global::System.String value);
        partial void OnDescrizioneChanged();
    
        /// <summary>
        /// Three states are possible: true, false or null. Nothing here turns null into a default,
        /// so callers must treat null separately from false.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> Attivo
        {
            get
            {
                return _Attivo;
            }
            set
            {
                OnAttivoChanging(value);
                ReportPropertyChanging("Attivo");
                _Attivo = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Attivo");
                OnAttivoChanged();
            }
        }
        private Nullable<global::System.Boolean> _Attivo;
        partial void OnAttivoChanging(Nullable<global::System.Boolean> value);
        partial void OnAttivoChanged();

        #endregion
    }
}
