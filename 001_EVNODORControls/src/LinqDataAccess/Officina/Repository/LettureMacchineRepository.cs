using System;
using System.Data;
using System.Linq;
using LinqDataAccess.Officina.Model;

namespace LinqDataAccess.Officina.Repository
{
    /// <summary>
    /// Descriptions of the readings taken on a machine. The caller saves.
    /// </summary>
    public class LettureMacchineRepository
    {
        public void AggiungiDescrizioneLetturaMacchina(OfficinaDataModel db, descrizioni_letture_macchine descrizione)
        {
            db.descrizioni_letture_macchine.AddObject(descrizione);
        }

        public void EliminaDescrizioneLetturaMacchina(OfficinaDataModel db, descrizioni_letture_macchine descrizione)
        {
            db.descrizioni_letture_macchine.DeleteObject(descrizione);
        }

        public descrizioni_letture_macchine GetDescrizioneLetturaById(OfficinaDataModel db, int id)
        {
            return db.descrizioni_letture_macchine.FirstOrDefault(x => x.Id == id);
        }

        /// <summary>
        /// Grid source: column 0 is the id, which the form hides and reads back on double click.
        /// </summary>
        public DataTable GetAllDescrizioniLettureByIdMacchinaDT(OfficinaDataModel db, int idMacchina)
        {
            DataTable result = new DataTable();
            result.Columns.Add("Id", typeof(Int32));
            result.Columns.Add("Descrizione", typeof(String));
            foreach (descrizioni_letture_macchine descrizione in db.descrizioni_letture_macchine.Where(x => x.FK_Macchina == idMacchina).OrderBy(x => x.Descrizione))
                result.Rows.Add(descrizione.Id, descrizione.Descrizione);
            return result;
        }
    }
}
