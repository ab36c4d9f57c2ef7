/*
 * Fills an Excel sheet with blasting periods: it walks the daily reports of the date range, sorted
 * by site and date, and treats each report with explosive usage as the start of a period that
 * collects tonnages from the following reports. A period closes when a later report uses explosive
 * again, when machines counted for advancement work at least the minimum hours, or when the site
 * changes. The closing report writes one row per explosive usage of the period. The open period is
 * carried between iterations in local variables, so the order of the checks inside the loop
 * decides which closing reason wins.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using LinqDataAccess;
using LinqDataAccess.Produzione.Model;
using LinqDataAccess.Produzione.Repository;
using Excel = Microsoft.Office.Interop.Excel;

namespace EVNODOR.Controls.Helpers
{
    public static class ReportUtilizzoEsplosivoHelperClass
    {
        /// <summary>
        /// minOreMacchineAbbattimento is the hour threshold for a machine use to close a period;
        /// idCantiere and idEsplosivo, when given, narrow the reports to one site or to reports
        /// using one explosive.
        /// </summary>
        public static void CreaReport(Excel._Worksheet wSheet,
                                      DateTime dataInizio, DateTime dataFine, int minOreMacchineAbbattimento,
                                      int? idCantiere, int? idEsplosivo)
        {
            ProduzioneDataModel db = LinqDALGlobals.Instance.GetNewProduzioneDataContext();

            ReportUtilizzoEsplosivoRepository rep = new ReportUtilizzoEsplosivoRepository();

            int rowInsert = 2;

            // Site, counter, opening date, tonnages and usages of the open period are kept across
            // reports until the next period opens.
            cantiere cantiereRifPeriodo = null;
            DateTime? dataApertura = null;
            DateTime? dataChiusura = null;

            double tonnellateVulcaniche = 0, tonnellatePelite = 0;

            double totVulcaniche, totPelite, totSterile;

            bool primaVolta = true;
            bool inPeriodo = false;
            bool cambioPrecedenzaEsplosivo = false;

            MotivoFinePeriodo motivoFinePeriodo = MotivoFinePeriodo.NuovoUtilizzoEsplosivo;
            String descrizioneMacchineAbbattimento = string.Empty;

            List<utilizzo_esplosivo> utilizzoEsplosivoPeriodo = new List<utilizzo_esplosivo>();

            int counterPeriodi = 0;

            // The site-then-date order keeps each site's reports together, which the site-change
            // check below relies on.
            IQueryable<rapportino> r = rep.GetRapportiniByData(db, dataInizio, dataFine)
                .OrderBy(x => x.cantiere)
                .ThenBy(x => x.data);
            
            if (idCantiere.HasValue)
            {
                r = r.Where(x => x.cantiere == idCantiere.Value);
            }

            if (idEsplosivo.HasValue)
            {
                // With this filter only reports that used the explosive remain, so reports between
                // two uses add no tonnage, and every remaining report closes the previous period
                // and opens a new one; the period still lists all usages of the report, not just
                // that explosive.
                r = r.Where(x => x.utilizzo_esplosivo.Count(y => y.esplosivo == idEsplosivo) > 0);
            }


            foreach (rapportino rapportino in r)
            {
                // Checked first: once it ends the period, the machine and site checks below see
                // inPeriodo false and cannot overwrite the reason, so UE wins over UMA, which wins
                // over a site change.
                if (!primaVolta && (rapportino.utilizzo_esplosivo.Count() > 0) && inPeriodo)
                {
                    if (inPeriodo)
                    {
                        Console.WriteLine("--> CAMBIO PERIODO PER NUOVO UTILIZZO DI ESPLOSIVO");

                        cambioPrecedenzaEsplosivo = true;
                        inPeriodo = false;
                        motivoFinePeriodo = MotivoFinePeriodo.NuovoUtilizzoEsplosivo;
                    }

                }


                descrizioneMacchineAbbattimento = string.Empty;
                if (!primaVolta && (rapportino.utilizzo_macchine.Count > 0))
                {
                    string descrizioneMacchine = string.Empty;

                    bool macchineInAbbattimento = false;
                    foreach (utilizzo_macchine utilizzoMacchina in rapportino.utilizzo_macchine)
                    {
                        // A machine counts only if its activity has ConteggiaAvanzamento set and
                        // its hours reach the threshold; with a threshold of 4, a use of 4 hours
                        // counts and one of 3 does not.
                        if ((utilizzoMacchina.AttivitaMacchine != null) && (utilizzoMacchina.AttivitaMacchine.ConteggiaAvanzamento) && (utilizzoMacchina.ore >= minOreMacchineAbbattimento))
                        {
                            descrizioneMacchine += String.Format("{0}: {1} ore", utilizzoMacchina.macchine.descrizione, utilizzoMacchina.ore);
                            macchineInAbbattimento = true;
                        }
                    }
                    if (macchineInAbbattimento && inPeriodo)
                    {
                        Console.WriteLine("--> CAMBIO PERIODO PER UTILIZZO MACCHINE IN ABBATTIMENTO");
                        inPeriodo = false;
                        cambioPrecedenzaEsplosivo = true;
                        motivoFinePeriodo = MotivoFinePeriodo.UtilizzoMacchineAbbattimento;

                        // Kept only when this report closes the period, so column 10 is filled on
                        // UMA rows and is empty otherwise, since it is cleared for each report.
                        descrizioneMacchineAbbattimento = descrizioneMacchine;
                    }

                }

                /* Mi assicuro che il calcolo del periodo vada comunque eseguito se cantiere differente... ma solo se sono comunque in un altro periodo 
                 * 
                 * Sono nello stesso cantiere rimango in periodo
                 */
                if ((cantiereRifPeriodo == null) || ((cantiereRifPeriodo.id != rapportino.cantiere1.id) && inPeriodo))
                {

                    // Until a first period opens, cantiereRifPeriodo is null and this branch runs
                    // on each report, but with no opening date it writes nothing; afterwards a
                    // site change only matters while a period is open.
                    Console.WriteLine("--> CAMBIO PERIODO PERCHE' ALTRO CANTIERE");
                    cambioPrecedenzaEsplosivo = true;
                    inPeriodo = false;
                    motivoFinePeriodo = MotivoFinePeriodo.UltimoUtilizzoCantiere;
                }


                if (cambioPrecedenzaEsplosivo && (dataApertura != null))
                {
                    Console.WriteLine("--> STAMPO RIGA PERIODO / CANTIERE APPENA CHIUSO");

                    cambioPrecedenzaEsplosivo = false;

                    /* Se sono al primo record non stampo separatamente tutte le precedenze
                     * (tanto non ce ne sono)
                     */


                    dataChiusura = rapportino.data;


                    // Each usage of the closed period gets its own row, repeating the site, period
                    // number, dates, period totals and reason; dataChiusura is the date of the
                    // report that closed it.
                    foreach (utilizzo_esplosivo utilizzoEsplosivo in utilizzoEsplosivoPeriodo)
                    {

                        wSheet.Cells[rowInsert, 1] = string.Format("{0} [{1}]", cantiereRifPeriodo.nome, cantiereRifPeriodo.id);
                        wSheet.Cells[rowInsert, 2] = counterPeriodi;
                        wSheet.Cells[rowInsert, 3] = dataApertura.Value;


                        wSheet.Cells[rowInsert, 4] = utilizzoEsplosivo.esplosivo1.descrizione;
                        wSheet.Cells[rowInsert, 5] = utilizzoEsplosivo.quantita; //Q.tà consumata

                        /* Indipendente da tutte le precedenze, la prima precedenza nel
                         * singolo record è quella di riferimento */


                        wSheet.Cells[rowInsert, 6] = tonnellateVulcaniche; //TOTALE VULCANICHE
                        wSheet.Cells[rowInsert, 7] = tonnellatePelite; //TOTALE PELITE

                        wSheet.Cells[rowInsert, 8] = dataChiusura.Value;

                        switch (motivoFinePeriodo)
                        {
                            case MotivoFinePeriodo.NuovoUtilizzoEsplosivo:
                                wSheet.Cells[rowInsert, 9] = "UE";
                                break;
                            case MotivoFinePeriodo.UtilizzoMacchineAbbattimento:
                                wSheet.Cells[rowInsert, 9] = "UMA";
                                break;
                            case MotivoFinePeriodo.UltimoUtilizzoCantiere:
                                // The leading apostrophe makes Excel store the cell as text.
                                wSheet.Cells[rowInsert, 9] = "'-";
                                break;
                            default:
                                break;
                        }
                        wSheet.Cells[rowInsert, 10] = descrizioneMacchineAbbattimento;

                        rowInsert++;
                    }
                }

                /* Ultimo utilizzo di esplosivo */

                if (rapportino.utilizzo_esplosivo.Count > 0)
                {
                    Console.WriteLine(String.Format("--> NUOVO UTILIZZO DI ESPLOSIVO, INIZIO UN NUOVO PERIODO. CANTIERE: {0} ID: {1}", rapportino.cantiere1.nome, rapportino.cantiere1.id));

                    // The same report that closed a period may open the next one here, and its
                    // extraction then counts toward the new period.
                    cantiereRifPeriodo = rapportino.cantiere1;

                    inPeriodo = true;
                    // A change flagged while no period was open (the first report) closes nothing.
                    cambioPrecedenzaEsplosivo = false;
                    primaVolta = false;

                    counterPeriodi++;

                    dataApertura = rapportino.data;
                    tonnellatePelite = 0;
                    tonnellateVulcaniche = 0;

                    // The previous period's usages were already written above, so the list now
                    // holds only this report's usages.
                    utilizzoEsplosivoPeriodo.Clear();

                    foreach (utilizzo_esplosivo utilizzo_esplosivo in rapportino.utilizzo_esplosivo)
                    {
                        utilizzoEsplosivoPeriodo.Add(utilizzo_esplosivo);
                    }
                }

                /* conteggio il talco */
                if (inPeriodo)
                {
                    Console.WriteLine("--> SONO ALL'INTERNO DI UN PERIODO, CONTEGGIO IL TALCO");
                    totVulcaniche = 0;
                    totPelite = 0;
                    totSterile = 0;
                    foreach (estrazione estr in rapportino.estrazione)
                    {
                        // Doc and white count in full and grey is weighted by the report's
                        // coefficient; any null doc, bianco, grigio, sterile_talcoso or sterile
                        // throws on Value.
                        totVulcaniche += ((estr.doc.Value + estr.bianco.Value) * estr.tonnellateBenna) + (estr.grigio.Value * estr.tonnellateBenna * (rapportino.coefficiente / 100));
                        totPelite += estr.sterile_talcoso.Value * estr.tonnellateBenna;
                        totSterile += estr.sterile.Value * estr.tonnellateBenna;
                    }

                    tonnellateVulcaniche += totVulcaniche;
                    // The pelite total includes the volcanic tonnes too: with totVulcaniche 50,
                    // totSterile 20 and totPelite 10, it grows by 80.
                    tonnellatePelite += totVulcaniche + totSterile + totPelite; /* Senza coefficiente */

                }
            }
        }
    }
}
