using System.Collections.Generic;
using System.Linq;
using LinqDataAccess.Produzione.Model;

namespace LinqDataAccess.Produzione.Repository
{
    /// <summary>
    /// Glossary of the site activities; deletion is a cleared Attiva. The caller saves.
    /// </summary>
    public class GlossarioAttivitaCantieriRepository
    {
        /// <summary>
        /// Adds a new entry; an entry already tracked (an edit) is left to SaveChanges.
        /// </summary>
        public void Add(ProduzioneDataModel db, GlossarioAttivitaCantieri attivita)
        {
            if (DALHelpers.CanAdd(db, attivita))
                db.GlossarioAttivitaCantieri.AddObject(attivita);
        }

        public IEnumerable<GlossarioAttivitaCantieri> GetAttivitaCantieriAttive(ProduzioneDataModel db)
        {
            return db.GlossarioAttivitaCantieri.Where(x => x.Attiva).OrderBy(x => x.Nome).ToList();
        }

        public IEnumerable<GlossarioAttivitaCantieri> GetAttivitaCantieriInattive(ProduzioneDataModel db)
        {
            return db.GlossarioAttivitaCantieri.Where(x => !x.Attiva).OrderBy(x => x.Nome).ToList();
        }

        public GlossarioAttivitaCantieri GetAttivitaCantieriById(ProduzioneDataModel db, int id)
        {
            return db.GlossarioAttivitaCantieri.FirstOrDefault(x => x.Id == id);
        }
    }
}
