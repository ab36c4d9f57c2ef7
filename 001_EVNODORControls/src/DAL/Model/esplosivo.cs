/*
 * Maps a row of the esplosivo table onto an Entity Framework EntityObject with an integer key and
 * three nullable columns. Createesplosivo sets only the key, so the other columns stay null until
 * they are assigned. Each setter runs its OnXChanging hook, reports the change to the change
 * tracker, stores the value through StructuralObject.SetValidValue, reports completion and then
 * runs OnXChanged, in that order.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Explosive type, with its warehouse code and unit cost.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="esplosivo")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class esplosivo : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new esplosivo object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static esplosivo Createesplosivo(global::System.Int32 id)
        {
            esplosivo esplosivo = new esplosivo();
            // This goes through the id setter. When id is 0, the guard sees 0 over 0 and skips the
            // hooks, because a new object's _id already starts at 0.
            esplosivo.id = id;
            return esplosivo;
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
                // A write of the same value stops here, so re-setting the key fires no hook and no
                // notification. Entity Framework does not allow the key of a tracked entity to
                // change, and this guard keeps an unchanged write from being reported as such a
                // change.
                if (_id != value)
                {
                    OnidChanging(value);
                    // The change is reported before the field is written, so the change tracker
                    // sees the old value first. Keep the order of changing report, write, then
                    // changed report.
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
                ReportPropertyChanging("descrizione");
                // The true argument permits null, which matches IsNullable=true on the column.
                // Passing false would make SetValidValue throw on null.
                _descrizione = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("descrizione");
                OndescrizioneChanged();
            }
        }
        private global::System.String _descrizione;
        partial void OndescrizioneChanging(global::System.String value);
        partial void OndescrizioneChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public global::System.String codiceMagazzino
        {
            get
            {
                return _codiceMagazzino;
            }
            set
            {
                OncodiceMagazzinoChanging(value);
                ReportPropertyChanging("codiceMagazzino");
                _codiceMagazzino = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("codiceMagazzino");
                OncodiceMagazzinoChanged();
            }
        }
        private global::System.String _codiceMagazzino;
        partial void OncodiceMagazzinoChanging(global::System.String value);
        partial void OncodiceMagazzinoChanged();
    
        /// <summary>
        /// costo is Nullable&lt;Double&gt;, so null stands for a missing cost rather than zero.
        /// SetValidValue passes value types through unchanged.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> costo
        {
            get
            {
                return _costo;
            }
            set
            {
                OncostoChanging(value);
                ReportPropertyChanging("costo");
                _costo = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("costo");
                OncostoChanged();
            }
        }
        private Nullable<global::System.Double> _costo;
        partial void OncostoChanging(Nullable<global::System.Double> value);
        partial void OncostoChanged();

        #endregion
    }
}
