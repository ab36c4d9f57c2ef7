using System;
using System.ComponentModel;
using System.Data.EntityClient;
using System.Data.Objects;
using System.Data.Objects.DataClasses;
using System.Runtime.Serialization;
using System.Xml.Serialization;


namespace EVNODOR.Controls.DAL.Model
{
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="utilizzo_macchine")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class utilizzo_macchine : EntityObject
    {
        public static utilizzo_macchine Createutilizzo_macchine(int id)
        {
            utilizzo_macchine utilizzo_macchine = new utilizzo_macchine();
            utilizzo_macchine.id = id;
            return utilizzo_macchine;
        }
    
        private Int32 _id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 id
        {
            get
            {
                return _id;
            }
            set
            {
                if (_id != value)
                {
                    ReportPropertyChanging("id");
                    _id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("id");
                }
            }
        }

        private Nullable<Int32> _rapportino;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Int32> rapportino
        {
            get
            {
                return _rapportino;
            }
            set
            {
                ReportPropertyChanging("rapportino");
                _rapportino = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rapportino");
            }
        }

        private Nullable<Int32> _macchina;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Int32> macchina
        {
            get
            {
                return _macchina;
            }
            set
            {
                ReportPropertyChanging("macchina");
                _macchina = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("macchina");
            }
        }

        private Nullable<double> _ore;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<double> ore
        {
            get
            {
                return _ore;
            }
            set
            {
                ReportPropertyChanging("ore");
                _ore = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ore");
            }
        }

        private Nullable<Int32> _FK_Attivita;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Int32> FK_Attivita
        {
            get
            {
                return _FK_Attivita;
            }
            set
            {
                ReportPropertyChanging("FK_Attivita");
                _FK_Attivita = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("FK_Attivita");
            }
        }
    
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_utilizzo_macchine_macchine", "macchine")]
        public macchine macchine
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<macchine>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_macchine", "macchine").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<macchine>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_macchine", "macchine").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<macchine> macchineReference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<macchine>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_macchine", "macchine");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<macchine>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_macchine", "macchine", value);
                }
            }
        }
    
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_utilizzo_macchine_rapportino", "rapportino")]
        public rapportino rapportino1
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_rapportino", "rapportino").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_rapportino", "rapportino").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<rapportino> rapportino1Reference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_rapportino", "rapportino");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_rapportino", "rapportino", value);
                }
            }
        }

        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_utilizzo_macchine_AttivitaMacchine", "AttivitaMacchine")]
        public AttivitaMacchine AttivitaMacchine
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<AttivitaMacchine>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_AttivitaMacchine", "AttivitaMacchine").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<AttivitaMacchine>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_AttivitaMacchine", "AttivitaMacchine").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<AttivitaMacchine> AttivitaMacchineReference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<AttivitaMacchine>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_AttivitaMacchine", "AttivitaMacchine");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<AttivitaMacchine>("EVNODOR.Controls.DAL.Model.FK_utilizzo_macchine_AttivitaMacchine", "AttivitaMacchine", value);
                }
            }
        }
    }
}
