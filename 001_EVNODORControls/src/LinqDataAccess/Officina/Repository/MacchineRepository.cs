/*
 * Finds a workshop machine by its key through the context the caller passes in.
 */
using System.Linq;
using LinqDataAccess.Officina.Model;

namespace LinqDataAccess.Officina.Repository
{
    public class MacchineRepository
    {
        public macchine GetMacchinaById(OfficinaDataModel db, int id)
        {
            // FirstOrDefault yields null when no machine has that id.
            return db.macchine.FirstOrDefault(x => x.id == id);
        }
    }
}
