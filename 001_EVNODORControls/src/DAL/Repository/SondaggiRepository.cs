/*
 * Builds read-only views over the sondaggi entity set of a PMDataModel context. One method copies
 * recent sondaggi rows into a DataTable with fixed columns, sorted by cantiere name then sondaggio
 * name. The other adds up metri, days and turni of the rows whose fine_foro falls in a given range
 * into a SondaggiHelper, with one group of totals per zona.
 */
using System;
using System.Linq;
using System.Data;
using EVNODOR.Controls.DAL.Model;
using System.Linq.Expressions;
using EVNODOR.Controls.Helpers;

namespace EVNODOR.Controls.DAL.Repository
{
    public class SondaggiRepository
    {
        public DataTable GetSondaggi(PMDataModel db, DateTime dataInserimento)
        {
            DataTable sondaggi = new DataTable();
            sondaggi.Columns.Add("Id", typeof(int));
            sondaggi.Columns.Add("Cantiere", typeof(string));
            sondaggi.Columns.Add("DescrizioneSondaggio", typeof(string));
            sondaggi.Columns.Add("InizioForo", typeof(DateTime));
            sondaggi.Columns.Add("FineForo", typeof(DateTime));
            sondaggi.Columns.Add("Metri", typeof(double));
            sondaggi.Columns.Add("Turni", typeof(int));

            // The cutoff is midnight fifteen days before dataInserimento, so the time of day is
            // dropped. For example, 14:30 on day 20 gives 00:00 on day 5, and every row with
            // inizio_foro at or after that point is listed.
            var dataCheck = dataInserimento.Date.AddDays(-15);

            foreach (var sondaggio in (from x in db.sondaggi where x.inizio_foro >= dataCheck orderby x.cantiere1.nome, x.nome select x))
            {
                var row = sondaggi.NewRow();
                row["Id"] = sondaggio.id;
                // cantiere1 is read through lazy loading here, so this line may run an extra query
                // for a cantiere not yet loaded into the context.
                row["Cantiere"] = sondaggio.cantiere1.nome;
                row["DescrizioneSondaggio"] = sondaggio.nome;
                // The short date string goes into a DateTime column, which converts it back to a
                // DateTime, so the stored value has no time of day.
                row["InizioForo"] = sondaggio.inizio_foro.ToShortDateString();
                // A sondaggio whose fine_foro is not set gets DBNull in FineForo instead of a
                // date.
                if (sondaggio.fine_foro.HasValue)
                    row["FineForo"] = sondaggio.fine_foro.Value.ToShortDateString();
                else
                    row["FineForo"] = DBNull.Value;
                row["Metri"] = sondaggio.metri;
                row["Turni"] = sondaggio.turni;

                sondaggi.Rows.Add(row);
            }
            //ritorno la lista dei sondaggi
            return sondaggi;
        }

        public SondaggiHelper GetTotaliSondaggi(PMDataModel db, DateTime dataInizio, DateTime dataFine)
        {
            var sondaggiHelper = new SondaggiHelper();

            // The filter is on fine_foro only, with both ends inclusive. A row with no fine_foro
            // never matches in SQL, so it is left out of every total.
            var sondaggiNord = from x in db.sondaggi where x.fine_foro <= dataFine && x.fine_foro >= dataInizio && x.cantiere1.zona == 0 select x;

            foreach (var sondaggio in sondaggiNord)
            {
                sondaggiHelper.MetriNord += sondaggio.metri.Value;
                // Days counts both end days. Start and end on the same day give 0 + 1 = 1; day 3
                // to day 7 at the same time of day give 4 + 1 = 5. A null metri or turni on any
                // matched row makes .Value throw InvalidOperationException.
                sondaggiHelper.GiorniNord += (sondaggio.fine_foro - sondaggio.inizio_foro).Value.Days + 1;
                sondaggiHelper.TurniNord += sondaggio.turni.Value;
            }

            // Each zona runs its own query and database round trip, and its sums go into separate
            // fields of the same helper.
            var sondaggiSud = from x in db.sondaggi where x.fine_foro <= dataFine && x.fine_foro >= dataInizio && x.cantiere1.zona == 1 select x;
            foreach (var sondaggio in sondaggiSud)
            {
                sondaggiHelper.MetriSud += sondaggio.metri.Value;
                sondaggiHelper.GiorniSud += (sondaggio.fine_foro - sondaggio.inizio_foro).Value.Days + 1;
                sondaggiHelper.TurniSud += sondaggio.turni.Value;
            }

            // Zona 3 goes into the EstSud totals.
            var sondaggiEstSud = from x in db.sondaggi where x.fine_foro <= dataFine && x.fine_foro >= dataInizio && x.cantiere1.zona == 3 select x;
            foreach (var sondaggio in sondaggiEstSud)
            {
                sondaggiHelper.MetriEstSud += sondaggio.metri.Value;
                sondaggiHelper.GiorniEstSud += (sondaggio.fine_foro - sondaggio.inizio_foro).Value.Days + 1;
                sondaggiHelper.TurniEstSud += sondaggio.turni.Value;
            }

            // Zona 4 goes into the EstNord totals. Any other zona value is never totalled.
            var sondaggiEstNord = from x in db.sondaggi where x.fine_foro <= dataFine && x.fine_foro >= dataInizio && x.cantiere1.zona == 4 select x;
            foreach (var sondaggio in sondaggiEstNord)
            {
                sondaggiHelper.MetriEstNord += sondaggio.metri.Value;
                sondaggiHelper.GiorniEstNord += (sondaggio.fine_foro - sondaggio.inizio_foro).Value.Days + 1;
                sondaggiHelper.TurniEstNord += sondaggio.turni.Value;
            }

            return sondaggiHelper;
        }
    }
}
