/*
 * Serves the tunnel-advancement screens: it lists levels and the sites of one level for selection,
 * queues inserts and deletes of advancement records in a caller-supplied context, and builds a
 * table of the records touching the current year.
 */
using System.Collections.Generic;
using System.Linq;
using EVNODOR.Controls.DAL.Model;
using LinqDataAccess;
using System;
using System.Data;

namespace EVNODOR.Controls.DAL.Repository
{
	public class AvanzamentoCantieriRepository
	{
        public IList<livelli> GetAllLivelli(PMDataModel db)
        {
            return db.livelli.OrderBy(x => x.descrizione).ToList();
        }

        public IList<cantiere> GetAllCantieriByIdLivello(PMDataModel db, int idLivello)
        {
            return db.cantiere.Where(x => x.livello == idLivello).OrderBy(x => x.nome).ToList();
        }

        public void Add(PMDataModel db, avanzamento_galleria avanzamento)
        {
            // The record is queued only when DALHelpers.CanAdd approves it; otherwise the call
            // does nothing and reports nothing.
            if (DALHelpers.CanAdd(db, avanzamento))
                db.avanzamento_galleria.AddObject(avanzamento);
        }

        public void Delete(PMDataModel db, avanzamento_galleria avanzamento)
        {
            db.avanzamento_galleria.DeleteObject(avanzamento);
        }

        internal DataTable GetDatiAvanzamento(PMDataModel db)
        {
            DataTable result = new DataTable();
            result.Columns.Add("Id", typeof(Int32));
            result.Columns.Add("Dal", typeof(DateTime));
            result.Columns.Add("Al", typeof(DateTime));
            result.Columns.Add("Cantiere");
            result.Columns.Add("Metri", typeof(Double));

            // The window runs from 1 January of this year to now, and a record is kept if its span
            // overlaps it, so one running from 20 December of last year to 5 January still
            // appears.
            DateTime dataInizio = new DateTime(DateTime.Now.Year, 1, 1);
            DateTime dataFine = DateTime.Now;

            foreach (var item in db.avanzamento_galleria
                .Where(x => x.Dal <= dataFine && x.Al >= dataInizio)
                .OrderByDescending(x => x.Dal))
            {
                var riga = result.NewRow();

                riga["Id"] = item.Id;

                // Records with a null Dal or Al fail the SQL comparisons above and are filtered
                // out, so Value does not meet a null here.
                riga["Dal"] = item.Dal.Value;
                riga["Al"] = item.Al.Value;

                if (item.cantiere == null)
                    riga["Cantiere"] = "Non impostato";
                else
                    riga["Cantiere"] = item.cantiere.nome;

                riga["Metri"] = item.Metri;

                result.Rows.Add(riga);
            }
            
            return result;
        }

        internal avanzamento_galleria GetAvanzamentoById(PMDataModel db, int key)
        {
            return db.avanzamento_galleria.FirstOrDefault(x => x.Id == key);
        }
    }
}
