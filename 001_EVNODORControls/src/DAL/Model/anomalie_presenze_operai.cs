/*
 * Defines an Entity Framework entity that records one anomaly against a date, with a required
 * anomaly kind and two required string keys pointing at operaio rows. The scalar foreign-key
 * columns sit beside three navigation properties. Each navigation property is resolved through the
 * RelationshipManager by relationship name and role name. The factory takes all five non-nullable
 * values. It assigns them through the setters, so the string checks in SetValidValue run at
 * creation. Hours, minutes and note are optional and start as null.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Absence or anomaly assigned to a worker (operaio) on a day, by a shift leader (operaio1).
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="anomalie_presenze_operai")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class anomalie_presenze_operai : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new anomalie_presenze_operai object.
        /// </summary>
        /// <param name="Id">Initial value of the Id property.</param>
        /// <param name="FK_Anomalia">Initial value of the FK_Anomalia property.</param>
        /// <param name="FK_Operaio">Initial value of the FK_Operaio property.</param>
        /// <param name="Data">Initial value of the Data property.</param>
        /// <param name="FK_Capoturno">Initial value of the FK_Capoturno property.</param>
        public static anomalie_presenze_operai Createanomalie_presenze_operai(global::System.Int32 Id, global::System.Int32 FK_Anomalia, global::System.String FK_Operaio, global::System.DateTime Data, global::System.String FK_Capoturno)
        {
            anomalie_presenze_operai anomalie_presenze_operai = new anomalie_presenze_operai();
            // The assignment order matters on failure. For example,
            // Createanomalie_presenze_operai(0, 3, null, date, "X") throws inside the FK_Operaio
            // setter, after Id and FK_Anomalia are set, and no object is returned.
            anomalie_presenze_operai.Id = Id;
            anomalie_presenze_operai.FK_Anomalia = FK_Anomalia;
            anomalie_presenze_operai.FK_Operaio = FK_Operaio;
            anomalie_presenze_operai.Data = Data;
            anomalie_presenze_operai.FK_Capoturno = FK_Capoturno;
            return anomalie_presenze_operai;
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
                // Assigning the same key value skips hooks and notifications entirely.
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
    
        /// <summary>
        /// This is a plain int column; the setter never touches the anomalie_presenze navigation
        /// property below, so the two can disagree until the context reconciles them.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 FK_Anomalia
        {
            get
            {
                return _FK_Anomalia;
            }
            set
            {
                OnFK_AnomaliaChanging(value);
                ReportPropertyChanging("FK_Anomalia");
                _FK_Anomalia = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("FK_Anomalia");
                OnFK_AnomaliaChanged();
            }
        }
        private global::System.Int32 _FK_Anomalia;
        partial void OnFK_AnomaliaChanging(global::System.Int32 value);
        partial void OnFK_AnomaliaChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.String FK_Operaio
        {
            get
            {
                return _FK_Operaio;
            }
            set
            {
                OnFK_OperaioChanging(value);
                ReportPropertyChanging("FK_Operaio");
                // The false argument makes SetValidValue throw a ConstraintException for null. By
                // then OnFK_OperaioChanging and ReportPropertyChanging have already run, but
                // ReportPropertyChanged and the Changed hook have not, and the field keeps its old
                // value.
                _FK_Operaio = StructuralObject.SetValidValue(value, false);
                ReportPropertyChanged("FK_Operaio");
                OnFK_OperaioChanged();
            }
        }
        private global::System.String _FK_Operaio;
        partial void OnFK_OperaioChanging(global::System.String value);
        partial void OnFK_OperaioChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.DateTime Data
        {
            get
            {
                return _Data;
            }
            set
            {
                OnDataChanging(value);
                ReportPropertyChanging("Data");
                // DateTime is a value type and cannot be null. The factory always supplies it, so
                // an instance built there never keeps the default DateTime.MinValue unless the
                // caller passes it.
                _Data = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Data");
                OnDataChanged();
            }
        }
        private global::System.DateTime _Data;
        partial void OnDataChanging(global::System.DateTime value);
        partial void OnDataChanged();
    
        /// <summary>
        /// Ore and Minuti are independent nullable ints with no range check. For example, Ore = 1
        /// with Minuti = 75 is stored exactly as given.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Int32> Ore
        {
            get
            {
                return _Ore;
            }
            set
            {
                OnOreChanging(value);
                ReportPropertyChanging("Ore");
                _Ore = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Ore");
                OnOreChanged();
            }
        }
        private Nullable<global::System.Int32> _Ore;
        partial void OnOreChanging(Nullable<global::System.Int32> value);
        partial void OnOreChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Int32> Minuti
        {
            get
            {
                return _Minuti;
            }
            set
            {
                OnMinutiChanging(value);
                ReportPropertyChanging("Minuti");
                _Minuti = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("Minuti");
                OnMinutiChanged();
            }
        }
        private Nullable<global::System.Int32> _Minuti;
        partial void OnMinutiChanging(Nullable<global::System.Int32> value);
        partial void OnMinutiChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public global::System.String Note
        {
            get
            {
                return _Note;
            }
            set
            {
                OnNoteChanging(value);
                ReportPropertyChanging("Note");
                // A null note is accepted because the setter passes true.
                _Note = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Note");
                OnNoteChanged();
            }
        }
        private global::System.String _Note;
        partial void OnNoteChanging(global::System.String value);
        partial void OnNoteChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.String FK_Capoturno
        {
            get
            {
                return _FK_Capoturno;
            }
            set
            {
                OnFK_CapoturnoChanging(value);
                ReportPropertyChanging("FK_Capoturno");
                // This follows the same rule as FK_Operaio: null throws before the field changes,
                // so the Changed notification and hook are skipped.
                _FK_Capoturno = StructuralObject.SetValidValue(value, false);
                ReportPropertyChanged("FK_Capoturno");
                OnFK_CapoturnoChanged();
            }
        }
        private global::System.String _FK_Capoturno;
        partial void OnFK_CapoturnoChanging(global::System.String value);
        partial void OnFK_CapoturnoChanged();

        #endregion

        #region Navigation Properties
    
        /// <summary>
        /// XmlIgnore and SoapIgnore keep the related entity out of XML and SOAP output, while
        /// DataMember keeps it in DataContract serialization. There, IsReference=true on the class
        /// writes shared objects once instead of repeating them.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_anomalie_presenze_operai_anomalie_presenze", "anomalie_presenze")]
        public anomalie_presenze anomalie_presenze
        {
            get
            {
                // Each read asks the RelationshipManager for the EntityReference again. Value
                // returns whatever that reference currently holds. The relationship and role
                // strings must match the model exactly; a misspelt name fails at run time, not at
                // compile time.
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<anomalie_presenze>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_anomalie_presenze", "anomalie_presenze").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<anomalie_presenze>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_anomalie_presenze", "anomalie_presenze").Value = value;
            }
        }
        /// <summary>
        /// Browsable(false) hides this from designers and property grids. The setter ignores null
        /// and otherwise hands the supplied reference to InitializeRelatedReference, which binds it
        /// to this relationship, for instance after deserialization.
        /// </summary>
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<anomalie_presenze> anomalie_presenzeReference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<anomalie_presenze>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_anomalie_presenze", "anomalie_presenze");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<anomalie_presenze>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_anomalie_presenze", "anomalie_presenze", value);
                }
            }
        }
    
        /// <summary>
        /// This property and operaio1 both return operaio and use the same role name. Only the
        /// relationship name tells them apart, so swapping the two strings would silently swap
        /// which person each property returns.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_anomalie_presenze_operai_anomalie_presenze_operai", "operaio")]
        public operaio operaio
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_anomalie_presenze_operai", "operaio").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_anomalie_presenze_operai", "operaio").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<operaio> operaioReference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_anomalie_presenze_operai", "operaio");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_anomalie_presenze_operai", "operaio", value);
                }
            }
        }
    
        /// <summary>
        /// This reads the second operaio link through its own relationship name, independent of the
        /// operaio property above.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_anomalie_presenze_operai_operaio", "operaio")]
        public operaio operaio1
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_operaio", "operaio").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_operaio", "operaio").Value = value;
            }
        }
        /// <summary>
        /// This works the same way as operaioReference: null assignments are dropped and anything
        /// else is bound to this relationship.
        /// </summary>
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<operaio> operaio1Reference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_operaio", "operaio");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<operaio>("EVNODOR.Controls.DAL.Model.FK_anomalie_presenze_operai_operaio", "operaio", value);
                }
            }
        }

        #endregion
    }
}
