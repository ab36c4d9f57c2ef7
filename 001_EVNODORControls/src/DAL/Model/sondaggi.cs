/*
 * Maps the sondaggi table: a drilling record keyed by id that links to its site through the int
 * cantiere column and the cantiere1 navigation, and that holds start and end times, metres and
 * shifts. Createsondaggi fills exactly the three non-nullable columns, id, cantiere and
 * inizio_foro, and the rest start null. Each setter wraps the field write in the tracker's
 * Changing and Changed reports, with partial hooks on either side, and the navigation pair goes
 * through the relationship manager.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Exploratory drilling on a site; open while fine_foro is null.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="sondaggi")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class sondaggi : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new sondaggi object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        /// <param name="cantiere">Initial value of the cantiere property.</param>
        /// <param name="inizio_foro">Initial value of the inizio_foro property.</param>
        public static sondaggi Createsondaggi(global::System.Int32 id, global::System.Int32 cantiere, global::System.DateTime inizio_foro)
        {
            // The factory assigns through the setters, so the hooks and reports run for each
            // value. For example, Createsondaggi(0, 7, DateTime.Today) gives a drilling on site 7
            // with nome, fine_foro, metri and turni null.
            sondaggi sondaggi = new sondaggi();
            sondaggi.id = id;
            sondaggi.cantiere = cantiere;
            sondaggi.inizio_foro = inizio_foro;
            return sondaggi;
        }

        #endregion

        #region Primitive Properties
    
        /// <summary>
        /// The entity key, which the state manager uses to identify a tracked drilling.
        /// </summary>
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
                // Equal values skip the reports, and a key change on a tracked entity is rejected
                // by the state manager.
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
    
        /// <summary>
        /// Not nullable: an object made with new rather than the factory holds 0 here until it is
        /// set.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 cantiere
        {
            get
            {
                return _cantiere;
            }
            set
            {
                OncantiereChanging(value);
                ReportPropertyChanging("cantiere");
                // This holds only the key value; cantiere1 is the separate navigation to the site
                // object.
                _cantiere = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("cantiere");
                OncantiereChanged();
            }
        }
        private global::System.Int32 _cantiere;
        partial void OncantiereChanging(global::System.Int32 value);
        partial void OncantiereChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public global::System.String nome
        {
            get
            {
                return _nome;
            }
            set
            {
                OnnomeChanging(value);
                ReportPropertyChanging("nome");
                // The true argument lets null through for this nullable name.
                _nome = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("nome");
                OnnomeChanged();
            }
        }
        private global::System.String _nome;
        partial void OnnomeChanging(global::System.String value);
        partial void OnnomeChanged();
    
        /// <summary>
        /// Not nullable: an object made with new rather than Createsondaggi keeps DateTime.MinValue
        /// here until it is assigned.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.DateTime inizio_foro
        {
            get
            {
                return _inizio_foro;
            }
            set
            {
                Oninizio_foroChanging(value);
                ReportPropertyChanging("inizio_foro");
                _inizio_foro = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("inizio_foro");
                Oninizio_foroChanged();
            }
        }
        private global::System.DateTime _inizio_foro;
        partial void Oninizio_foroChanging(global::System.DateTime value);
        partial void Oninizio_foroChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.DateTime> fine_foro
        {
            get
            {
                return _fine_foro;
            }
            set
            {
                Onfine_foroChanging(value);
                ReportPropertyChanging("fine_foro");
                // Stored without any comparison to inizio_foro, and null is accepted.
                _fine_foro = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("fine_foro");
                Onfine_foroChanged();
            }
        }
        private Nullable<global::System.DateTime> _fine_foro;
        partial void Onfine_foroChanging(Nullable<global::System.DateTime> value);
        partial void Onfine_foroChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> metri
        {
            get
            {
                return _metri;
            }
            set
            {
                OnmetriChanging(value);
                ReportPropertyChanging("metri");
                // Null stays distinct from 0.0 metres, and sums over nullable values keep null
                // unless the reader substitutes a default.
                _metri = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("metri");
                OnmetriChanged();
            }
        }
        private Nullable<global::System.Double> _metri;
        partial void OnmetriChanging(Nullable<global::System.Double> value);
        partial void OnmetriChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> turni
        {
            get
            {
                return _turni;
            }
            set
            {
                OnturniChanging(value);
                ReportPropertyChanging("turni");
                // A double rather than an int, so fractional shift counts such as 1.5 are stored.
                _turni = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("turni");
                OnturniChanged();
            }
        }
        private Nullable<global::System.Double> _turni;
        partial void OnturniChanging(Nullable<global::System.Double> value);
        partial void OnturniChanged();

        #endregion

        #region Navigation Properties
    
        /// <summary>
        /// Keeps the site out of XML and SOAP serialization but in data-contract serialization. The
        /// name cantiere1 is used because cantiere is already the int column.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_sondaggi_cantiere", "cantiere")]
        public cantiere cantiere1
        {
            get
            {
                // Value is null when no site is related or when it has not been loaded;
                // cantiere1Reference.Load fetches it.
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cantiere>("EVNODOR.Controls.DAL.Model.FK_sondaggi_cantiere", "cantiere").Value;
            }
            // Assigning a site links it through the relationship manager, and null unlinks it.
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cantiere>("EVNODOR.Controls.DAL.Model.FK_sondaggi_cantiere", "cantiere").Value = value;
            }
        }
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<cantiere> cantiere1Reference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<cantiere>("EVNODOR.Controls.DAL.Model.FK_sondaggi_cantiere", "cantiere");
            }
            set
            {
                // A null reference is ignored, and a non-null one is installed with
                // InitializeRelatedReference.
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<cantiere>("EVNODOR.Controls.DAL.Model.FK_sondaggi_cantiere", "cantiere", value);
                }
            }
        }

        #endregion
    }
}
