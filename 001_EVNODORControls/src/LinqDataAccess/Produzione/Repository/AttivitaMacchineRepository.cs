using System.Collections.Generic;
using System.Linq;
using LinqDataAccess.Produzione.Model;

namespace LinqDataAccess.Produzione.Repository
{
    /// <summary>
    /// Machine activities and their ties to machines. Every method works on the caller's context
    /// and leaves SaveChanges to the caller.
    /// </summary>
    public class AttivitaMacchineRepository
    {
        /// <summary>
        /// Adds a new activity. The forms call it for edits too, with the entity already tracked:
        /// then there is nothing to add and SaveChanges writes the changes.
        /// </summary>
        public void Add(ProduzioneDataModel db, AttivitaMacchine attivita)
        {
            if (DALHelpers.CanAdd(db, attivita))
                db.AttivitaMacchine.AddObject(attivita);
        }

        public IEnumerable<AttivitaMacchine> GetAttivitaMacchineAttive(ProduzioneDataModel db)
        {
            return db.AttivitaMacchine.Where(x => x.Attiva).OrderBy(x => x.Descrizione).ToList();
        }

        public IEnumerable<AttivitaMacchine> GetAttivitaMacchineInattive(ProduzioneDataModel db)
        {
            return db.AttivitaMacchine.Where(x => !x.Attiva).OrderBy(x => x.Descrizione).ToList();
        }

        public AttivitaMacchine GetAttivitaMacchineById(ProduzioneDataModel db, int id)
        {
            return db.AttivitaMacchine.FirstOrDefault(x => x.Id == id);
        }

        /// <summary>
        /// The active activities tied to the machine. They are the same tracked instances that
        /// GetAttivitaMacchineAttive returns on this context, so callers compare them by reference.
        /// </summary>
        public IEnumerable<AttivitaMacchine> GetAttivitaDisponibiliMacchina(ProduzioneDataModel db, int idMacchina)
        {
            List<int> idAttivita = db.MacchineAttivita.Where(x => x.FK_Macchina == idMacchina).Select(x => x.FK_Attivita).ToList();
            return db.AttivitaMacchine.Where(x => x.Attiva).OrderBy(x => x.Descrizione).ToList().Where(x => idAttivita.Contains(x.Id)).ToList();
        }

        public void AggiungiAssociazione(ProduzioneDataModel db, MacchineAttivita associazione)
        {
            db.MacchineAttivita.AddObject(associazione);
        }

        public void RimuoviAssociazione(ProduzioneDataModel db, int idMacchina, int idAttivita)
        {
            foreach (MacchineAttivita associazione in db.MacchineAttivita.Where(x => x.FK_Macchina == idMacchina && x.FK_Attivita == idAttivita).ToList())
                db.MacchineAttivita.DeleteObject(associazione);
        }
    }
}
