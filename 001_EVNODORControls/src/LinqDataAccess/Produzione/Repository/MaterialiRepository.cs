using System.Linq;
using LinqDataAccess.Produzione.Model;

namespace LinqDataAccess.Produzione.Repository
{
    public class MaterialiRepository
    {
        /// <summary>
        /// The material category with the given name (column 6 of the imported sheet). The
        /// categories come only from these sheets, so a name not yet known is added and saved at
        /// once, and the caller gets its new Id. An empty cell names no category: null.
        /// </summary>
        public static categorie_materiale GetCatByNome(ProduzioneDataModel db, string nome)
        {
            nome = nome.Trim();
            if (nome.Length == 0)
                return null;
            categorie_materiale categoria = db.categorie_materiale.FirstOrDefault(x => x.Descrizione == nome);
            if (categoria == null)
            {
                categoria = new categorie_materiale();
                categoria.Descrizione = nome;
                db.categorie_materiale.AddObject(categoria);
                db.SaveChanges();
            }
            return categoria;
        }
    }
}
