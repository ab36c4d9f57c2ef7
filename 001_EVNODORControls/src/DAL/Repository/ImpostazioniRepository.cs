/*
 * Reads the settings row, returning the first one or null when the table is empty, and queues a
 * new settings row only when DALHelpers.CanAdd allows it.
 */
using System.Linq;
using EVNODOR.Controls.DAL.Model;
using LinqDataAccess;

namespace EVNODOR.Controls.DAL.Repository
{
    public class ImpostazioniRepository
    {
        public setup GetImpostazioni(PMDataModel db)
        {
            return db.setup.FirstOrDefault();
        }

        internal void Add(PMDataModel db, setup datiCaricati)
        {
            if (DALHelpers.CanAdd(db, datiCaricati))
            {
                db.setup.AddObject(datiCaricati);
            }
        }
    }
}
