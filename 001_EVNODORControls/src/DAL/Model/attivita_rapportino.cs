/*
 * Defines an Entity Framework entity for a single text line, with an integer key and a required
 * integer reference to its parent record. Every setter passes through partial hooks and
 * change-tracker notifications in a fixed order. The key setter alone skips unchanged values. The
 * factory requires Id and FK_Rapportino, and the description is left null.
 */
namespace EVNODOR.Controls.DAL.Model {
    using System;
    using System.ComponentModel;
    using System.Data.Objects.DataClasses;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    
    /// <summary>
    /// Activity line of a shift report.
    /// </summary>
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="attivita_rapportino")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public partial class attivita_rapportino : EntityObject {
    
        #region Factory Method
    
        /// <summary>
        /// Create a new attivita_rapportino object.
        /// </summary>
        /// <param name="Id">Initial value of the Id property.</param>
        /// <param name="FK_Rapportino">Initial value of the FK_Rapportino property.</param>
        public static attivita_rapportino Createattivita_rapportino(global::System.Int32 Id, global::System.Int32 FK_Rapportino)
        {
            attivita_rapportino attivita_rapportino = new attivita_rapportino();
            attivita_rapportino.Id = Id;
            // FK_Rapportino has no equality guard, so it raises notifications here even when the
            // value is 0, unlike an Id of 0.
            attivita_rapportino.FK_Rapportino = FK_Rapportino;
            return attivita_rapportino;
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
                // An unchanged key returns without notifying the tracker.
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
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public global::System.Int32 FK_Rapportino
        {
            get
            {
                return _FK_Rapportino;
            }
            set
            {
                // This is a plain int with no navigation property in this class. Nothing checks
                // that a parent with this key exists; an unset value stays 0.
                OnFK_RapportinoChanging(value);
                ReportPropertyChanging("FK_Rapportino");
                _FK_Rapportino = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("FK_Rapportino");
                OnFK_RapportinoChanged();
            }
        }
        private global::System.Int32 _FK_Rapportino;
        partial void OnFK_RapportinoChanging(global::System.Int32 value);
        partial void OnFK_RapportinoChanged();
    
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public global::System.String DescrizioneAttivita
        {
            get
            {
                return _DescrizioneAttivita;
            }
            set
            {
                OnDescrizioneAttivitaChanging(value);
                ReportPropertyChanging("DescrizioneAttivita");
                // Passing true accepts null, so a line with no description can be saved. Nothing
                // here limits the text's length.
                _DescrizioneAttivita = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("DescrizioneAttivita");
                OnDescrizioneAttivitaChanged();
            }
        }
        private global::System.String _DescrizioneAttivita;
        partial void OnDescrizioneAttivitaChanging(global::System.String value);
        partial void OnDescrizioneAttivitaChanged();

        #endregion
    }
}
