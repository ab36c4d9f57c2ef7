/*
 * Maps the materiale table as an Entity Framework entity. Each scalar column is a property whose
 * setter wraps the field write in the tracker's change reports, and a navigation pair reaches the
 * related categorie_materiale row. Callers build an instance with Createmateriale, which fills
 * only the key, and then set the remaining properties, or a context materializes the object from a
 * query. The partial On...Changing and On...Changed methods run before and after each write; any
 * that no partial part implements does nothing when called. DataContract with IsReference
 * preserves shared references and cycles through the navigation when the object is serialized.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Consumable material; peso converts a quantity into weight when set and not 0.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="materiale")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class materiale : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new materiale object.
        /// </summary>
        /// <param name="id">Initial value of the id property.</param>
        public static materiale Createmateriale(global::System.Int32 id)
        {
            // Only id is set here, and every other column stays null until assigned because all of
            // them are declared nullable. For example, Createmateriale(5) gives a material with
            // key 5, null costo and peso, and no linked category.
            materiale materiale = new materiale();
            materiale.id = id;
            return materiale;
        }

        #endregion

        #region Primitive Properties
    
        /// <summary>
        /// The entity key: a context's ObjectStateManager identifies a tracked materiale by this
        /// value, so two instances with the same id cannot both be attached to one context.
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
                // Only the key setter compares before writing. Assigning the current id again
                // skips the reports, while a real key change on a tracked entity is rejected by
                // the state manager, so change id only before the object is added or attached.
                if (_id != value)
                {
                    // The Changing hook runs before ReportPropertyChanging, so an implementation
                    // that throws stops the write before the tracker or the field is touched.
                    OnidChanging(value);
                    ReportPropertyChanging("id");
                    // For an int, SetValidValue returns the value as is.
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
                // Unlike the key setter, no equality test comes first. Assigning the same text
                // again still goes through both reports, and the tracker records descrizione as
                // changed.
                OndescrizioneChanging(value);
                ReportPropertyChanging("descrizione");
                // The true argument marks the column nullable, so null is stored; with false,
                // SetValidValue would throw a ConstraintException on null.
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
        public Nullable<global::System.Boolean> preparazione
        {
            get
            {
                return _preparazione;
            }
            set
            {
                OnpreparazioneChanging(value);
                ReportPropertyChanging("preparazione");
                // Nullable<bool> keeps three states, so readers must decide how null counts. For
                // example, preparazione == true is false both for false and for null.
                _preparazione = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("preparazione");
                OnpreparazioneChanged();
            }
        }
        private Nullable<global::System.Boolean> _preparazione;
        partial void OnpreparazioneChanging(Nullable<global::System.Boolean> value);
        partial void OnpreparazioneChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> coltivazione
        {
            get
            {
                return _coltivazione;
            }
            set
            {
                OncoltivazioneChanging(value);
                ReportPropertyChanging("coltivazione");
                _coltivazione = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("coltivazione");
                OncoltivazioneChanged();
            }
        }
        private Nullable<global::System.Boolean> _coltivazione;
        partial void OncoltivazioneChanging(Nullable<global::System.Boolean> value);
        partial void OncoltivazioneChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> ripiena
        {
            get
            {
                return _ripiena;
            }
            set
            {
                OnripienaChanging(value);
                ReportPropertyChanging("ripiena");
                _ripiena = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("ripiena");
                OnripienaChanged();
            }
        }
        private Nullable<global::System.Boolean> _ripiena;
        partial void OnripienaChanging(Nullable<global::System.Boolean> value);
        partial void OnripienaChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> attivo
        {
            get
            {
                return _attivo;
            }
            set
            {
                OnattivoChanging(value);
                ReportPropertyChanging("attivo");
                _attivo = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("attivo");
                OnattivoChanged();
            }
        }
        private Nullable<global::System.Boolean> _attivo;
        partial void OnattivoChanging(Nullable<global::System.Boolean> value);
        partial void OnattivoChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Boolean> officina
        {
            get
            {
                return _officina;
            }
            set
            {
                OnofficinaChanging(value);
                ReportPropertyChanging("officina");
                _officina = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("officina");
                OnofficinaChanged();
            }
        }
        private Nullable<global::System.Boolean> _officina;
        partial void OnofficinaChanging(Nullable<global::System.Boolean> value);
        partial void OnofficinaChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public global::System.String unita
        {
            get
            {
                return _unita;
            }
            set
            {
                OnunitaChanging(value);
                ReportPropertyChanging("unita");
                // Null passes because of the true argument, the same as for descrizione.
                _unita = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("unita");
                OnunitaChanged();
            }
        }
        private global::System.String _unita;
        partial void OnunitaChanging(global::System.String value);
        partial void OnunitaChanged();
    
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
                // Null stays distinct from 0, and lifted arithmetic keeps null: costo * 2 is null
                // when costo is null, and 3.5 * 2 gives 7.0.
                _costo = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("costo");
                OncostoChanged();
            }
        }
        private Nullable<global::System.Double> _costo;
        partial void OncostoChanging(Nullable<global::System.Double> value);
        partial void OncostoChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Double> peso
        {
            get
            {
                return _peso;
            }
            set
            {
                OnpesoChanging(value);
                ReportPropertyChanging("peso");
                // SetValidValue passes any double through unchanged, including 0, negatives and
                // NaN, so the property itself enforces no range.
                _peso = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("peso");
                OnpesoChanged();
            }
        }
        private Nullable<global::System.Double> _peso;
        partial void OnpesoChanging(Nullable<global::System.Double> value);
        partial void OnpesoChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public global::System.String codice_magazzino
        {
            get
            {
                return _codice_magazzino;
            }
            set
            {
                Oncodice_magazzinoChanging(value);
                ReportPropertyChanging("codice_magazzino");
                // Nullable text; null is accepted because the true argument marks the column
                // nullable.
                _codice_magazzino = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("codice_magazzino");
                Oncodice_magazzinoChanged();
            }
        }
        private global::System.String _codice_magazzino;
        partial void Oncodice_magazzinoChanging(global::System.String value);
        partial void Oncodice_magazzinoChanged();
    
        /// <summary>
        /// The category key as a plain nullable int; null leaves the column empty.
        /// </summary>
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public Nullable<global::System.Int32> FK_Categoria
        {
            get
            {
                return _FK_Categoria;
            }
            set
            {
                OnFK_CategoriaChanging(value);
                ReportPropertyChanging("FK_Categoria");
                _FK_Categoria = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("FK_Categoria");
                OnFK_CategoriaChanged();
            }
        }
        private Nullable<global::System.Int32> _FK_Categoria;
        partial void OnFK_CategoriaChanging(Nullable<global::System.Int32> value);
        partial void OnFK_CategoriaChanged();

        #endregion

        #region Navigation Properties
    
        /// <summary>
        /// XmlIgnore and SoapIgnore leave the related category out of XML and SOAP serialization,
        /// while DataMember still includes it in data-contract serialization.
        /// </summary>
        [XmlIgnoreAttribute()]
        [SoapIgnoreAttribute()]
        [DataMemberAttribute()]
        [EdmRelationshipNavigationPropertyAttribute("EVNODOR.Controls.DAL.Model", "FK_materiale_categorie_materiale", "categorie_materiale")]
        public categorie_materiale categorie_materiale
        {
            get
            {
                // Returns the Value of the EntityReference for FK_materiale_categorie_materiale.
                // Value is null when no category is related, or when the category has not been
                // loaded and the context does not load it lazily;
                // categorie_materialeReference.Load fetches it explicitly.
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<categorie_materiale>("EVNODOR.Controls.DAL.Model.FK_materiale_categorie_materiale", "categorie_materiale").Value;
            }
            // Assigning Value links the given category through the relationship manager, and
            // assigning null unlinks it. On a tracked entity, SaveChanges stores the change.
            set
            {
                ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<categorie_materiale>("EVNODOR.Controls.DAL.Model.FK_materiale_categorie_materiale", "categorie_materiale").Value = value;
            }
        }
        /// <summary>
        /// Hidden from designers. It exposes the EntityReference itself, whose Load, IsLoaded and
        /// EntityKey members the plain navigation property does not offer.
        /// </summary>
        [BrowsableAttribute(false)]
        [DataMemberAttribute()]
        public EntityReference<categorie_materiale> categorie_materialeReference
        {
            get
            {
                return ((IEntityWithRelationships)this).RelationshipManager.GetRelatedReference<categorie_materiale>("EVNODOR.Controls.DAL.Model.FK_materiale_categorie_materiale", "categorie_materiale");
            }
            set
            {
                // A null assignment is ignored, so the reference object is never replaced by null.
                // A non-null one is installed with InitializeRelatedReference, as happens when a
                // serializer rebuilds the object.
                if ((value != null))
                {
                    ((IEntityWithRelationships)this).RelationshipManager.InitializeRelatedReference<categorie_materiale>("EVNODOR.Controls.DAL.Model.FK_materiale_categorie_materiale", "categorie_materiale", value);
                }
            }
        }

        #endregion
    }
}
