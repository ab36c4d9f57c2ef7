/*
 * Copies every utenti row, sorted by cognome then nome, into a new DataTable with Id, Username,
 * Cognome and Nome columns; the Username column takes the utente property.
 */
using System.Linq;
using System.Data;
using EVNODOR.Controls.DAL.Model;
using System.Linq.Expressions;
using EVNODOR.Controls.Helpers;

namespace EVNODOR.Controls.DAL.Repository
{
    public class UtentiRepository
    {
        public DataTable GetUtenti(PMDataModel db)
        {
            DataTable utenti = new DataTable();
            utenti.Columns.Add("Id", typeof(int));
            utenti.Columns.Add("Username", typeof(string));
            utenti.Columns.Add("Cognome", typeof(string));
            utenti.Columns.Add("Nome", typeof(string));

            // The sort runs in the database. An empty set gives a table with its four columns and
            // no rows.
            foreach (var utente in (from x in db.utenti orderby x.cognome, x.nome select x))
            {
                var row = utenti.NewRow();
                row["Id"] = utente.id;
                row["Username"] = utente.utente;
                row["Cognome"] = utente.cognome;
                row["Nome"] = utente.nome;
                
                utenti.Rows.Add(row);
            }
            //ritorno la lista degli utenti
            return utenti;
        }
        
    }
}
