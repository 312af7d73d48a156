/*
 * Fills the placeholders of a bAV report template for one person, identified by a VIPA value.
 * After the base class has handled its own placeholders, ErsetzeTextvariablen reads the scenario
 * and person data and writes the personal, payroll and tax texts. It then sets section conditions
 * according to the variant and the number of proposals. Finally it computes the proposals through
 * the scenario and passes each result to ReportVorschlagBAVGR2 and ReportNettoaufwandBAVGR2. The
 * two subclasses keep all of this logic and only name different template files.
 */
using System;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Print.TextGenerators;
using Common_Print.Util;
using EvraRia.Util;
using Tool_Core.BAVGR2.Model;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_Core.BAVGR2.Types;
using Common_Base.Enums;
using Common_Base.Application;

namespace Tool_Print.BAVGR2.Print
{
    public class TXTextGenReport : TXTextGenReportBasis
    {
        /// <summary>
        /// Key for the scenario and customer lookups and for both proposal printers; it is set once
        /// in the constructor.
        /// </summary>
        private readonly VIPA vipa;
        /// <summary>
        /// Used only in the VARIANTE_2 branch, where it decides whether one combined proposal
        /// (SICHT_AN) or two separate proposals are printed.
        /// </summary>
        private readonly ReportArtBAVGR2 reportArtBAVGR2;
        /// <summary>
        /// These three fields are assigned at the start of ErsetzeTextvariablen and are null until
        /// that method has run; they hold the scenario, its bAV person data and the customer's
        /// person for vipa.
        /// </summary>
        private BAVGRSzenario2 szenario;
        private PersonBAVGR personBAVGR;
        private Common_Base_Calc.Types.Personendaten.Interfaces.IPerson person;

        public TXTextGenReport(VIPA vipa1, ReportArtBAVGR2 reportArtBAVGR21)
        {
            vipa = vipa1;
            reportArtBAVGR2 = reportArtBAVGR21;
        }

        public VIPA getVIPA()
        {
            return vipa;
        }

        /// <summary>
        /// The configured template directory is joined by plain concatenation, so the setting must
        /// end with a path separator for the file name to land inside it; the subclasses override
        /// only this method.
        /// </summary>
        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonbAVGR2.doc";
        }

