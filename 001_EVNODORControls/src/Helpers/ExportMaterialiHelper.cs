/*
 * Exports active materials to a semicolon-separated CSV file that the user picks in a save dialog;
 * if the dialog is cancelled, nothing is written. A material is exported when its officina flag is
 * null or false and its attivo flag is true, and rows are ordered by descrizione. A nullable
 * boolean flag prints "si" only when it holds true and "no" otherwise, and a material with no
 * category prints "-".
 */
using System.Linq;
using EVNODOR.Controls.DAL;
using System.Windows.Forms;
using EVNODOR.Controls.DAL.Model;
using System.IO;

namespace EVNODOR.Controls.Helpers
{
    public static class ExportMaterialiHelper
    {
        public static void EsportaMaterialiCSV()
        {
            PMDataModel pmEntities = ControlsDALGlobals.Instance.GetNewProductionDataContext();
            SaveFileDialog save = new SaveFileDialog();
            save.Filter = "File CSV (*.csv)|*.csv";
            save.RestoreDirectory = true;

            if (save.ShowDialog() == DialogResult.OK)
            {
                // The writer buffers its output, so the file holds every row only once Close runs
                // after the loop.
                StreamWriter sr = new StreamWriter(save.FileName);
                sr.WriteLine("Categoria;Materiale;Unita' misura;Costo;Preparazione;Coltivazione;Ripiena");
                foreach (var m in pmEntities.materiale.Where(x => (x.officina == null || x.officina == false) && x.attivo == true).OrderBy(x => x.descrizione))
                {
                    string cColt = "no";
                    string cPrep = "no";
                    string cRipi = "no";
                    string cCateg = "-";
                    if (m.coltivazione != null && m.coltivazione.Value)
                        cColt = "si";
                    if (m.preparazione != null && m.preparazione.Value)
                        cPrep = "si";
                    if (m.ripiena != null && m.ripiena.Value)
                        cRipi = "si";
                    if (m.categorie_materiale != null)
                        cCateg = m.categorie_materiale.Descrizione;

                    // Preparazione comes before Coltivazione here, matching the header order;
                    // costo is formatted with the current culture.
                    sr.WriteLine("{0};{1};{2};{3};{4};{5};{6}", cCateg, m.descrizione, m.unita, m.costo, cPrep, cColt, cRipi);
                }
                sr.Close();
            }
        }
    }
}
