using System;
using System.ComponentModel;
using System.Data.EntityClient;
using System.Data.Objects;
using System.Data.Objects.DataClasses;
using System.Runtime.Serialization;
using System.Xml.Serialization;


namespace EVNODOR.Controls.DAL.Model
{
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="utilizzo_esplosivo")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class utilizzo_esplosivo : EntityObject
    {
        public static utilizzo_esplosivo Createutilizzo_esplosivo(int id)
        {
            utilizzo_esplosivo utilizzo_esplosivo = new utilizzo_esplosivo();
            utilizzo_esplosivo.id = id;
            return utilizzo_esplosivo;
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

        private Nullable<Int32> _esplosivo;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<Int32> esplosivo
        {
            get
            {
                return _esplosivo;
            }
            set
            {
                ReportPropertyChanging("esplosivo");
                _esplosivo = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("esplosivo");
            }
        }

        private Nullable<double> _quantita;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<double> quantita
        {
            get
            {
                return _quantita;
            }
            set
            {
                ReportPropertyChanging("quantita");
                _quantita = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("quantita");
            }
        }
    
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_utilizzo_esplosivo_esplosivo", "esplosivo")]
        public esplosivo esplosivo1
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<esplosivo>("EVNODOR.Controls.DAL.Model.FK_utilizzo_esplosivo_esplosivo", "esplosivo").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<esplosivo>("EVNODOR.Controls.DAL.Model.FK_utilizzo_esplosivo_esplosivo", "esplosivo").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<esplosivo> esplosivo1Reference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<esplosivo>("EVNODOR.Controls.DAL.Model.FK_utilizzo_esplosivo_esplosivo", "esplosivo");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<esplosivo>("EVNODOR.Controls.DAL.Model.FK_utilizzo_esplosivo_esplosivo", "esplosivo", value);
                }
            }
        }
    
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_utilizzo_esplosivo_rapportino", "rapportino")]
        public rapportino rapportino1
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_utilizzo_esplosivo_rapportino", "rapportino").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_utilizzo_esplosivo_rapportino", "rapportino").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<rapportino> rapportino1Reference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_utilizzo_esplosivo_rapportino", "rapportino");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<rapportino>("EVNODOR.Controls.DAL.Model.FK_utilizzo_esplosivo_rapportino", "rapportino", value);
                }
            }
        }
    }
}