        protected override void ErsetzeTextvariablen()
        {
            // The base placeholders are handled first, before any of this class's own
            // placeholders.
            base.ErsetzeTextvariablen();

            // The cast throws InvalidCastException if the customer's scenario is not a
            // BAVGRSzenario2.
            szenario = (BAVGRSzenario2)getKunde().getSzenario();
            personBAVGR = szenario.getPersonBAVGR(vipa);
            person = getKunde().getPerson(vipa);

            // persönliche und Lohndaten
            if(personBAVGR.getBAVGR2Variante() == BAVGR2Variante.SCHNELL_UEBERSICHT)
            {
                // SCHNELL_UEBERSICHT is not VARIANTE_2, so the branch below also runs for it and
                // addresses these same two placeholders after these calls.
                setTxCTextIfExists("<varTextOptionVorschlag>", "bAV");
                setTxCTextIfExists("<varTextVorschlag1>", "bAV");
            }
            // Outside VARIANTE_2 the optional sections depend on the proposal count: with one
            // proposal all four conditions below are true, and with two proposals only the
            // proposal-3 conditions are true.
            if (personBAVGR.getBAVGR2Variante() != BAVGR2Variante.VARIANTE_2)
            {
                hideTxCTextConditional("<varVorschlag2VorhandenStart>", "<varVorschlag2VorhandenEnde>", personBAVGR.getAnzahlVorschlaege() < 2);
                hideTxCTextConditional("<varVorschlag3VorhandenStart>", "<varVorschlag3VorhandenEnde>", personBAVGR.getAnzahlVorschlaege() < 3);
                hideTxCTextConditional("<varVorschlag2VorhandenNettoaufwandStart>", "<varVorschlag2VorhandenNettoaufwandEnde>", personBAVGR.getAnzahlVorschlaege() < 2);
                hideTxCTextConditional("<varVorschlag3VorhandenNettoaufwandStart>", "<varVorschlag3VorhandenNettoaufwandEnde>", personBAVGR.getAnzahlVorschlaege() < 3);

                setTxCTextIfExists("<varTextOptionVorschlag>", "Vorschlag 1");
                setTxCTextIfExists("<varTextbAVWeg1>", "Durchführungsweg neue bAV");
                setTxCTextIfExists("<varTextbAVWeg2>", string.Empty);
                setTxCTextIfExists("<varTextVorschlag1>", "Vorschlag 1");
                setTxCTextIfExists("<varTextVorschlag12>", "Vorschlag 2");
                setTxCTextIfExists("<varTextVorschlag2>", "Vorschlag 2");
                setTxCTextIfExists("<varTextVorschlag3>", "Vorschlag 3");
            }
            else
            {
                // In VARIANTE_2 the proposal-2 and proposal-3 blocks always get a true condition
                // while their net-cost blocks get false, and the labels name two combined bAV
                // routes instead of numbered proposals.
                hideTxCTextConditional("<varVorschlag2VorhandenStart>", "<varVorschlag2VorhandenEnde>", true);
                hideTxCTextConditional("<varVorschlag3VorhandenStart>", "<varVorschlag3VorhandenEnde>", true);
                hideTxCTextConditional("<varVorschlag2VorhandenNettoaufwandStart>", "<varVorschlag2VorhandenNettoaufwandEnde>", false);
                hideTxCTextConditional("<varVorschlag3VorhandenNettoaufwandStart>", "<varVorschlag3VorhandenNettoaufwandEnde>", false);

                setTxCTextIfExists("<varTextOptionVorschlag>", "Kombination von zwei bAV-Wegen");
                setTxCTextIfExists("<varTextbAVWeg1>", "bAV-Durchführungsweg 1:");
                setTxCTextIfExists("<varTextbAVWeg2>", "- bAV-Durchführungsweg 2:");
                setTxCTextIfExists("<varTextVorschlag1>", "bAV-Weg 1");
                setTxCTextIfExists("<varTextVorschlag12>", "bAV-Weg 1 + 2");
                setTxCTextIfExists("<varTextVorschlag2>", "bAV-Weg 2");
                setTxCTextIfExists("<varTextVorschlag3>", "bAV-Weg 1 + 2");
            }

            // Personal number and company entry date are always passed empty strings, not person
            // data.
            setTxCTextIfExists("<varPersonalNr>", string.Empty);
            setTxCTextIfExists("<varFirmeneintritt>", string.Empty);
            setTxCTextIfExists("<varGeburtsdatum>", person.getGeburtsdatum().toShortDateString());
            setTxCTextIfExists("<varLSTKL>", EnumTextPairProvider.getEnumTextPair(person.getLohnsteuerklasse()).getText());
            // The factor text is supplied only for tax class IV; it uses three decimal places in
            // the current culture's number format.
            setTxCTextConditional("<varFaktorLSTKL4>", person.getLohnsteuerklasse() == Lohnsteuerklasse.IV, getKunde().getFaktorF().ToString("N3"));
            setTxCTextIfExists("<varKinderfreibetrag>", person.getLohndaten().getKinderfreibetrag().ToString("N1"));
            setTxCTextConditional("<varKISTPflicht>", person.isKirchensteuerpflichtig(), "Ja", "Nein");

            // A single net amount is shown. For an allowance of 1200 and an add-back of 3000 the
            // yearly text is 1800 and the monthly text 150, and the "H" marker below is set
            // because the allowance is the smaller value.
            decimal freibetrag = Math.Abs(person.getLohnsteuerfreibetrag() - person.getLohnsteuerhinzurechnungsbetrag());
            setTxCTextIfExists("<varFreibetragJahr>", FormatJN.WertLong(freibetrag));
            setTxCTextIfExists("<varFreibetragMonat>", FormatJN.WertLong(freibetrag/12));
            setTxCTextConditional("<varTextHinzurechnungsbetrag>", person.getLohnsteuerfreibetrag() < person.getLohnsteuerhinzurechnungsbetrag(), "H");

            setTxCTextConditional("<varAnrede>", person.getAnrede() == Common_Base_Calc.Types.Enums.Anrede.Herr, "Herrn", "Frau");
            // A non-empty title is placed before the first name, separated by one space.
            if (string.IsNullOrEmpty(person.getTitel()))
            {
                setTxCTextIfExists("<varVorname>", person.getVorname());
            }
            else
            {
                setTxCTextIfExists("<varVorname>", person.getTitel() + " " + person.getVorname());
            }
            setTxCTextIfExists("<varName>", person.getName());

            // The monthly gross divides the yearly amount by the number of monthly salaries, so
            // 52000 over 13 salaries gives 4000.
            setTxCTextIfExists("<varBruttogehalt>", FormatJN.WertLong(person.getEinnahmen().getBruttogehalt().getBetragswert() / person.getEinnahmen().getBruttogehalt().getAnzahlMonatsGehaelter()));
            setTxCTextIfExists("<varVLBeitragAGVorgabe>", FormatJN.WertLong(person.getLohndaten().getVLBeitragArbeitgeberGesamt()));
            // Each section gets a true condition when its employer VL amount is zero or negative;
            // the total and the employer-only amount are checked separately.
            hideTxCTextConditional("<varVLBeitragAGGesamtVorhandenVorgabeStart>", "<varVLBeitragAGGesamtVorhandenVorgabeEnde>", person.getLohndaten().getVLBeitragArbeitgeberGesamt() <= Decimal.Zero);
            hideTxCTextConditional("<varVLBeitragAGVorhandenVorgabeStart>", "<varVLBeitragAGVorhandenVorgabeEnde>", person.getLohndaten().getVLBeitragArbeitgeber() <= Decimal.Zero);
            // Only the first proposal's bAV data decide the VL conversion texts.
            setTxCTextConditional("<varUmwandlungVLinBAV>", personBAVGR.getBAVDaten(1).isVLUmwandlung(), "- Umwandlung von VL in bAV");
            setTxCTextConditional("<varInvestitionErsparnisVL>", personBAVGR.getBAVDaten(1).isInvestitionErsparnisVL(), "(inkl. Investition der Entlastung)");
            // With VL conversion, the tax, SV and total markers follow the VLUmwidmung:
            // VL_STEUER_SOZIAL gives L, L, J and any other value gives F, F, N. The label then
            // depends on route 1. Without conversion the markers are L, L, J with a plain label.
            if (personBAVGR.getBAVDaten(1).isVLUmwandlung())
            {
                if(personBAVGR.getBAVDaten(1).getVLUmwidmung() == VLUmwidmung.VL_STEUER_SOZIAL)
                {
                    setTxCTextIfExists("<varTextVLAGBeitragST>", "L");
                    setTxCTextIfExists("<varTextVLAGBeitragSV>", "L");
                    setTxCTextIfExists("<varTextVLAGBeitragGB>", "J");
                }
                else
                {
                    setTxCTextIfExists("<varTextVLAGBeitragST>", "F");
                    setTxCTextIfExists("<varTextVLAGBeitragSV>", "F");
                    setTxCTextIfExists("<varTextVLAGBeitragGB>", "N");
                }
                // Support fund and direct commitment share one label; every other route type falls
                // to the § 3 Nr. 63 EStG label.
                switch (personBAVGR.getAusgewaehlterWeg1())
                {
                    case Rententyp.UNTERSTUETZUNGSKASSE:
                    case Rententyp.DIREKTZUSAGE:
                        setTxCTextIfExists("<varTextVLAGBeitragBezeichnung>", "VL-Arbeitgeberbeitrag für bAV UK/DZ");
                        break;
                    default:
                        setTxCTextIfExists("<varTextVLAGBeitragBezeichnung>", "VL-Arbeitgeberbeitrag für bAV nach § 3 Nr. 63 EStG");
                        break;
                }
            }
            else
            {
                setTxCTextIfExists("<varTextVLAGBeitragST>", "L");
                setTxCTextIfExists("<varTextVLAGBeitragSV>", "L");
                setTxCTextIfExists("<varTextVLAGBeitragGB>", "J");
                setTxCTextIfExists("<varTextVLAGBeitragBezeichnung>", "VL-Arbeitgeberbeitrag");
            }

            // Five column texts are built in step, one line per gross item, so that the template's
            // table columns line up row by row.
            String varTabSonstigeBruttobezuegeBezeichnung = String.Empty;
            String varTabSonstigeBruttobezuegeST = String.Empty;
            String varTabSonstigeBruttobezuegeSV = String.Empty;
            String varTabSonstigeBruttobezuegeGB = String.Empty;
            String varTabSonstigeBruttobezuegeBetrag = String.Empty;
            String sep = String.Empty;
            int index = 0;
            foreach (Common_Base_Calc.Types.Personendaten.Lohndaten.BruttoBezug einBruttoBezug in person.getLohndaten().getBruttoBezuege())
            {
                // The separator stays empty for the first item and becomes Environment.NewLine
                // from the second on, so items A and B give "A" + NewLine + "B". An empty list
                // leaves all five texts empty.
                if (index > 0)
                {
                    sep = Environment.NewLine;
                }
                varTabSonstigeBruttobezuegeBezeichnung += sep + einBruttoBezug.getBezeichnung();
                varTabSonstigeBruttobezuegeST += sep + EnumTextPairProvider.getEnumTextPair(einBruttoBezug.getSteuerMerkmal()).getText();
                varTabSonstigeBruttobezuegeSV += sep + EnumTextPairProvider.getEnumTextPair(einBruttoBezug.getSvMerkmal()).getText();
                varTabSonstigeBruttobezuegeGB += sep + EnumTextPairProvider.getEnumTextPair(einBruttoBezug.getLohnGesamtMerkmal()).getText();
                varTabSonstigeBruttobezuegeBetrag += sep + FormatJN.WertLong(einBruttoBezug.getBetrag());
                index++;
            }
            setTxCTextIfExists("<varTabSonstigeBruttobezuegeBezeichnung>", varTabSonstigeBruttobezuegeBezeichnung);
            setTxCTextIfExists("<varTabSonstigeBruttobezuegeST>", varTabSonstigeBruttobezuegeST);
            setTxCTextIfExists("<varTabSonstigeBruttobezuegeSV>", varTabSonstigeBruttobezuegeSV);
            setTxCTextIfExists("<varTabSonstigeBruttobezuegeGB>", varTabSonstigeBruttobezuegeGB);
            setTxCTextIfExists("<varTabSonstigeBruttobezuegeBetrag>", varTabSonstigeBruttobezuegeBetrag);

            setTxCTextIfExists("<varSonstigeBruttobezuege>", FormatJN.WertLong(person.getLohndaten().getSonstigeBruttoBezuege()));
            setTxCTextConditional("<varPflegezuschlagKinderlose>", person.getLohndaten().isPflegezuschlag(), "Z");

            // Proposal 1 is computed once here. Its result feeds the pre-conversion figures and
            // the V0 and V1 printouts, and in VARIANTE_2 it is also the input for the proposal-2
            // calculation.
            IOutputBAV outputBAV = szenario.berechneBAV(getKunde(), vipa, 1, null);
            // The monthly amounts below are multiplied by this month value to give totals up to
            // the calculation date; a value of 5 and a monthly LST of 300 print 1500.
            int monthNoPMMRRG = AppContextProvider.getApplicationContext().getBerechnungsdatum().getMonth();
            IOutputBAV_Umwandlung abrechnung = outputBAV.getOutputBAV_VorUmwandlung();
            // The employer pension-fund contribution is added to both the deductions sum and the
            // receipts sum.
            decimal gesamtAbgabeAbzuege = person.getLohndaten().getSonstigeNettoAbzuege() + abrechnung.getRVBeitragVersorgungswerkAN() + abrechnung.getRVBeitragVersorgungswerkAG();
            decimal gesamtAbgabeBezuege = person.getLohndaten().getSonstigeNettoBezuege() + abrechnung.getAGZuschussPKVPPV() + abrechnung.getRVBeitragVersorgungswerkAG();
            setTxCTextIfExists("<varSonstigeNettoAbzuege>", FormatJN.WertLong(gesamtAbgabeAbzuege));
            setTxCTextIfExists("<varSonstigeNettoBezuege>", FormatJN.WertLong(gesamtAbgabeBezuege));

            setTxCTextIfExists("<varGesamtBruttoSummiert>", FormatJN.WertLong(abrechnung.getGesamtBrutto() * monthNoPMMRRG));
            setTxCTextIfExists("<varSteuerBruttoSummiert>", FormatJN.WertLong(abrechnung.getSteuerBrutto() * monthNoPMMRRG));
            setTxCTextIfExists("<varLSTSummiert>", FormatJN.WertLong(abrechnung.getLST() * monthNoPMMRRG));
            setTxCTextIfExists("<varKISTSummiert>", FormatJN.WertLong(abrechnung.getKIST() * monthNoPMMRRG));
            setTxCTextIfExists("<varSOLZSummiert>", FormatJN.WertLong(abrechnung.getSOLZ() * monthNoPMMRRG));
            // For ENSV_Geringverdiener the SV gross total prints as 0, while the individual
            // contribution totals below are still taken from the payroll result.
            if (person.getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.ENSV_Geringverdiener)
            {
                setTxCTextIfExists("<varSVBruttoSummiert>", FormatJN.WertLong(0));
            }
            else
            {
                setTxCTextIfExists("<varSVBruttoSummiert>", FormatJN.WertLong(abrechnung.getSVBruttoAN() * monthNoPMMRRG));
            }
            setTxCTextIfExists("<varKVBeitragANSummiert>", FormatJN.WertLong(abrechnung.getKVBeitragAN() * monthNoPMMRRG));
            setTxCTextIfExists("<varRVBeitragANSummiert>", FormatJN.WertLong(abrechnung.getRVBeitragAN() * monthNoPMMRRG));
            setTxCTextIfExists("<varAVBeitragANSummiert>", FormatJN.WertLong(abrechnung.getAVBeitragAN() * monthNoPMMRRG));
            setTxCTextIfExists("<varPVBeitragANSummiert>", FormatJN.WertLong(abrechnung.getPVBeitragAN() * monthNoPMMRRG));

            setTxCTextIfExists("<varVLGesamtbeitragSummiert>", FormatJN.WertLong(abrechnung.getVlGesamtBeitrag() * monthNoPMMRRG));

            // V0 is printed from the payroll before conversion, with no comparison result and
            // PENSIONSFONDS as route type.
            ReportVorschlagBAVGR2 reportVorschlagBAVGR2 = new ReportVorschlagBAVGR2();
            reportVorschlagBAVGR2.PrintData(this, vipa, "V0", outputBAV, abrechnung, null, Rententyp.PENSIONSFONDS);
            ReportNettoaufwandBAVGR2 reportNettoaufwandBAVGR2 = new ReportNettoaufwandBAVGR2();

            // Vorschlag 1
            IOutputBAV outputBAV2 = new OutputBAV();
            // Like outputBAV2 above, this starts as an empty OutputBAV, so setGrafik receives
            // objects even when fewer than three proposals are computed.
            IOutputBAV outputBAV3 = new OutputBAV();
            if (personBAVGR.getBAVGR2Variante() != BAVGR2Variante.VARIANTE_2)
            {
                // Only this call passes "V1" as the last net-cost argument; proposals 2 and 3 pass
                // "x".
                reportNettoaufwandBAVGR2.PrintData(this, "V1", outputBAV, "V1");
                reportVorschlagBAVGR2.PrintData(this, vipa, "V1", outputBAV, outputBAV.getOutputBAV_NachUmwandlung(), null, Rententyp.PENSIONSFONDS);
                // Further proposals are computed only when the count allows; a count of 2 computes
                // proposal 2 and leaves outputBAV3 empty.
                if (personBAVGR.getAnzahlVorschlaege() > 1)
                {
                    outputBAV2 = szenario.berechneBAV(getKunde(), vipa, 2);
                    reportVorschlagBAVGR2.PrintData(this, vipa, "V2", outputBAV2, outputBAV2.getOutputBAV_NachUmwandlung(), null, Rententyp.PENSIONSFONDS);
                    reportNettoaufwandBAVGR2.PrintData(this, "V2", outputBAV2, "x");
                }
                if (personBAVGR.getAnzahlVorschlaege() > 2)
                {
                    outputBAV3 = szenario.berechneBAV(getKunde(), vipa, 3);
                    reportVorschlagBAVGR2.PrintData(this, vipa, "V3", outputBAV3, outputBAV3.getOutputBAV_NachUmwandlung(), null, Rententyp.PENSIONSFONDS);
                    reportNettoaufwandBAVGR2.PrintData(this, "V3", outputBAV3, "x");
                }
                reportNettoaufwandBAVGR2.setGrafik(this, vipa, outputBAV, outputBAV2, outputBAV3);
            }
            else
            {
                // In VARIANTE_2 even proposal 1's net-cost call passes "x" as its last argument.
                reportNettoaufwandBAVGR2.PrintData(this, "V1", outputBAV, "x");

                // Vorschlag 2 (Bestandsgestaltung) = kleiner Vorschlag 1 (also nicht immer VL-optimierter Vorschlag)
                outputBAV2 = szenario.berechneBAV(getKunde(), vipa, 2, outputBAV);
                // Proposal 2 was computed from proposal 1's result. For SICHT_AN only this
                // combined result is printed under V1, with proposal 1 after conversion as the
                // comparison and route 1 as the type.
                if(reportArtBAVGR2 == ReportArtBAVGR2.SICHT_AN)
                {
                    reportVorschlagBAVGR2.PrintData(this, vipa, "V1", outputBAV2, outputBAV2.getOutputBAV_NachUmwandlung(), outputBAV.getOutputBAV_NachUmwandlung(), szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1());
                }
                else
                {
                    // Variante 2: erst Bestandverträge berechnen, dann neue bAV:
                    // hier also reportVorschlagBAVGR2 "V1" steht eigentlich für den ersten gerechneten Vorschlag "V2" (V1 = Neuberechnung Bestandsverträge)
                    reportVorschlagBAVGR2.PrintData(this, vipa, "V1", outputBAV, outputBAV.getOutputBAV_NachUmwandlung(), null, Rententyp.PENSIONSFONDS);
                    reportVorschlagBAVGR2.PrintData(this, vipa, "V2", outputBAV2, outputBAV2.getOutputBAV_NachUmwandlung(), null, Rententyp.PENSIONSFONDS);
                }
                // VARIANTE_2 uses generateNettoaufwand with proposal 1 in place of setGrafik.
                reportNettoaufwandBAVGR2.generateNettoaufwand(this, vipa, outputBAV);
            }

            // These proposal-1 markers are passed empty strings last, after all sections and
            // proposal printouts have run.
            string[] txCText = { "<varVorschlag1VorhandenStart>", "<varVorschlag1VorhandenEnde>", "<varVorschlag1VorhandenNettoaufwandStart>", "<varVorschlag1VorhandenNettoaufwandEnde>" };
            foreach (string textvariable in txCText)
            {
                setTxCTextIfExists(textvariable, string.Empty);
            }
        }
    }

    /// <summary>
    /// Keeps all placeholder logic of TXTextGenReport and only switches to the employer-view
    /// template.
    /// </summary>
    public class TXTextGenReport_AGSicht : TXTextGenReport
    {
        public TXTextGenReport_AGSicht(VIPA vipa1, ReportArtBAVGR2 reportArtBAVGR2) 
            : base(vipa1, reportArtBAVGR2)
        {
        }

        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonbAVGR2AG-Sicht.doc";
        }
    }

    /// <summary>
    /// Keeps all placeholder logic of TXTextGenReport and only switches to the quick-overview
    /// template.
    /// </summary>
    public class TXTextGenReport_Schnell : TXTextGenReport
    {
        public TXTextGenReport_Schnell(VIPA vipa1, ReportArtBAVGR2 reportArtBAVGR2) 
            : base(vipa1, reportArtBAVGR2)
        {
        }

        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonbAVGR2_Schnelluebersicht.doc";
        }
    }
}
