/*
 * Fills the KVNR report template with each person's contribution figures and a chart. The text
 * step stores the customer's KVNR scenario, then runs printData for the insured person (VI) and,
 * if the customer is married, for the partner (PA). The graphics step does the same with
 * setChartKVNR. printData writes up to three situation slots, keyed by "Situation" plus the index
 * and a "_{VI}" or "_{PA}" suffix, and fills unused slots with placeholder values. The scenario
 * field links both steps, so the text step must run before the graphics step.
 */
using System;

using Common_Base_Calc.Types.Enums;
using Common_Base.Types.Chart.Enums;
using Common_Base.Config;
using Common_Base.Print;
using Common_Base.Enums;
using Common_Base.Types;

using Common_Print.TextGenerators;

using EvraRia.Util;

using Tool_Core.KVNR.Types.Enums;
using Tool_Core.KVNR.Model;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Service.Output;

using ChartingFactory;
using ChartingFactory.Interfaces.InputInterfaces;

namespace Tool_Print.KVNR.Print
{
    public class TXTextGenReport : TXTextGenReportBasis
    {
        /// <summary>
        /// Assigned in ErsetzeTextvariablen and read again by setChartKVNR, so the chart step
        /// relies on the text step having run first; otherwise it is null.
        /// </summary>
        private KVNRSzenario szenario;

        public TXTextGenReport()
            : base()
        {
        }

        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() +
                   "ReportvorlageCommonKVNR.doc";
        }

        protected override void ErsetzeTextvariablen()
        {
            // The cast throws InvalidCastException if the customer's scenario is not a
            // KVNRSzenario.
            this.szenario = (KVNRSzenario)getKunde().getSzenario();
            base.ErsetzeTextvariablen();

            // The insured person is always printed; the partner block is printed only for a
            // married customer.
            printData(VIPA.VI);

            if (getKunde().isVerheiratet())
            {
                printData(VIPA.PA);
            }
        }

        protected override void ErsetzeGrafiken()
        {
            base.ErsetzeGrafiken();

            setChartKVNR(VIPA.VI);

            if (getKunde().Verheiratet)
            {
                setChartKVNR(VIPA.PA);
            }
        }

        private void setChartKVNR(VIPA vipa)
        {
            IChartKVNR chart = ChartingFactory.ChartingFactory.getInstance().getChartKVNR();
            // Fixed pixel size used for the template's image slot.
            chart.setWidth(732);
            chart.setHeight(306);
            chart.setData(szenario.getPersonendatenKVNR(vipa).getChartData());

            // Same suffix scheme as printData, e.g. VI yields the key <IMAGE_TARIFVORSCHLAG_{VI}>;
            // any value other than VI maps to PA.
            string strVIPA = "";
            if (vipa == VIPA.VI)
            {
                strVIPA = "VI";
            }
            else
            {
                strVIPA = "PA";
            }

            // The boolean is true only when the print settings ask for GraphicsColor.COLOR, so the
            // chart is rendered in colour only in that case.
            base.setTxCGrafikIfExists("<IMAGE_TARIFVORSCHLAG_{" + strVIPA + "}>", 
                chart.getImage(Common_Base.Print.PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.COLOR));
        }

