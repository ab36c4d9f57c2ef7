using System;
using System.Linq;
using System.Collections.Generic;
using System.Data;
using EVNODOR.Controls.DAL.Model;
using System.Linq.Expressions;
using EVNODOR.Controls.Helpers;

namespace EVNODOR.Controls.DAL.Repository
{
    public class ProduzioneRepository
    {
        /// <summary>
        /// Ritorna la lista dei Rapportini filtrati per data
        /// </summary>
        /// <param name="db"></param>
        /// <param name="fromDate"></param>
        /// <param name="toDate"></param>
        /// <returns></returns>
        public IList<rapportino> GetRapportiniByData(PMDataModel db, DateTime fromDate, DateTime toDate)
        {
            // Both bounds are inclusive and compared as full DateTime values, so a toDate at
            // midnight leaves out reports stamped later that same day. Rows are sorted by date,
            // then site name, then zona; reading cantiere1 inside the query makes it a join, so
            // reports without a linked site may be dropped.
            return (from x in db.rapportino where x.data>=fromDate && x.data<=toDate orderby x.data, x.cantiere1.nome, x.cantiere1.zona select x).ToList();
        }
        /// <summary>
        /// Ritorna la lista degli avanzamenti filtrati per data
        /// </summary>
        /// <param name="db"></param>
        /// <param name="fromDate"></param>
        /// <param name="toDate"></param>
        /// <returns></returns>
        public IList<avanzamento_galleria> GetAvanzamentoGalleriaByData(PMDataModel db, DateTime fromDate, DateTime toDate)
        {
            // Overlap test rather than containment: a period from Dal to Al is returned when any
            // part of it falls inside the range. For example, a period 28th to 5th matches a range
            // 1st to 31st. No ordering is applied.
            return (from x in db.avanzamento_galleria where x.Dal <= toDate && x.Al >= fromDate select x).ToList();
        }
        /// <summary>
        /// Ritorna il numero di rapportini di Avanzamento per ogni cantiere in un dato range di giorni
        /// </summary>
        /// <param name="db"></param>
        /// <param name="fromDate"></param>
        /// <param name="toDate"></param>
        /// <returns></returns>
        public int CountRapportiniAvanzamentoByDataAndIdCantiere(PMDataModel db, DateTime fromDate, DateTime toDate, int idCantiere)
        {
            // A report counts when at least one machine use has an activity with
            // ConteggiaAvanzamento set, or when effettuato_avanzamento is explicitly true. A null
            // effettuato_avanzamento counts as false. Both bounds are inclusive.
            return db.rapportino.Count(x => x.data >= fromDate && x.data <= toDate && x.cantiere==idCantiere && ((x.utilizzo_macchine.Count(y => y.AttivitaMacchine.ConteggiaAvanzamento == true) > 0) || (x.effettuato_avanzamento.HasValue && x.effettuato_avanzamento.Value==true)));
        }
        /// <summary>
        /// Ritorna il numero di rapportini per ogni cantiere in un dato range di giorni
        /// </summary>
        /// <param name="db"></param>
        /// <param name="fromDate"></param>
        /// <param name="toDate"></param>
        /// <param name="idCantiere"></param>
        /// <returns></returns>
        public int CountRapportiniByDataAndIdCantiere(PMDataModel db, DateTime fromDate, DateTime toDate, int idCantiere)
        {
            // Counts every report of the site inside the inclusive date range, whatever its
            // content; the result is zero when nothing matches.
            return db.rapportino.Count(x => x.data >= fromDate && x.data <= toDate && x.cantiere==idCantiere);
        }
        /// <summary>
        /// Ritorna la lista degli avanzamenti per cantiere filtrati per data
        /// </summary>
        /// <param name="db"></param>
        /// <param name="fromDate"></param>
        /// <param name="toDate"></param>
        /// <returns></returns>
        public IList<avanzamento_galleria> GetAvanzamentoCantieri(PMDataModel db, DateTime fromDate, DateTime toDate)
        {
            // Same overlap filter as GetAvanzamentoGalleriaByData, so the two methods return the
            // same rows.
            return db.avanzamento_galleria.Where(x => x.Dal <= toDate && x.Al >= fromDate).ToList();
        }
        
    }
}
