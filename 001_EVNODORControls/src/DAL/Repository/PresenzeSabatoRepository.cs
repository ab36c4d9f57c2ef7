/*
 * Lists the attendance rows of one date with the given Saturday shift flags as a table of Id,
 * matricola and full name, sorted by surname, then first name.
 */
using System;
using System.Linq;
using EVNODOR.Controls.DAL.Model;
using System.Data;

namespace EVNODOR.Controls.DAL.Repository
{
    public class PresenzeSabatoRepository
    {
        public System.Data.DataTable GetDatiSabato(PMDataModel db, DateTime data, bool primoTurno, bool secondoTurno)
        {
            DataTable result = new DataTable();
            result.Columns.Add("Id", typeof(Int32));
            result.Columns.Add("Matricola");
            result.Columns.Add("Dipendente");

            // Both flags are matched for equality, not as an either-or: passing false and false
            // returns only workers on neither shift, and the date must match exactly.
            foreach (var item in db.presenza
                .Where(x => x.data == data && x.primo_turno_sabato == primoTurno && x.secondo_turno_sabato == secondoTurno)
                .OrderBy(x => x.operaio.cognome)
                .ThenBy(x => x.operaio.nome))
            {
                var riga = result.NewRow();

                riga["Id"] = item.id;
                riga["Matricola"] = item.operaio.matricola;
                riga["Dipendente"] = string.Format("{0} {1}", item.operaio.cognome, item.operaio.nome);

                result.Rows.Add(riga);
            }

            return result;
        }
    }
}
