using System;
using System.Collections.Generic;
using System.Linq;
using LinqDataAccess.Produzione.Model;

namespace LinqDataAccess.Produzione.Repository
{
    public class ReportUtilizzoEsplosivoRepository
    {
        /// <summary>
        /// The reports of the days dal to al, both included; the caller orders and filters further.
        /// </summary>
        public IQueryable<rapportino> GetRapportiniByData(ProduzioneDataModel db, DateTime dal, DateTime al)
        {
            return DatiPeriodo.RapportiniPeriodo(db, dal, al);
        }

        public IEnumerable<cantiere> GetCantieri(ProduzioneDataModel db)
        {
            return db.cantiere.OrderBy(x => x.nome).ToList();
        }

        public IEnumerable<esplosivo> GetAllEsplosivi(ProduzioneDataModel db)
        {
            return db.esplosivo.OrderBy(x => x.descrizione).ToList();
        }
    }
}
