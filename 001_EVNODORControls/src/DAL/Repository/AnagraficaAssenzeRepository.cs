/*
 * Reads absence-anomaly types and their per-worker assignments from a caller-supplied PMDataModel
 * into DataTables ready for binding, and queues inserts or deletes of anomaly types. No method
 * saves: Add and Delete only mark the object in the context, and the caller decides when to
 * persist. The two assignment methods build the same eight columns and differ only in the date
 * filter.
 */
using System;
using System.Linq;
using System.Data;
using EVNODOR.Controls.DAL.Model;

namespace EVNODOR.Controls.DAL.Repository
{
    public class AnagraficaAssenzeRepository
    {
        /// <summary>
        /// Lists only entries with Attivo true, sorted by Descrizione; columns added without a type
        /// default to string.
        /// </summary>
        internal System.Data.DataTable GetDati(PMDataModel db)
        {
            DataTable result = new DataTable();

            result.Columns.Add("Id", typeof(Int32));
            result.Columns.Add("Descrizione");

            foreach (var item in db.anomalie_presenze.Where(x => x.Attivo == true).OrderBy(x => x.Descrizione))
            {
                var riga = result.NewRow();
                riga["Id"] = item.Id;
                riga["Descrizione"] = item.Descrizione;

                result.Rows.Add(riga);
            }

            return result;
        }

        public System.Data.DataTable GetIndennitaAssegnate(PMDataModel db, DateTime dataAssegnazione)
        {
            DataTable result = new DataTable();

            result.Columns.Add("Id", typeof(Int32));
            result.Columns.Add("Data", typeof(DateTime));
            result.Columns.Add("Dipendente");
            result.Columns.Add("TipoVariazione");
            result.Columns.Add("Durata");
            result.Columns.Add("Note");
            result.Columns.Add("AssegnatoDa");
            result.Columns.Add("Capoturno");

            // Matches Data by exact equality, so any stored time part must equal the one in
            // dataAssegnazione; rows come sorted by surname, then first name.
            foreach (var item in db.anomalie_presenze_operai
                .Where(x => x.Data == dataAssegnazione)
                .OrderBy(x => x.operaio.cognome)
                .ThenBy(x => x.operaio.nome))
            {
                var riga = result.NewRow();
                riga["Id"] = item.Id;

                riga["Data"] = item.Data;
                riga["Dipendente"] = string.Format("{0} {1}", item.operaio.cognome, item.operaio.nome);
                riga["TipoVariazione"] = item.anomalie_presenze.Descrizione;

                // Both parts must be present; they are printed unpadded, so Ore 2 and Minuti 5
                // give "2:5", while a missing part gives the placeholder text.
                if (item.Ore.HasValue && item.Minuti.HasValue)
                    riga["Durata"] = string.Format("{0}:{1}", item.Ore, item.Minuti);
                else
                    riga["Durata"] = "Non inserita";

                riga["Note"] = item.Note;
                // operaio1 is a second worker link: its full name fills AssegnatoDa and its
                // matricola fills Capoturno.
                riga["AssegnatoDa"] = string.Format("{0} {1}", item.operaio1.cognome, item.operaio1.nome);
                riga["Capoturno"] = item.operaio1.matricola;

                result.Rows.Add(riga);
            }

            return result;
        }

        internal System.Data.DataTable GetAnomaliePeriodo(PMDataModel db, DateTime dal, DateTime al)
        {
            DataTable result = new DataTable();

            result.Columns.Add("Id", typeof(Int32));
            result.Columns.Add("Data", typeof(DateTime));
            result.Columns.Add("Dipendente");
            result.Columns.Add("TipoVariazione");
            result.Columns.Add("Durata");
            result.Columns.Add("Note");
            result.Columns.Add("AssegnatoDa");
            result.Columns.Add("Capoturno");

            // Both bounds are inclusive, so rows whose Data equals dal or al are kept.
            foreach (var item in db.anomalie_presenze_operai
                .Where(x => x.Data >= dal && x.Data <= al)
                .OrderBy(x => x.operaio.cognome)
                .ThenBy(x => x.operaio.nome))
            {
                var riga = result.NewRow();
                riga["Id"] = item.Id;

                riga["Data"] = item.Data;
                riga["Dipendente"] = string.Format("{0} {1}", item.operaio.cognome, item.operaio.nome);
                riga["TipoVariazione"] = item.anomalie_presenze.Descrizione;

                if (item.Ore.HasValue && item.Minuti.HasValue)
                    riga["Durata"] = string.Format("{0}:{1}", item.Ore, item.Minuti);
                else
                    riga["Durata"] = "Non inserita";

                riga["Note"] = item.Note;
                riga["AssegnatoDa"] = string.Format("{0} {1}", item.operaio1.cognome, item.operaio1.nome);
                riga["Capoturno"] = item.operaio1.matricola;

                result.Rows.Add(riga);
            }

            return result;
        }

        internal anomalie_presenze GetById(PMDataModel db, int id)
        {
            // Returns null when no row has that Id.
            return db.anomalie_presenze.FirstOrDefault(x => x.Id == id);
        }

        public void Add(PMDataModel db, anomalie_presenze item)
        {
            // AddObject only queues the insert; it reaches the database when the caller saves the
            // context.
            db.anomalie_presenze.AddObject(item);
        }

        public void Delete(PMDataModel db, anomalie_presenze item)
        {
            // The item must belong to this same context, for example as returned by GetById on it;
            // DeleteObject marks it for deletion on the next save.
            db.anomalie_presenze.DeleteObject(item);
        }
    }
}
