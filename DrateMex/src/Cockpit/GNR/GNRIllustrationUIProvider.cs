/*
 * Decides whether a net-value illustration report for the customer's basic pension can be shown
 * and, if so, opens it in a modal document dialog. Both public methods first resolve the
 * VersorgungsWegBasisrente through getVersorgungswegBasisrente, which casts the scenario to the
 * current program's type and applies that program's selection rules. ShowReport does not call
 * IsReportAvailable; it only skips a missing pension or a variant without a template, and does no
 * zero or program-specific check. While it recalculates and shows the dialog, ShowReport holds a
 * shared static flag, so it is not suited to concurrent callers.
 */
using EvnoTo.Util;
using DrateMex.Print;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationFrames;
using System;
using System.Collections.Generic;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using Common_Core.Model;
using EvnoTo.Model.SzenarioDaten.RRP;
using EvnoTo.Model.SzenarioDaten.ASt;
using EvnoTo.Model.SzenarioDaten.BAVCheck;
using Tool_Core.BAVCheck.Model.SzenarioDaten;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using System.Windows.Forms;
namespace DrateMex.Common
{
    public class GNRIllustrationUIProvider
    {
        /// <summary>
        /// Template file names handed to the generator; which one is used depends only on the
        /// contribution variant, single or ongoing.
        /// </summary>
        private const String RPT_GNR_EINMAL = "ReportvorlageGNRNettowertentwicklungEinmaligeBeitraege.doc";
        private const String RPT_GNR_LAUFEND = "ReportvorlageGNRNettowertentwicklungLaufendeBeitraege.doc";

