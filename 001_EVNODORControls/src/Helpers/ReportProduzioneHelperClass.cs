/*
 * Builds a production report for a date range and writes it into Excel worksheets through Office
 * interop. EstraiDati reads tunnel-advance rows and daily reports from ProduzioneRepository,
 * spreads each advance over days that have reports, and feeds one RecordDettaglio per report into
 * the shared DatiAggregatiReport field. The production, personnel, machine and material sheet
 * methods read that field, so EstraiDati must run first. GeneraDettaglioAvanzamentoCantieri
 * queries the repository itself instead.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using EVNODOR.Controls.DAL.Repository;
using EVNODOR.Controls.DAL.Model;
using EVNODOR.Controls.Helpers;

namespace EVNODOR.Controls.Helpers
{
    public class ReportProduzioneHelperClass
    {
        /// <summary>
        /// Shared aggregate filled by EstraiDati and read by the sheet methods; nothing here resets
        /// it, so a second extraction on the same instance merges into the records of the first.
        /// </summary>
        DatiAggregatiReport datiAggregati = new DatiAggregatiReport();

        /// <summary>
        /// Two passes: first it derives, per day and site, the metres of advance to attach to
        /// reports; then it turns each report in the range into a RecordDettaglio and adds it to
        /// the aggregate. The materiali and macchine flags decide whether material and machine
        /// details are collected, while extraction, backfill and worker details are always
        /// collected for site reports.
        /// </summary>
        public void EstraiDati(DateTime fromDate, DateTime toDate, bool personale = true, bool materiali = false, bool macchine = false)
        {

            ProduzioneRepository produzioneRepository = new ProduzioneRepository();
            PMDataModel datacontext = DAL.ControlsDALGlobals.Instance.GetNewProductionDataContext();
            // Maps a midnight date to site id to metres of advance; the first pass fills it and
            // the second reads it by the report's truncated date.
            IDictionary<DateTime, IDictionary<int, double>> avanzamentoCantieriGiorno = new Dictionary<DateTime, IDictionary<int, double>>();
            IDictionary<int, double> avanzamentoPerGiornoCantiere;

            String warnings = String.Empty;
            foreach (avanzamento_galleria avanzamentoGalleria in produzioneRepository.GetAvanzamentoGalleriaByData(datacontext, fromDate, toDate))
            {
                // Advance rows missing any of start, end, site or metres are passed over without a
                // warning.
                if(avanzamentoGalleria.Dal.HasValue && avanzamentoGalleria.Al.HasValue && avanzamentoGalleria.FK_Cantiere.HasValue && avanzamentoGalleria.Metri.HasValue)
                {

                    // Dates are cut to midnight so the day keys stored below match the truncated
                    // report dates; the span count runs from start 00:00 to end 23:59, the end
                    // plus one day minus one minute.
                    DateTime start = new DateTime(avanzamentoGalleria.Dal.Value.Year, avanzamentoGalleria.Dal.Value.Month, avanzamentoGalleria.Dal.Value.Day);
                    DateTime end = new DateTime(avanzamentoGalleria.Al.Value.Year, avanzamentoGalleria.Al.Value.Month, avanzamentoGalleria.Al.Value.Day);
                    int NumRapportiniAvanzamento = produzioneRepository.CountRapportiniAvanzamentoByDataAndIdCantiere(datacontext, start, end.AddDays(1).AddMinutes(-1), avanzamentoGalleria.FK_Cantiere.Value);
                    // With no reports in the whole span the division below would be by zero, so
                    // the row adds a warning line and contributes no metres.
                    if (NumRapportiniAvanzamento == 0)
                    {
                        // Il cantiere sta avanzando, ma non è presente alcun rapportino del cantiere.
                        warnings += String.Format("Dal {0} al {1}: {2} metri sul cantiere {3} e zero rapportini con macchine per avanzamento\r\n",start.ToShortDateString(), end.ToShortDateString(), avanzamentoGalleria.Metri.Value, avanzamentoGalleria.cantiere.nome);
                        continue;
                    }
                    // Metres are split evenly over the span's reports: 30 metres over 3 reports
                    // gives 10 per report.
                    double avanzamentoInMetriPerRapportino = avanzamentoGalleria.Metri.Value / NumRapportiniAvanzamento;

                    // Same midnight start as above; the walk below moves it forward one day at a
                    // time.
                    start = new DateTime(avanzamentoGalleria.Dal.Value.Year, avanzamentoGalleria.Dal.Value.Month, avanzamentoGalleria.Dal.Value.Day);
                    // Since Al.Value keeps its time of day, the end day's midnight is never later
                    // than it, so the end day is included in the walk.
                    while (start <= avanzamentoGalleria.Al.Value)
                    {
                        var numRapportini = produzioneRepository.CountRapportiniAvanzamentoByDataAndIdCantiere(datacontext, start, start.AddDays(1).AddMinutes(-1), avanzamentoGalleria.FK_Cantiere.Value);
                        DateTime onlyDate = start;
                        // Each day with at least one report adds one per-report share to that
                        // day's site total, whatever the day's count: with 10 per report, a day
                        // with 2 reports and a day with 1 report each get 10. Several advance rows
                        // covering the same day and site add up.
                        if (numRapportini > 0)
                        {
                            // Read-or-create then write back, so a new inner dictionary gets
                            // attached to the day key; an existing one is just stored again.
                            if (avanzamentoCantieriGiorno.ContainsKey(onlyDate))
                                avanzamentoPerGiornoCantiere = avanzamentoCantieriGiorno[onlyDate];
                            else
                                avanzamentoPerGiornoCantiere = new Dictionary<int, double>();

                            if (avanzamentoPerGiornoCantiere.ContainsKey(avanzamentoGalleria.FK_Cantiere.Value))
                                avanzamentoPerGiornoCantiere[avanzamentoGalleria.FK_Cantiere.Value] += avanzamentoInMetriPerRapportino;
                            else
                                avanzamentoPerGiornoCantiere.Add(avanzamentoGalleria.FK_Cantiere.Value, avanzamentoInMetriPerRapportino);

                            if (avanzamentoCantieriGiorno.ContainsKey(onlyDate))
                                avanzamentoCantieriGiorno[onlyDate] = avanzamentoPerGiornoCantiere;
                            else
                                avanzamentoCantieriGiorno.Add(onlyDate, avanzamentoPerGiornoCantiere);
                        }

                        start = start.AddDays(1);
                    }
                }

            }


            // Second pass: each report becomes one RecordDettaglio, which AddEntry merges with
            // others sharing its date, site, shift and work.
            foreach (rapportino rap in produzioneRepository.GetRapportiniByData(datacontext, fromDate, toDate))
            {
                System.Globalization.DateTimeFormatInfo dfi = System.Globalization.DateTimeFormatInfo.CurrentInfo;
                System.Globalization.Calendar cal = dfi.Calendar;

                RecordDettaglio dettaglio;

                // Site id -1 marks a report on the general site: its record gets only material
                // details, and only when materiali is set, with no advance, extraction, backfill,
                // worker or machine details.
                if (rap.cantiere == -1)
                {
                    // Gestisco i rapportini con inserimento su cantiere generale
                    System.Console.WriteLine("Inserimento su cantiere generale ignorato");

                    dettaglio = new RecordDettaglio(rap);

                    if (materiali)
                    {
                        foreach (utilizzo_materiale utilizzo in rap.utilizzo_materiale)
                        {
                            dettaglio.AddDettaglioMateriale(utilizzo);
                        }

                        foreach (utilizzo_esplosivo utilizzo in rap.utilizzo_esplosivo)
                        {
                            dettaglio.AddDettaglioMateriale(utilizzo);
                        }
                    }

                    datiAggregati.AddEntry(dettaglio);
                    continue;
                }

                // Since && binds tighter than ||, the test is: any machine use with a non-null
                // activity that counts towards advance, or the report flagged as advancing. Only
                // such reports get AvanzamentoCantieri from the first pass, and it is set on rap
                // before the record is built from rap.
                if (rap.utilizzo_macchine.Where(x => x.FK_Attivita != null).Where(x => x.AttivitaMacchine.ConteggiaAvanzamento ).Count() > 0
                    || rap.effettuato_avanzamento.HasValue && rap.effettuato_avanzamento.Value)
                {
                    // Truncating to midnight matches the first pass's keys; a day or site with no
                    // stored advance leaves AvanzamentoCantieri as it was.
                    DateTime onlyDate = new DateTime(rap.data.Year, rap.data.Month, rap.data.Day, 0, 0, 0);
                    if (avanzamentoCantieriGiorno.ContainsKey(onlyDate))
                    {
                        avanzamentoPerGiornoCantiere = avanzamentoCantieriGiorno[onlyDate];
                        if (avanzamentoPerGiornoCantiere.ContainsKey(rap.cantiere))
                            rap.AvanzamentoCantieri = avanzamentoPerGiornoCantiere[rap.cantiere];
                    }
                }

                
                dettaglio = new RecordDettaglio(rap);

                // Extraction and backfill rows go through InitEstrazione and InitRipiena, and
                // worker rows through AddDettaglioOperai, whatever the flags.
                foreach (estrazione ext in rap.estrazione)
                {
                    dettaglio.InitEstrazione(ext);
                }

                foreach (ripiena rip in rap.ripiena)
                {
                    dettaglio.InitRipiena(rip);
                }

                foreach (cdc_operai opr in rap.cdc_operai)
                {
                    dettaglio.AddDettaglioOperai(opr);
                }

                if (macchine)
                {
                    // With macchine set, machine details come from machine use, extraction and
                    // backfill rows alike, through the AddDettaglioMacchine overloads.
                    foreach (utilizzo_macchine utilizzo in rap.utilizzo_macchine)
                    {
                        dettaglio.AddDettaglioMacchine(utilizzo);
                    }

                    foreach (estrazione estr in rap.estrazione)
                    {
                        dettaglio.AddDettaglioMacchine(estr);
                    }

                    foreach (ripiena rip in rap.ripiena)
                    {
                        dettaglio.AddDettaglioMacchine(rip);
                    }
                }
                

                if (materiali)
                {
                    foreach (utilizzo_materiale utilizzo in rap.utilizzo_materiale)
                    {
                        dettaglio.AddDettaglioMateriale(utilizzo);
                    }

                    foreach (utilizzo_esplosivo utilizzo in rap.utilizzo_esplosivo)
                    {
                        dettaglio.AddDettaglioMateriale(utilizzo);
                    }
                }

                // Writes the report id to the console when the record's week number is below 10;
                // the record is still added.
                if (dettaglio.Settimana < 10)
                {
                    System.Console.WriteLine(rap.id);
                }
                datiAggregati.AddEntry(dettaglio);
            }
        }

        /// <summary>
        /// Writes one row per aggregated record from row 2 down, columns A to Y, then borders A1 to
        /// the last written row; with no records the bordered block is row 1 alone.
        /// </summary>
        public void GeneraDettaglioProduzione(ref Microsoft.Office.Interop.Excel.Worksheet wSheet)
        {
            int indexer = 2;
            Microsoft.Office.Interop.Excel.Range range;
            Double totaleSterileGrigio = 0;

            foreach (RecordDettaglio dettaglio in datiAggregati.DatiAggregati)
            {
                // Colonna A = 1
                wSheet.Cells[indexer, 1] = dettaglio.Settimana;
                wSheet.Cells[indexer, 2] = dettaglio.Data;
                wSheet.Cells[indexer, 3] = dettaglio.Zona;
                wSheet.Cells[indexer, 4] = dettaglio.Cantiere.livelli.descrizione;
                wSheet.Cells[indexer, 5] = dettaglio.Cantiere.nome;
                wSheet.Cells[indexer, 6] = dettaglio.DettaglioTurno;
                wSheet.Cells[indexer, 7] = dettaglio.Capoturno.cognome + " " + dettaglio.Capoturno.nome;
                wSheet.Cells[indexer, 8] = dettaglio.TipoCantiereDesc;
                wSheet.Cells[indexer, 9] = dettaglio.TipoLavoro;
                wSheet.Cells[indexer, 10] = dettaglio.Lavoro.descrizione;


                // K holds worker hours; L to S hold the talc and waste quantities that the formula
                // in T reads.
                wSheet.Cells[indexer, 11] = dettaglio.OreOperai;
                
                wSheet.Cells[indexer, 12] = dettaglio.TalcoDoc;
                wSheet.Cells[indexer, 13] = dettaglio.TalcoBianco;
                wSheet.Cells[indexer, 14] = dettaglio.TalcoGrigio;
                wSheet.Cells[indexer, 15] = dettaglio.SterileTalcoso;
                wSheet.Cells[indexer, 16] = dettaglio.SterileColtivazione;
                wSheet.Cells[indexer, 17] = dettaglio.SterileEsplorazione;
                wSheet.Cells[indexer, 18] = dettaglio.SterileRampe;
                wSheet.Cells[indexer, 19] = dettaglio.AltroSterile;
                range = wSheet.Cells[indexer, 20];
                // T = L to Q plus S: doc, white and grey talc, and three waste columns, plus other
                // waste. Rampe waste in R is left out of the sum.
                range.Formula = "=SUM(L" + indexer + ":Q" + indexer + ") + S" + indexer;
                // U holds the advance metres attached during EstraiDati; V to Y hold backfill,
                // Battuti, ramp metres and exploration metres.
                wSheet.Cells[indexer, 21] = dettaglio.AvanzamentoCantieri;
                totaleSterileGrigio += dettaglio.SterileGrigio;
                
                wSheet.Cells[indexer, 22] = dettaglio.Ripiena;
                wSheet.Cells[indexer, 23] = dettaglio.Battuti;
                wSheet.Cells[indexer, 24] = dettaglio.MetriRampe;
                wSheet.Cells[indexer, 25] = dettaglio.MetriEsplorazione;
                indexer++;
            }

            // indexer ends one past the last written row, hence the minus one.
            range = wSheet.Range["A1", "Y" + (indexer - 1)];

            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
        }

        /// <summary>
        /// One row per worker detail of each record, so a record without worker details produces no
        /// row. This sheet puts the shift name in F, which moves every following column one place
        /// right compared with the production sheet, ending with the worker's hours in N.
        /// </summary>
        public void GeneraDettaglioPersonale(Microsoft.Office.Interop.Excel._Worksheet wSheet)
        {
            int indexer = 2;
            Microsoft.Office.Interop.Excel.Range range;
            foreach (RecordDettaglio dettaglio in datiAggregati.DatiAggregati)
            {
                foreach (RecordDettaglioOperai dettOperai in dettaglio.LstDettagliOperai)
                {
                    wSheet.Cells[indexer, 1] = dettaglio.Settimana;
                    wSheet.Cells[indexer, 2] = dettaglio.Data;
                    wSheet.Cells[indexer, 3] = dettaglio.Zona;
                    wSheet.Cells[indexer, 4] = dettaglio.Cantiere.livelli.descrizione;
                    wSheet.Cells[indexer, 5] = dettaglio.Cantiere.nome;

                    wSheet.Cells[indexer, 6] = dettaglio.Turno.nome;
                    wSheet.Cells[indexer, 7] = dettaglio.DettaglioTurno;
                    wSheet.Cells[indexer, 8] = dettaglio.Capoturno.cognome + " " + dettaglio.Capoturno.nome;
                    wSheet.Cells[indexer, 9] = dettaglio.TipoCantiereDesc;
                    wSheet.Cells[indexer, 10] = dettaglio.TipoLavoro;
                    wSheet.Cells[indexer, 11] = dettaglio.Lavoro.descrizione;
                    wSheet.Cells[indexer, 12] = dettOperai.AttivitaSvolta;
                    wSheet.Cells[indexer, 13] = dettOperai.Operaio.matricola;
                    wSheet.Cells[indexer, 14] = dettOperai.Ore;
                    indexer++;
                }
            }


            range = wSheet.Range["A1", "N" + (indexer - 1)];

            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
        }

        /// <summary>
        /// Reads advance rows straight from the repository with its own data context, not from the
        /// aggregate, so it does not need EstraiDati. Dal, Al and Metri are read with .Value, so a
        /// returned row with any of them null throws InvalidOperationException.
        /// </summary>
        public void GeneraDettaglioAvanzamentoCantieri(Microsoft.Office.Interop.Excel._Worksheet wSheet, DateTime fromDate, DateTime toDate)
        {
            ProduzioneRepository produzioneRepository = new ProduzioneRepository();
            PMDataModel datacontext = DAL.ControlsDALGlobals.Instance.GetNewProductionDataContext();

            int indexer = 2;
            Microsoft.Office.Interop.Excel.Range range;
            foreach (avanzamento_galleria avanzamento in produzioneRepository.GetAvanzamentoCantieri(datacontext, fromDate, toDate))
            {
                // Each advance row fills A to D: start, end, site name and metres.
                wSheet.Cells[indexer, 1] = avanzamento.Dal.Value;
                wSheet.Cells[indexer, 2] = avanzamento.Al.Value;
                wSheet.Cells[indexer, 3] = avanzamento.cantiere.nome;
                wSheet.Cells[indexer, 4] = avanzamento.Metri.Value;
                indexer++;
            }

            range = wSheet.Range["A1", "D" + (indexer - 1)];

            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
        }

        /// <summary>
        /// One row per machine detail, columns A to W; records have machine details only if
        /// EstraiDati ran with macchine set.
        /// </summary>
        public void GeneraDettaglioMacchine(Microsoft.Office.Interop.Excel._Worksheet wSheet)
        {
            int indexer = 2;
            Microsoft.Office.Interop.Excel.Range range;
            foreach (RecordDettaglio dettaglio in datiAggregati.DatiAggregati)
            {
                foreach (RecordDettaglioMacchina dettMacc in dettaglio.LstDettagliMacchine)
                {
                    wSheet.Cells[indexer, 1] = dettaglio.Settimana;
                    wSheet.Cells[indexer, 2] = dettaglio.Data;
                    wSheet.Cells[indexer, 3] = dettaglio.Zona;
                    wSheet.Cells[indexer, 4] = dettaglio.Cantiere.livelli.descrizione;
                    wSheet.Cells[indexer, 5] = dettaglio.Cantiere.nome;
                    wSheet.Cells[indexer, 6] = dettaglio.DettaglioTurno;
                    wSheet.Cells[indexer, 7] = dettaglio.Capoturno.cognome + " " + dettaglio.Capoturno.nome;
                    wSheet.Cells[indexer, 8] = dettaglio.TipoCantiereDesc;
                    wSheet.Cells[indexer, 9] = dettaglio.TipoLavoro;
                    wSheet.Cells[indexer, 10] = dettaglio.Lavoro.descrizione;
                    wSheet.Cells[indexer, 11] = dettMacc.Macchina.descrizione;
                    wSheet.Cells[indexer, 12] = dettMacc.Ore;
                    wSheet.Cells[indexer, 13] = dettMacc.Doc;
                    wSheet.Cells[indexer, 14] = dettMacc.Bianco;
                    wSheet.Cells[indexer, 15] = dettMacc.Grigio;
                    wSheet.Cells[indexer, 16] = dettMacc.SterileTalcoso;
                    wSheet.Cells[indexer, 17] = dettMacc.SterileColtivazione;
                    wSheet.Cells[indexer, 18] = dettMacc.SterileEsplorazione;
                    wSheet.Cells[indexer, 19] = dettMacc.SterileScavoRampe;
                    wSheet.Cells[indexer, 20] = dettMacc.AltroSterile;
                    range = wSheet.Cells[indexer, 21];
                    wSheet.Cells[indexer, 22] = dettMacc.Ripiena;
                    wSheet.Cells[indexer, 23] = dettMacc.Battuti;
                    indexer++;
                }
                // The border block runs inside the outer loop, so it is drawn again after each
                // record over A1 to the last row so far, and the final pass covers every row; with
                // no records no border is drawn.
                range = wSheet.Range["A1", "W" + (indexer - 1)];

                range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
                range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
                range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
                range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
                range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
                range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            }

            
        }

        /// <summary>
        /// One row per material detail, columns A to U; records have material details only if
        /// EstraiDati ran with materiali set.
        /// </summary>
        public void GeneraDettaglioMateriale(Microsoft.Office.Interop.Excel._Worksheet wSheet)
        {
            int indexer = 2;
            Microsoft.Office.Interop.Excel.Range range;
            foreach (RecordDettaglio dettaglio in datiAggregati.DatiAggregati)
            {
                foreach (RecordDettaglioMateriale dettMat in dettaglio.LstDettaglioMateriali)
                {
                    wSheet.Cells[indexer, 1] = dettaglio.Settimana;
                    wSheet.Cells[indexer, 2] = dettaglio.Data;
                    wSheet.Cells[indexer, 3] = dettaglio.Zona;
                    wSheet.Cells[indexer, 4] = dettaglio.Cantiere.livelli.descrizione;
                    wSheet.Cells[indexer, 5] = dettaglio.Cantiere.nome;
                    wSheet.Cells[indexer, 6] = dettaglio.DettaglioTurno;
                    wSheet.Cells[indexer, 7] = dettaglio.Capoturno.cognome + " " + dettaglio.Capoturno.nome;
                    wSheet.Cells[indexer, 8] = dettaglio.TipoCantiereDesc;
                    wSheet.Cells[indexer, 9] = dettaglio.TipoLavoro;
                    wSheet.Cells[indexer, 10] = dettaglio.Lavoro.descrizione;

                    // Cost centre in K and L and subledger in M and N fall back to "n.a." when the
                    // work or site has none.
                    if (dettaglio.Lavoro.cdc1 != null)
                    {
                        wSheet.Cells[indexer, 11] = dettaglio.Lavoro.cdc1.descrizione;
                        wSheet.Cells[indexer, 12] = dettaglio.Lavoro.cdc1.cdc1;
                    }
                    else
                    {
                        wSheet.Cells[indexer, 11] = "n.a.";
                        wSheet.Cells[indexer, 12] = "n.a.";
                    }

                    if (dettaglio.Cantiere.subledger1 != null)
                    {
                        wSheet.Cells[indexer, 13] = dettaglio.Cantiere.subledger1.descrizione;
                        wSheet.Cells[indexer, 14] = dettaglio.Cantiere.subledger1.subledger1;
                    }
                    else
                    {
                        wSheet.Cells[indexer, 13] = "n.a.";
                        wSheet.Cells[indexer, 14] = "n.a.";
                    }

                    // A detail with a material fills O to U from it; a material with no cost gets
                    // "n.a." in T and U instead of the formula.
                    if (dettMat.Materiale != null)
                    {
                        wSheet.Cells[indexer, 15] = dettMat.Materiale.codice_magazzino;

                        if (dettMat.Materiale.categorie_materiale != null)
                            wSheet.Cells[indexer, 16] = dettMat.Materiale.categorie_materiale.Descrizione;
                        else
                            wSheet.Cells[indexer, 16] = "-";

                        wSheet.Cells[indexer, 17] = dettMat.Materiale.descrizione;
                        wSheet.Cells[indexer, 18] = dettMat.Quantita;
                        wSheet.Cells[indexer, 19] = dettMat.Materiale.unita;

                        if (dettMat.Materiale.costo != null)
                        {
                            wSheet.Cells[indexer, 20] = dettMat.Materiale.costo.Value;

                            range = wSheet.Cells[indexer, 21];
                            // U is quantity in R times unit cost in T, rounded to a whole number:
                            // 12.5 times 3.2 gives 40.
                            range.Formula = "=ROUND(R" + indexer + "*T" + indexer + ", 0)";
                        }
                        else
                        {
                            wSheet.Cells[indexer, 20] = "n.a.";
                            wSheet.Cells[indexer, 21] = "n.a.";
                        }

                    }

                    // An explosive fills the same columns with a fixed category and unit; a detail
                    // with both a material and an explosive ends with the explosive's values, and
                    // one with neither leaves O to U empty but still takes a row.
                    if (dettMat.Esplosivo != null)
                    {
                        wSheet.Cells[indexer, 15] = dettMat.Esplosivo.codiceMagazzino;
                        wSheet.Cells[indexer, 16] = "Esplosivi";
                        wSheet.Cells[indexer, 17] = dettMat.Esplosivo.descrizione;
                        wSheet.Cells[indexer, 18] = dettMat.Quantita;
                        wSheet.Cells[indexer, 19] = "EA";
                        wSheet.Cells[indexer, 20] = dettMat.Esplosivo.costo;

                        range = wSheet.Cells[indexer, 21];
                        range.Formula = "=ROUND(R" + indexer + "*T" + indexer + ", 0)";
                    }
                    indexer++;
                }
            }
            // With no details written indexer is still 2, so the border covers row 1 alone.
            range = wSheet.Range["A1", "U" + (indexer - 1)];

            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
            range.Borders[Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical].LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous;
        }
    }
}