        private void printData(VIPA vipa)
        {
            // Every template key built below ends with this suffix, so one template can hold
            // separate blocks for both people, e.g. <varGesamtbeitragSituation1_{PA}>.
            string strVIPA = "_{VI}";
            if (vipa == VIPA.PA)
            {
                strVIPA = "_{PA}";
            }

            PersonenDatenKVNR pDatenKVNR = szenario.getPersonendatenKVNR(vipa);

            bool mitKindern = (szenario.getPersonendatenKVNR(vipa).getKinderauswahl() == Kinderauswahl.JA);
            // The Nein and Ja child-display blocks get opposite flags, so exactly one of the two
            // pairs receives true.
            base.hideTxCTextConditional("<varDarstellungMitKindernNeinStart" + strVIPA + ">",
                                        "<varDarstellungMitKindernNeinEnde" + strVIPA + ">", !mitKindern);
            base.hideTxCTextConditional("<varDarstellungMitKindernJaStart" + strVIPA + ">",
                                        "<varDarstellungMitKindernJaEnde" + strVIPA + ">", mitKindern);
            // The flag is true only when there is exactly one KVNRDaten entry; with two or three
            // entries it is false.
            base.hideTxCTextConditional(
                "<varVorschlaegeVorhandenJaStart" + strVIPA + ">",
                "<varVorschlaegeVorhandenJaEnde" + strVIPA + ">",
                pDatenKVNR.getKVNRDaten().size() == 1);

            string strGenerateLabelString = String.Empty;
            // Maps the selection situation to label index 0, 1 or 2; any other value leaves the
            // string empty, so the placeholder below is set to an empty string.
            switch (pDatenKVNR.getAuswahlSituation())
            {
                case AuswahlSituation.SITUATION_0:
                    strGenerateLabelString = pDatenKVNR.GenerateLabelString(0);
                    break;
                case AuswahlSituation.SITUATION_1:
                    strGenerateLabelString = pDatenKVNR.GenerateLabelString(1);
                    break;
                case AuswahlSituation.SITUATION_2:
                    strGenerateLabelString = pDatenKVNR.GenerateLabelString(2);
                    break;
            }

            // This key carries no person suffix and always reads the first output entry, so it
            // shows the rate of situation 0 whichever person is being printed.
            base.setTxCTextIfExists("<varGrenzsteuersatzSituation0>",
                                     EvraRia.Util.FormatJN.ProzentWert(
                                         pDatenKVNR.getOutputKVNRServices()[0].getGrenzsteuersatz()));

            base.setTxCTextIfExists("<varGewuenschterVersSchutz" + strVIPA + ">", strGenerateLabelString);

            // One pass per KVNRDaten entry; daten and output are paired by index, so the output
            // list must hold at least as many entries as the data list.
            for (int i = 0; i < pDatenKVNR.getKVNRDaten().size(); i++)
            {
                KVNRDaten daten = pDatenKVNR.getKVNRDaten().get(i);
                IOutputKVNRService output = pDatenKVNR.getOutputKVNRServices()[i];

                String sSituationKeyword = "Situation" + i;

                // These defaults hold for situation 0; the switch below changes one of them for
                // situations 1 and 2.
                bool iStGesetzlich = false;
                bool iStGesetzlichMitZusatz = true;

                base.setTxCTextIfExists("<varStatusKrankenversicherung" + sSituationKeyword + strVIPA + ">",
                                         Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(daten.getVersicherungsSituation()).getText());

                decimal dGesamtBeitragUm;

                // Picks the annual total for the /12 placeholder: situations 0 and 1 take the GKV
                // total with private supplement, situation 2 the PKV total with children, and
                // anything else gives 0.
                switch (daten.getVersicherungsSituation())
                {
                    case VersicherungsSituation.SITUATION_0:
                        dGesamtBeitragUm = output.getGKV().getGesamtbeitrag_MitPrivaterZusatz();
                        break;
                    case VersicherungsSituation.SITUATION_1:
                        dGesamtBeitragUm = output.getGKV().getGesamtbeitrag_MitPrivaterZusatz();
                        iStGesetzlichMitZusatz = false;
                        break;
                    case VersicherungsSituation.SITUATION_2:
                        iStGesetzlich = true;
                        dGesamtBeitragUm = output.getPKV().getGesamtbeitrag_MitKinder();
                        break;
                    default:
                        dGesamtBeitragUm = 0;
                        break;
                }

                // Keys ending in /12 receive the annual figure divided by 12, e.g. 2400 becomes
                // 200.
                base.setTxCTextIfExists("<varVollerBeitragKrankenPflegeVersicherungAktuellesJahr" +
                                         sSituationKeyword + strVIPA + "/12>",
                                         EvraRia.Util.FormatJN.EUROWert(dGesamtBeitragUm / 12));

                base.setTxCTextIfExists("<var" + sSituationKeyword + strVIPA + ">",
                                         pDatenKVNR.GenerateLabelString(i));

                // Total, employer share and tax advantage come from pDatenKVNR per index, while
                // the own share is the output's annual value divided by 12.
                decimal dGesamtBeitrag = pDatenKVNR.getGesamtbeitrag(i);
                decimal dArbeitgeberanteil = pDatenKVNR.getArbeitgeberanteil(i);
                decimal dSteuervorteil = pDatenKVNR.getSteuervorteil(i);
                decimal dEigenanteil = output.getEigenanteil()/12;

                // A zero total forces the derived shares to zero, so no share is printed beside an
                // empty contribution.
                if (dGesamtBeitrag == 0.0M)
                {
                    dSteuervorteil = dArbeitgeberanteil = dEigenanteil = 0.0M;
                }

                base.setTxCTextIfExists("<varGesamtbeitrag" + sSituationKeyword + strVIPA + ">",
                                         FormatJN.EUROWert(dGesamtBeitrag));

                base.setTxCTextIfExists("<varArbeitgeberanteil" + sSituationKeyword + strVIPA + ">",
                                         FormatJN.EUROWert(dArbeitgeberanteil));

                base.setTxCTextIfExists("<varSteuervorteil" + sSituationKeyword + strVIPA + ">",
                                         FormatJN.EUROWert(dSteuervorteil));

                base.setTxCTextIfExists("<varEigenanteil" + sSituationKeyword + strVIPA + ">",
                                         FormatJN.EUROWert(dEigenanteil));

                // iStGesetzlich is passed here and its negation to the Privat block below, so for
                // each slot only one of the two blocks gets true.
                base.hideTxCTextConditional("<varStatusKVIstGesetzlich" + sSituationKeyword + strVIPA + "Start>",
                                            "<varStatusKVIstGesetzlich" + sSituationKeyword + strVIPA + "Ende>",
                                            iStGesetzlich);
                base.hideTxCTextConditional(
                    "<varStatusKVIstGesetzlichMitZusatz" + sSituationKeyword + strVIPA + "Start>",
                    "<varStatusKVIstGesetzlichMitZusatz" + sSituationKeyword + strVIPA + "Ende>",
                    iStGesetzlichMitZusatz);

                base.setTxCTextIfExists("<varKVPV" + sSituationKeyword + strVIPA + "/12>",
                                         EvraRia.Util.FormatJN.EUROWert(output.getGKV().getBeitrag()/12));

                base.setTxCTextIfExists("<varPZV" + sSituationKeyword + strVIPA + "/12>",
                                         FormatJN.EUROWert(output.getGesamtbeitragPrivateZusatzversicherung() / 12));

                base.hideTxCTextConditional("<varStatusKVIstPrivat" + sSituationKeyword + strVIPA + "Start>",
                                            "<varStatusKVIstPrivat" + sSituationKeyword + strVIPA + "Ende>",
                                            !iStGesetzlich);


                base.setTxCTextIfExists("<varBeitragKrankenversicherung" + sSituationKeyword + strVIPA + "/12>",
                                         EvraRia.Util.FormatJN.EUROWert(output.getPKV().getGesamtBeitrag_KV()/12));

                base.setTxCTextIfExists("<varBeitragPflegeversicherung" + sSituationKeyword + strVIPA + "/12>",
                                         EvraRia.Util.FormatJN.EUROWert(output.getPKV().getGesamtBeitrag_PV() / 12));

                base.setTxCTextIfExists("<varBeitragTagegelder" + sSituationKeyword + strVIPA + "/12>",
                                        EvraRia.Util.FormatJN.EUROWert(daten.getBeitragTagegelder() / 12));
                
                // Slots that have data pass false for their Vorhanden block; the filler loop below
                // passes true.
                base.hideTxCTextConditional("<varSituation" + i + "Vorhanden" + strVIPA + "Start>", 
                                            "<varSituation" + i + "Vorhanden" + strVIPA + "Ende>", false);
                 
            }


            // Fills the remaining slots up to index 2, so the template gets values for all three
            // situations. With one entry, slots 1 and 2 get "k. A." and zero amounts; with three
            // entries the loop does not run.
            for (int i = pDatenKVNR.getKVNRDaten().size(); i <= 2; i++)
            {
                String  sSituationKeyword = "Situation" + i;

                base.setTxCTextIfExists("<var" + sSituationKeyword + strVIPA + ">", "k. A.");

                base.setTxCTextIfExists("<varGesamtbeitrag" + sSituationKeyword + strVIPA + ">",
                                         FormatJN.EUROWert(0.0M));

                base.setTxCTextIfExists("<varArbeitgeberanteil" + sSituationKeyword + strVIPA + ">",
                                         FormatJN.EUROWert(0.0M));

                base.setTxCTextIfExists("<varSteuervorteil" + sSituationKeyword + strVIPA + ">",
                                         FormatJN.EUROWert(0.0M));
                

                base.setTxCTextIfExists("<varEigenanteil" + sSituationKeyword + strVIPA + ">",
                                         FormatJN.EUROWert(0.0M));

                base.hideTxCTextConditional("<varSituation" + i + "Vorhanden" + strVIPA + "Start>", 
                                            "<varSituation" + i + "Vorhanden" + strVIPA + "Ende>", true);

            }

        }
    }
}