        /// <summary>
        /// True only when a basic pension exists, fits the program's extra rule, is not a mixed
        /// variant and has a nonzero Bruttorente. In RRP, resolving the pension also sets Umsetzung
        /// to true as a side effect. Example: in BAVCheck with isUmsetzung() false the result is
        /// false, and a Bruttorente of 0 gives false even when every other check passed.
        /// </summary>
        public static bool IsReportAvailable(Kunde kunde)
        {
           
            VersorgungsWegBasisrente vwBasisrente = getVersorgungswegBasisrente(kunde);
            bool res = true;
            if (vwBasisrente != null)
            {
                

                if (vwBasisrente == null
                    || (kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("ASt") && !isAstBasisrente(kunde))
                    || (kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BAVCheck") && !vwBasisrente.isUmsetzung()))
                {
                    res = false;
                }
                else
                {
                    Beitragsvariante beitragsvariante = vwBasisrente.getBeitragsvariante();
                    if (beitragsvariante == Beitragsvariante.MISCHVARIANTE)
                    {
                        res = false;
                    }
                }
                // The zero check runs after the variant checks and can only turn a true result
                // into false.
                decimal zero = new decimal(0);
                if (vwBasisrente.getBruttorente().Equals(zero))
                {
                    res = false;
                }
                
            }
            else{
                // No pension for the program, whether the program is unlisted or the pension is
                // not selected, means no report.
                res = false;
            }
            return res;
        }

        /**
         * Diese Methode öffnet den Report zum aktuellen Szenario. Nach der Printfunktion wird der Report gezeigt.
         */
        public static  void ShowReport(Kunde kunde, IWin32Window owner)
        {
            // A null pension simply opens nothing; no flag is set in that case.
            VersorgungsWegBasisrente vwBasisrente = getVersorgungswegBasisrente(kunde);

            if (vwBasisrente != null)
            {
                // The static flag is set during the calculation and dialog and cleared afterwards,
                // also when an exception occurs or no report is opened.
                VeryDirtyNotThreadSaveStuff.CalcIllustration = true;
                try
                {
                // An der Empfehlung das Dirty-Flag setzen, um diese neu zu berechnen
                vwBasisrente.setDirty(true);

                // Auf den interessanten Wert sollte gewartet werden, dann ist Baustein auch Dirty.
                decimal nettobeitrag = vwBasisrente.getNettobeitrag();

                Beitragsvariante beitragsvariante = vwBasisrente.getBeitragsvariante();
                String myReport = "";

                // Only EINMAL and LAUFEND have a template; any other variant, such as
                // MISCHVARIANTE, ends without a dialog.
                if (beitragsvariante == Beitragsvariante.EINMAL)
                {
                    myReport = RPT_GNR_EINMAL;
                }
                else if (beitragsvariante == Beitragsvariante.LAUFEND)
                {
                    myReport = RPT_GNR_LAUFEND;
                }
                else
                {
                    // Returning here still clears CalcIllustration.
                    return;
                }

                // The same generator class serves both templates; the template path set below
                // decides which layout is filled.
                TXTextGenReportReportvorlageGNRNettowertentwicklungEinmaligeBeitraege tGenerator = new TXTextGenReportReportvorlageGNRNettowertentwicklungEinmaligeBeitraege();
                tGenerator.setBasisrente(vwBasisrente);
                tGenerator.setFilePathForlage(myReport);
                // The document name is surname, underscore, first name, then the fixed text and
                // the calculation date from the application context in short form, not today's
                // date.
                string _dokumentenname = kunde.getInteressent().getName() + "_" + kunde.getInteressent().getVorname() + "_GENERATION-basic-plus_Illustration_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

                // Bei den Reports die Checks nicht ausführen!
                DokumentenAnsichtDOC ansicht = new DokumentenAnsichtDOC("Analyse", tGenerator, _dokumentenname, false, true);
                // ShowDialog is modal, so the finally block clearing the flag runs only after the
                // user closes the dialog.
                ansicht.ShowDialog(owner);
                }
                finally
                {
                    VeryDirtyNotThreadSaveStuff.CalcIllustration = false;
                }
            }
        }

        /// <summary>
        /// Returns null for programs not listed, and in DRAMEVAN or FenleBex when the basic pension is not
        /// selected.
        /// </summary>
        private static VersorgungsWegBasisrente getVersorgungswegBasisrente(Kunde kunde)
        {
            VersorgungsWegBasisrente res = null;
            // Identifiers are compared case-sensitively, and each branch casts getSzenario() to
            // that program's scenario type, so a mismatched scenario throws InvalidCastException.
            String program = kunde.getAktuellesProgramm().getProgrammIdentifier();
            if (program.Equals("DRAMEVAN"))
            {
                ZenveLin dramevanSzenario = (ZenveLin)kunde.getSzenario();
                VersorgungsWegBasisrente temp = null;
                IEnumerable<VersorgungswegRente> vwRentenIterator = dramevanSzenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList();
                // In DRAMEVAN only the first basic-pension entry is considered, even if later ones are
                // selected.
                foreach (VersorgungswegRente vwRente in vwRentenIterator)
                {
                    if (vwRente is VersorgungsWegBasisrente)
                    {
                        temp = (VersorgungsWegBasisrente)vwRente;
                        break;
                    }
                }
                // A first match that is not selected yields null; no later entry is tried.
                if (temp != null && temp.isSelektiert())
                {
                    res = temp;
                }
            }
            else if (program.Equals("FenleBex"))
            {
                FenleBexSzenario fenleBexSzenario = (FenleBexSzenario)kunde.getSzenario();
                VersorgungsWegBasisrente temp = fenleBexSzenario.getVersorgungsWegBasisrente();
                // In FenleBex the recommendation must be selected and not ignored.
                if (temp.isSelektiert() && !temp.isIgnore())
                {
                    res = temp;
                }
            }
            else if (program.Equals("RRP"))
            {
                RuerupSzenarioCL ruerupSzenario = (RuerupSzenarioCL)kunde.getSzenario();
                res = ruerupSzenario.getVersorgungsWegBasisrente();
                // Es wird immer die Umsetzung bevorzugt.
                res.setUmsetzung(true);
            }
            else if (program.Equals("ASt"))
            {
                AStRechnerSzenarioCL aStSzenario = (AStRechnerSzenarioCL)kunde.getSzenario();
                // ASt and BAVCheck return the pension without a selection check; IsReportAvailable
                // applies their extra rules instead.
                res = aStSzenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente();
            }
            else if (program.Equals("BAVCheck"))
            {
                BrabeTo bAVCheckSzenario = (BrabeTo)kunde.getSzenario();
                res = bAVCheckSzenario.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente();
            }
            return res;
        }

        /// <summary>
        /// Casts the scenario to the ASt type unconditionally, so it is only called when the
        /// program is ASt.
        /// </summary>
        private static bool isAstBasisrente(Kunde kunde)
        {
            bool res = false;
            AStRechnerSzenarioCL aStSzenario = (AStRechnerSzenarioCL)kunde.getSzenario();
            res = aStSzenario.getSelectedRentenprodukt() == Rentenprodukt.BASISRENTE;

            return res;
        }
    }
}
