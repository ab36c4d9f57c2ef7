/*
 * Maps a row of the macchine table onto an Entity Framework EntityObject with an integer key, a
 * nullable descrizione and two nullable doubles, tonnellate and mq. Createmacchine assigns only
 * the key, so both doubles start null. Every setter brackets its write with a partial hook and a
 * change report on each side, and only the key setter skips writes of the same value.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Machine or vehicle: tonnellate per bucket for loaders, mq per trip for backfill vehicles.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="macchine")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class macchine : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new macchine object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static macchine Createmacchine(global::System.Int32 id)
        {
            macchine macchine = new macchine();
            // When id is 0, the setter's guard sees 0 over 0 and does nothing, because new
            // macchine() already holds 0. Any other id runs the hooks and reports.
            macchine.id = id;
            return macchine;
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
                ReportPropertyChanging("descrizione");
                // The second argument, true, lets null through; the same call with false throws on
                // null.
                _descrizione = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("descrizione");
                OndescrizioneChanged();
            }
        }
        private global::System.String _descrizione;
        partial void OndescrizioneChanging(global::System.String value);
        partial void OndescrizioneChanged();
    
        /// <summary>
        /// tonnellate and mq are nullable and independent of each other. A row may carry one, both
        /// or neither, and nothing here enforces which one applies to a given machine.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> tonnellate
        {
            get
            {
                return _tonnellate;
            }
            set
            {
                OntonnellateChanging(value);
                ReportPropertyChanging("tonnellate");
                // SetValidValue returns a Nullable<Double> as given, so null, 0.0 and negative
                // values are all stored.
                _tonnellate = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("tonnellate");
                OntonnellateChanged();
            }
        }
        private Nullable<global::System.Double> _tonnellate;
        partial void OntonnellateChanging(Nullable<global::System.Double> value);
        partial void OntonnellateChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> mq
        {
            get
            {
                return _mq;
            }
            set
            {
                OnmqChanging(value);
                ReportPropertyChanging("mq");
                // This is reported after the field changes, so PropertyChanged listeners read the
                // new mq. The OnmqChanged hook runs last, after the tracker has been told.
                _mq = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("mq");
                OnmqChanged();
            }
        }
        private Nullable<global::System.Double> _mq;
        partial void OnmqChanging(Nullable<global::System.Double> value);
        partial void OnmqChanged();

        #endregion
    }
}
