using System;
using System.Data.EntityClient;
using System.Data.Objects;
using System.Data.Objects.DataClasses;
using System.Runtime.Serialization;
using System.Xml.Serialization;


namespace EVNODOR.Controls.DAL.Model
{
    [EdmEntityTypeAttribute(NamespaceName="EVNODOR.Controls.DAL.Model", Name="utenti")]
    [Serializable()]
    [DataContractAttribute(IsReference=true)]
    public class utenti : EntityObject
    {
        public static utenti Createutenti(int id, string utente, string password, bool responsabile_produzione, bool responsabile_personale)
        {
            utenti utenti = new utenti();
            utenti.id = id;
            utenti.utente = utente;
            utenti.password = password;
            utenti.responsabile_produzione = responsabile_produzione;
            utenti.responsabile_personale = responsabile_personale;
            return utenti;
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

        private String _utente;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public String utente
        {
            get
            {
                return _utente;
            }
            set
            {
                ReportPropertyChanging("utente");
                _utente = StructuralObject.SetValidValue(value, false);
                ReportPropertyChanged("utente");
            }
        }
    
        private String _password;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public String password
        {
            get
            {
                return _password;
            }
            set
            {
                ReportPropertyChanging("password");
                _password = StructuralObject.SetValidValue(value, false);
                ReportPropertyChanged("password");
            }
        }
    
        private Boolean _responsabile_produzione;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Boolean responsabile_produzione
        {
            get
            {
                return _responsabile_produzione;
            }
            set
            {
                ReportPropertyChanging("responsabile_produzione");
                _responsabile_produzione = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("responsabile_produzione");
            }
        }
    
        private Boolean _responsabile_personale;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=false)]
        [DataMemberAttribute()]
        public Boolean responsabile_personale
        {
            get
            {
                return _responsabile_personale;
            }
            set
            {
                ReportPropertyChanging("responsabile_personale");
                _responsabile_personale = StructuralObject.SetValidValue(value);
                ReportPropertyChanged("responsabile_personale");
            }
        }
    
        private String _cognome;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [DataMemberAttribute()]
        public String cognome
        {
            get
            {
                return _cognome;
            }
            set
            {
                ReportPropertyChanging("cognome");
                _cognome = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("cognome");
            }
        }

        private String _nome;
        [EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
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
                _nome = StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("nome");
            }
        }
    
    }
}
