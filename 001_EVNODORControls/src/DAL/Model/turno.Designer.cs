using System;
using System.Data.EntityClient;
using System.Data.Objects;
using System.Data.Objects.DataClasses;
using System.Runtime.Serialization;
using System.Xml.Serialization;


namespace EVNODOR.Controls.DAL.Model
{
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="turno")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class turno : EntityObject
    {
        public static turno Createturno(int id, string nome, bool visibile_capiturno_assenze_indennita)
        {
            turno turno = new turno();
            turno.id = id;
            turno.nome = nome;
            turno.visibile_capiturno_assenze_indennita = visibile_capiturno_assenze_indennita;
            return turno;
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
    
        private String _nome;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public String nome
        {
            get
            {
                return _nome;
            }
            set
            {
                ReportPropertyChanging("nome");
                _nome = StructuralObject.SetValidValue(value, false);
                ReportPropertyChanged("nome");
            }
        }

        private Nullable<bool> _attivo;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<bool> attivo
        {
            get
            {
                return _attivo;
            }
            set
            {
                ReportPropertyChanging("attivo");
                _attivo = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("attivo");
            }
        }
    
        private Nullable<bool> _visibile_capiturno;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<bool> visibile_capiturno
        {
            get
            {
                return _visibile_capiturno;
            }
            set
            {
                ReportPropertyChanging("visibile_capiturno");
                _visibile_capiturno = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("visibile_capiturno");
            }
        }
    
        private Nullable<bool> _rettifica_dati;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<bool> rettifica_dati
        {
            get
            {
                return _rettifica_dati;
            }
            set
            {
                ReportPropertyChanging("rettifica_dati");
                _rettifica_dati = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("rettifica_dati");
            }
        }
    
        private Boolean _visibile_capiturno_assenze_indennita;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Boolean visibile_capiturno_assenze_indennita
        {
            get
            {
                return _visibile_capiturno_assenze_indennita;
            }
            set
            {
                ReportPropertyChanging("visibile_capiturno_assenze_indennita");
                _visibile_capiturno_assenze_indennita = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("visibile_capiturno_assenze_indennita");
            }
        }

        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_metri_esplorazione_turno", "metri_esplorazione")]
        public EntityCollection<metri_esplorazione> metri_esplorazione
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<metri_esplorazione>("EVNODOR.Controls.DAL.Model.FK_metri_esplorazione_turno", "metri_esplorazione");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<metri_esplorazione>("EVNODOR.Controls.DAL.Model.FK_metri_esplorazione_turno", "metri_esplorazione", value);
                }
            }
        }

        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_rapportino_turno", "rapportino")]
        public EntityCollection<rapportino> rapportino
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<rapportino>("EVNODOR.Controls.DAL.Model.FK_rapportino_turno", "rapportino");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<rapportino>("EVNODOR.Controls.DAL.Model.FK_rapportino_turno", "rapportino", value);
                }
            }
        }

        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_presenza_turno", "presenza")]
        public EntityCollection<presenza> presenza
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedCollection<presenza>("EVNODOR.Controls.DAL.Model.FK_presenza_turno", "presenza");
            }
            set
            {
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedCollection<presenza>("EVNODOR.Controls.DAL.Model.FK_presenza_turno", "presenza", value);
                }
            }
        }
    }
}
