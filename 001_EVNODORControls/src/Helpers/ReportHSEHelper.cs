/*
 * Fills a caller-supplied Excel worksheet with the worker and machine hours of each shift report
 * in a date range. For each report it builds rows in a scratch list. Each worker takes the first
 * row still lacking worker data, and each machine from utilisation, extraction and fill records
 * takes the first row lacking machine data. Workers and machines therefore sit side by side, and a
 * new row is added only when one side runs out. Rows are written from row 2 downward, and a border
 * grid is drawn from A1 to the last row written.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using EVNODOR.Controls.DAL.Repository;
using EVNODOR.Controls.DAL;
using System.Windows.Forms;
using EVNODOR.Controls.DAL.Model;
using Excel = Microsoft.Office.Interop.Excel;

namespace EVNODOR.Controls.Helpers
{
    public static class ReportHSEHelper
    {
        /// <summary>
        /// One output row, built from a report. The constructor copies the header fields and clears
        /// both flags; worker and machine columns are filled in later by the pairing loops.
        /// </summary>
        public class EntryReportHSE
        {
            public EntryReportHSE(rapportino rapportino)
            {
                Data = rapportino.data;
                Turno = rapportino.turno1.nome;
                Capoturno = string.Format("{0} {1}", rapportino.operaio.cognome, rapportino.operaio.nome);
                TipologiaAttivita = rapportino.lavoro1.descrizione;
                HasDatiOperaio = false;
                HasDatiMacchina = false;
                Cantiere = rapportino.cantiere1.nome;
            }

            public DateTime Data { get; set; }
            public string Turno { get; set; }
            public string Capoturno { get; set; }
            public string Cantiere { get; set; }
            public string Matricola { get; set; }
            public string TipologiaAttivita { get; set; }
            public double OreDipendente { get; set; }
            public string Macchina { get; set; }
            public double OreMacchina { get; set; }
            public bool HasDatiOperaio { get; set; }
            public bool HasDatiMacchina { get; set; }
        }

        public static void GeneraReportHSE(ref Excel.Worksheet wSheet, DateTime dal, DateTime al)
        {
            // Starts at 2 because this method writes nothing to row 1, although the bordered range
            // still includes it.
            int indexRow = 2;
            ProduzioneRepository pRepo = new ProduzioneRepository();
            PMDataModel pmEntities = ControlsDALGlobals.Instance.GetNewProductionDataContext();
            List<EntryReportHSE> lstEntry = new List<EntryReportHSE>();
            List<EntryReportHSE> tmp = new List<EntryReportHSE>();
            foreach (var r in pRepo.GetRapportiniByData(pmEntities, dal, al))
            {
                // Clearing per report keeps workers and machines from one report from being paired
                // with another report's rows.
                tmp.Clear();
                foreach (var c in r.cdc_operai)
                {
                    bool isNew = false;
                    int index = 0;
                    // Picks the first row without a worker. For example, a report with 3 workers
                    // and 2 machines yields 3 rows: two with both a worker and a machine, and one
                    // with the worker only, where Macchina is null and OreMacchina is 0.
                    EntryReportHSE entry = tmp.FirstOrDefault(x => x.HasDatiOperaio == false);
                    if (entry == null)
                    {
                        entry = new EntryReportHSE(r);
                        isNew = true;
                    }
                    else
                    {
                        index = tmp.IndexOf(entry);
                    }

                    entry.Matricola = c.matricola;
                    entry.OreDipendente = c.ore;
                    entry.HasDatiOperaio = true;
                    // New rows are appended; an existing row has already been updated in place
                    // through its reference.
                    if (isNew)
                        tmp.Add(entry);
                    else
                        tmp[index] = entry;
                }

                foreach (var u in r.utilizzo_macchine)
                {
                    bool isNew = false;
                    int index = 0;
                    // The machine flag is checked on its own, so machines fill rows created by
                    // workers before any new rows are added.
                    EntryReportHSE entry = tmp.FirstOrDefault(x => x.HasDatiMacchina == false);
                    if (entry == null)
                    {
                        entry = new EntryReportHSE(r);
                        isNew = true;
                    }
                    else
                    {
                        index = tmp.IndexOf(entry);
                    }

                    entry.Macchina = u.macchine.descrizione;
                    // Null hours are written as 0.
                    if (u.ore.HasValue)
                        entry.OreMacchina = u.ore.Value;
                    else
                        entry.OreMacchina = 0;
                    entry.HasDatiMacchina = true;
                    if (isNew)
                        tmp.Add(entry);
                    else
                        tmp[index] = entry;
                }

                // Extraction machines and then fill machines keep filling the same rows after the
                // utilisation machines, in that order.
                foreach (var u in r.estrazione)
                {
                    bool isNew = false;
                    int index = 0;
                    EntryReportHSE entry = tmp.FirstOrDefault(x => x.HasDatiMacchina == false);
                    if (entry == null)
                    {
                        entry = new EntryReportHSE(r);
                        isNew = true;
                    }
                    else
                    {
                        index = tmp.IndexOf(entry);
                    }

                    entry.Macchina = u.macchine.descrizione;
                    entry.OreMacchina = u.ore;
                    entry.HasDatiMacchina = true;
                    if (isNew)
                        tmp.Add(entry);
                    else
                        tmp[index] = entry;
                }

                foreach (var u in r.ripiena)
                {
                    bool isNew = false;
                    int index = 0;
                    EntryReportHSE entry = tmp.FirstOrDefault(x => x.HasDatiMacchina == false);
                    if (entry == null)
                    {
                        entry = new EntryReportHSE(r);
                        isNew = true;
                    }
                    else
                    {
                        index = tmp.IndexOf(entry);
                    }

                    entry.Macchina = u.macchine.descrizione;
                    entry.OreMacchina = u.ore;
                    entry.HasDatiMacchina = true;
                    if (isNew)
                        tmp.Add(entry);
                    else
                        tmp[index] = entry;
                }

                // Rows keep the order of the reports returned by the repository and, within a
                // report, the order in which they were created.
                foreach (EntryReportHSE e in tmp)
                {
                    lstEntry.Add(e);
                }
            }

            foreach (var e in lstEntry)
            {
                wSheet.Cells[indexRow, 1] = e.Data;
                wSheet.Cells[indexRow, 2] = e.Turno;
                wSheet.Cells[indexRow, 3] = e.Cantiere;
                wSheet.Cells[indexRow, 4] = e.Capoturno;
                wSheet.Cells[indexRow, 5] = e.Matricola;
                wSheet.Cells[indexRow, 6] = e.TipologiaAttivita;
                wSheet.Cells[indexRow, 7] = e.OreDipendente;
                wSheet.Cells[indexRow, 8] = e.Macchina;
                wSheet.Cells[indexRow, 9] = e.OreMacchina;
                indexRow++;
            }

            // When no rows were written, indexRow - 1 is 1, so the borders cover only A1:I1.
            Excel.Range box = wSheet.get_Range("A1", "I" + (indexRow - 1).ToString());
            box.Borders[Excel.XlBordersIndex.xlEdgeBottom].LineStyle = Excel.XlLineStyle.xlContinuous;
            box.Borders[Excel.XlBordersIndex.xlEdgeTop].LineStyle = Excel.XlLineStyle.xlContinuous;
            box.Borders[Excel.XlBordersIndex.xlEdgeRight].LineStyle = Excel.XlLineStyle.xlContinuous;
            box.Borders[Excel.XlBordersIndex.xlEdgeLeft].LineStyle = Excel.XlLineStyle.xlContinuous;
            box.Borders[Excel.XlBordersIndex.xlInsideHorizontal].LineStyle = Excel.XlLineStyle.xlContinuous;
            box.Borders[Excel.XlBordersIndex.xlInsideVertical].LineStyle = Excel.XlLineStyle.xlContinuous;
        }
    }
}
