/*
 * Estimates the employer-side yearly savings when salary is converted into company pension
 * contributions, across several employee groups. The constructor stores the input and runs
 * calculate at once, so getOutputArbGR only hands back the finished result. For each group,
 * calculate runs a BAVService and keeps its output. It adds the monthly employer contribution
 * differences before and after conversion to running totals, scaled to a year and by head count.
 * The totals are then scaled by getMitarbeiterBeteiligung and rounded with roundDefault. They are
 * summed, reduced by the subsidy sum, raised by the §100 amount and finally taxed.
 */
using Common_Core.Model.Adapter.ArbGR.Input;
using Common_Core.Model.Adapter.ArbGR.Output;
using Common_Core.Model.Adapter.BAV;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.ArbGR
{
    /// <summary>
    /// Berechnung der Einsparung für AG und AN bei Umwandlung von Lohn ins BAV
    /// </summary>
    public class ArbGRService
    {
        private readonly IInputArbGR inputArbGR;
        private readonly IOutputArbGR outputArbGR;

        /// <summary>Konstruktor</summary>
        /// <param name="inputArbGR1">Input ArbGR</param>
        public ArbGRService(IInputArbGR inputArbGR1)
        {
            // Both fields must be set before calculate runs, since it fills one and reads the
            // other; the input is read only here, so later changes to it do not alter the output.
            outputArbGR = new OutputArbGR();
            inputArbGR = inputArbGR1;
            calculate();
        }

        /// <return>OutputArbGR</return>
        public IOutputArbGR getOutputArbGR()
        {
            return outputArbGR;
        }

        #region privateMethoden

        /// <summary>Berechnung der Einsparungen</summary>
        private void calculate()
        {
            decimal gesamtRV = 0;
            decimal gesamtAV = 0;
            decimal gesamtKV = 0;
            decimal gesamtPV = 0;
            decimal gesamtU1 = 0;
            decimal gesamtU2 = 0;
            decimal gesamtU3 = 0;
            decimal gesamtZuschussAN = 0;
            decimal gesamtSteuerfreieEinzahlung = 0;
            decimal gesamtAnzahlMitarbeiter = 0;
            decimal gesamtAnzahlMitarbeiterMitZuschuss = 0;
            // All totals are annual amounts over every employee, except the head counts and
            // gesamtProduktBeitrag, which is multiplied by head count only.
            decimal gesamtProduktBeitrag = 0;

            /* Schleife über alle unterschiedlichen Gruppen */
            foreach (var inputArbGRDaten in inputArbGR.getInputArbGRDaten())
            {
                /* Berechnung der Einsparung bezogen auf den BAV-Beitrag */
                BAVService bav = new BAVService(inputArbGRDaten.getBAVInput(), false);

                /* Speichern der Results fuer jede Gruppe */
                var outputGruppenDaten = new OutputArbGRDaten();
                // The group's full BAV output is kept, and the group entry is added to the output
                // list after its totals are accumulated, so the list follows the input order.
                outputGruppenDaten.setBAVOutput(bav.getOutputBAV());

                /* persoenliche Ersparnisse auf Monatsbasis fuer Arbeitgeber und Arbeitnehmer vor Steuern */
                decimal persoenlicheEinsparungRV = bav.getOutputBAV().getOutputBAV_VorUmwandlung().getRVBeitragAG() -
                                                   bav.getOutputBAV().getOutputBAV_NachUmwandlung().getRVBeitragAG();
                decimal persoenlicheEinsparungAV = bav.getOutputBAV().getOutputBAV_VorUmwandlung().getAVBeitragAG() -
                                                   bav.getOutputBAV().getOutputBAV_NachUmwandlung().getAVBeitragAG();
                decimal persoenlicheEinsparungKV = bav.getOutputBAV().getOutputBAV_VorUmwandlung().getKVBeitragAG() -
                                                   bav.getOutputBAV().getOutputBAV_NachUmwandlung().getKVBeitragAG();
                decimal persoenlicheEinsparungPV = bav.getOutputBAV().getOutputBAV_VorUmwandlung().getPVBeitragAG() -
                                                   bav.getOutputBAV().getOutputBAV_NachUmwandlung().getPVBeitragAG();
                decimal persoenlicheEinsparungU1 = bav.getOutputBAV().getOutputBAV_VorUmwandlung().getUmlage1() -
                                                   bav.getOutputBAV().getOutputBAV_NachUmwandlung().getUmlage1();
                decimal persoenlicheEinsparungU2 = bav.getOutputBAV().getOutputBAV_VorUmwandlung().getUmlage2() -
                                                   bav.getOutputBAV().getOutputBAV_NachUmwandlung().getUmlage2();
                decimal persoenlicheEinsparungU3 = bav.getOutputBAV().getOutputBAV_VorUmwandlung().getUmlage3() -
                                                   bav.getOutputBAV().getOutputBAV_NachUmwandlung().getUmlage3();

                // Each saving is the employer's monthly contribution before conversion minus after
                // it; an RV saving of 20 for a group of 5 adds 20 * 12 * 5 = 1200 to gesamtRV, and
                // a contribution that rises after conversion gives a negative saving that lowers
                // the total.
                gesamtRV += persoenlicheEinsparungRV*12*inputArbGRDaten.getAnzahlMitarbeiter();
                gesamtAV += persoenlicheEinsparungAV*12*inputArbGRDaten.getAnzahlMitarbeiter();
                gesamtKV += persoenlicheEinsparungKV*12*inputArbGRDaten.getAnzahlMitarbeiter();
                gesamtPV += persoenlicheEinsparungPV*12*inputArbGRDaten.getAnzahlMitarbeiter();
                gesamtU1 += persoenlicheEinsparungU1*12*inputArbGRDaten.getAnzahlMitarbeiter();
                gesamtU2 += persoenlicheEinsparungU2*12*inputArbGRDaten.getAnzahlMitarbeiter();
                gesamtU3 += persoenlicheEinsparungU3*12*inputArbGRDaten.getAnzahlMitarbeiter();
                // The subsidy and the tax-free contribution come only from the after-conversion
                // side and are annualised the same way.
                gesamtZuschussAN +=
                    bav.getOutputBAV().getOutputBAV_NachUmwandlung().getAGZuschuss()*12*
                    inputArbGRDaten.getAnzahlMitarbeiter();
                gesamtSteuerfreieEinzahlung +=
                    bav.getOutputBAV().getOutputBAV_NachUmwandlung().getBAVBeitrag100AGSteuerFrei()*12*
                    inputArbGRDaten.getAnzahlMitarbeiter();
                gesamtAnzahlMitarbeiter += inputArbGRDaten.getAnzahlMitarbeiter();
                // Groups without subsidy still count in gesamtAnzahlMitarbeiter, which later
                // dilutes the average subsidy.
                if (inputArbGRDaten.isGewaehrungZuschuss())
                {
                    gesamtAnzahlMitarbeiterMitZuschuss += inputArbGRDaten.getAnzahlMitarbeiter();
                }

                // No factor 12 here, so the average product contribution stays in whatever period
                // getProduktbeitrag returns.
                gesamtProduktBeitrag += bav.getOutputBAV().getProduktbeitrag()*inputArbGRDaten.getAnzahlMitarbeiter();

                // Speichern der Gruppenergebnisse
                outputArbGR.getOutputArbGRDaten().add(outputGruppenDaten);
            }

            /* durchschnittliche Produktbeitrag/Gewaehrungszuschuss ueber alle Mitarbeiter (Grund: ist abhaengig vom Gehalt) */
            decimal mittlererProduktbeitrag = 0;
            // With no employees at all the average stays 0 instead of dividing by zero.
            if (gesamtAnzahlMitarbeiter != 0)
                mittlererProduktbeitrag = MathUtilsJN.roundDefault(gesamtProduktBeitrag/gesamtAnzahlMitarbeiter);
            outputArbGR.setProduktbeitragProAN(mittlererProduktbeitrag);

            /* durchschnittlicher arbeitgeberzuschuss ueber alle mitarbeiter */
            decimal mittlererZuschussAG = 0;
            // Dividing and multiplying by the subsidised head count cancels out, leaving the
            // monthly subsidy spread over all employees: an annual total of 12000 with 10 of 20
            // employees subsidised gives 12000 / 12 / 10 * 10 / 20 = 50.
            if (gesamtAnzahlMitarbeiterMitZuschuss != 0)
                mittlererZuschussAG = MathUtilsJN.roundDefault(gesamtZuschussAN/12/
                                                               gesamtAnzahlMitarbeiterMitZuschuss*
                                                               gesamtAnzahlMitarbeiterMitZuschuss/
                                                               gesamtAnzahlMitarbeiter);
            outputArbGR.setAGZuschussProAN(mittlererZuschussAG);

            /* Summe Zuschuss AG fuer diese Mitarbeiter (im BAV nicht steuer-/sozialversicherungspflichtiger Teil */
            decimal summeZuschussAG = MathUtilsJN.roundDefault(gesamtZuschussAN*inputArbGR.getMitarbeiterBeteiligung());
            // Unlike the average, this sum stays annual and is scaled by
            // getMitarbeiterBeteiligung, like every yearly saving below.
            outputArbGR.setSummeAGZuschuss(summeZuschussAG);

            /* Sparpotenzial auf Jahresbasis (Summe fuer alle Arbeitnehmer) brutto */
            /* Einsparung für RV */
            decimal jahresersparnisRV = MathUtilsJN.roundDefault(gesamtRV*inputArbGR.getMitarbeiterBeteiligung());
            // With gesamtRV at 1200 and a getMitarbeiterBeteiligung of 0.5, the yearly RV saving
            // is 600 before rounding.
            outputArbGR.setSummeRV(jahresersparnisRV);

            /* Einsparung für AV */
            decimal jahresersparnisAV = MathUtilsJN.roundDefault(gesamtAV*inputArbGR.getMitarbeiterBeteiligung());
            outputArbGR.setSummeAV(jahresersparnisAV);

            /* Einsparung für KV */
            decimal jahresersparnisKV = MathUtilsJN.roundDefault(gesamtKV*inputArbGR.getMitarbeiterBeteiligung());
            outputArbGR.setSummeKV(jahresersparnisKV);

            /* Einsparung für PV */
            decimal jahresersparnisPV = MathUtilsJN.roundDefault(gesamtPV*inputArbGR.getMitarbeiterBeteiligung());
            outputArbGR.setSummePV(jahresersparnisPV);

            /* Einsparung für U1 */
            decimal jahresersparnisU1 = MathUtilsJN.roundDefault(gesamtU1*inputArbGR.getMitarbeiterBeteiligung());
            outputArbGR.setSummeU1(jahresersparnisU1);

            /* Einsparung für U2 */
            decimal jahresersparnisU2 = MathUtilsJN.roundDefault(gesamtU2*inputArbGR.getMitarbeiterBeteiligung());
            outputArbGR.setSummeU2(jahresersparnisU2);

            /* Einsparung für U3 */
            decimal jahresersparnisU3 = MathUtilsJN.roundDefault(gesamtU3*inputArbGR.getMitarbeiterBeteiligung());
            outputArbGR.setSummeU3(jahresersparnisU3);

            /* SVdavon für AG */
            decimal svdavon_AG = jahresersparnisRV + jahresersparnisAV + jahresersparnisKV + jahresersparnisPV +
                                 jahresersparnisU1 + jahresersparnisU2 + jahresersparnisU3;
            // This is the sum of already rounded items, so it can differ from rounding the raw
            // totals together.
            outputArbGR.setSVErsparnis(svdavon_AG);

            /* Ersparnis AG vor Steuern */
            decimal ersparungVorSteuer = svdavon_AG - summeZuschussAG;
            // The figure set here is the social-insurance saving minus the subsidy sum, e.g. 700 -
            // 200 = 500.
            outputArbGR.setErsparnisVorSteuer(ersparungVorSteuer);

            /* Förderbetrag nach §100 EStG */
            decimal max_einzahlung = MathUtilsJN.roundDefault(gesamtSteuerfreieEinzahlung*0.3m*
                                                              inputArbGR.getMitarbeiterBeteiligung());
            // The amount is 30% of the annual tax-free contributions, scaled by
            // getMitarbeiterBeteiligung: 1000 * 0.3 * 0.5 = 150.
            outputArbGR.setFoerderbetragParagraph100(max_einzahlung);

            /* Körperschaftsteuer auf Ersparnis vor Steuern + Steuervorteil für Arbeitgeber --> Ersparnis vor Steuern + Förderbetrag*/
            decimal koerperschaftssteuer = MathUtilsJN.roundDefault((ersparungVorSteuer + max_einzahlung)*inputArbGR.getUnternehmensSteuersatz());
            // The tax rate applies to the pre-tax saving plus the §100 amount: (500 + 150) * 0.3 =
            // 195.
            outputArbGR.setUnternehmenssteuer(koerperschaftssteuer);

            // The after-tax saving adds the §100 amount and subtracts that tax, here 500 + 150 -
            // 195 = 455.
            outputArbGR.setErsparnisNachSteuer(ersparungVorSteuer + max_einzahlung - koerperschaftssteuer);
        }

        #endregion
    }
}
