using System;
using System.ComponentModel;
using System.Data.Metadata.Edm;
using System.Data.Objects;
using System.Data.Objects.DataClasses;
using System.Runtime.Serialization;
using System.Xml.Serialization;

// Relationships of the OfficinaDataModel model: the attribute-based loader of EF4 reads them from the assembly.
[assembly: EdmRelationshipAttribute("LinqDataAccess.Officina.Model", "FK_descrizioni_letture_macchine_macchine", "macchine", RelationshipMultiplicity.One, typeof(LinqDataAccess.Officina.Model.macchine), "descrizioni_letture_macchine", RelationshipMultiplicity.Many, typeof(LinqDataAccess.Officina.Model.descrizioni_letture_macchine), true)]

namespace LinqDataAccess.Officina.Model
{
    /// <summary>
    /// ObjectContext over the OfficinaDataModel entity container, metadata embedded as LinqDataAccess.Officina.Model.OfficinaDataModel.csdl/ssdl/msl.
    /// Obtained from LinqDALGlobals; entities loaded through one instance stay tracked until
    /// SaveChanges, which the callers issue themselves.
    /// </summary>
    public class OfficinaDataModel : ObjectContext
    {
        public OfficinaDataModel(string connectionString)
            : base(connectionString, "OfficinaDataModel")
        {
            this.ContextOptions.LazyLoadingEnabled = true;
        }

        private ObjectSet<macchine> _macchine;
        public ObjectSet<macchine> macchine
        {
            get
            {
                if ((_macchine == null))
                {
                    _macchine = base.CreateObjectSet<macchine>("macchine");
                }
                return _macchine;
            }
        }

        private ObjectSet<descrizioni_letture_macchine> _descrizioni_letture_macchine;
        public ObjectSet<descrizioni_letture_macchine> descrizioni_letture_macchine
        {
            get
            {
                if ((_descrizioni_letture_macchine == null))
                {
                    _descrizioni_letture_macchine = base.CreateObjectSet<descrizioni_letture_macchine>("descrizioni_letture_macchine");
                }
                return _descrizioni_letture_macchine;
            }
        }

    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Officina.Model", Name="macchine")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class macchine : EntityObject
    {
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

        private String _descrizione;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public String descrizione
        {
            get
            {
                return _descrizione;
            }
            set
            {
                ReportPropertyChanging("descrizione");
                _descrizione = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("descrizione");
            }
        }
    }

    [EdmEntityTypeAttribute(NamespaceName="LinqDataAccess.Officina.Model", Name="descrizioni_letture_macchine")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class descrizioni_letture_macchine : EntityObject
    {
        private Int32 _Id;
        [EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 Id
        {
            get
            {
                return _Id;
            }
            set
            {
                if (_Id != value)
                {
                    ReportPropertyChanging("Id");
                    _Id = StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("Id");
                }
            }
        }

        private Int32 _FK_Macchina;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Int32 FK_Macchina
        {
            get
            {
                return _FK_Macchina;
            }
            set
            {
                ReportPropertyChanging("FK_Macchina");
                _FK_Macchina = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("FK_Macchina");
            }
        }

        private String _Descrizione;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public String Descrizione
        {
            get
            {
                return _Descrizione;
            }
            set
            {
                ReportPropertyChanging("Descrizione");
                _Descrizione = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Descrizione");
            }
        }

        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("LinqDataAccess.Officina.Model", "FK_descrizioni_letture_macchine_macchine", "macchine")]
        public macchine macchine
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<macchine>("LinqDataAccess.Officina.Model.FK_descrizioni_letture_macchine_macchine", "macchine").Value;
            }
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<macchine>("LinqDataAccess.Officina.Model.FK_descrizioni_letture_macchine_macchine", "macchine").Value = value;
            }
        }
    }

}
