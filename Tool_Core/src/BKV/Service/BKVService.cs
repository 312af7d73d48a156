/*
 * Computes the yearly employer cost of a BKV contribution for a list of employees and a tariff
 * table, and collects the results in one OutputBKV with three branches. The normal branch adds the
 * extra employer social-insurance cost. The net branch also grosses up salary so the employee
 * keeps the contribution after deductions. The ESTG branch adds wage tax, solidarity surcharge and
 * church tax estimated on the contributions. Calculate makes one pass over the employees. For each
 * employee it picks a tariff by age and financing, runs the social-insurance and wage-tax services
 * with and without the contribution, and adds the monthly differences times 12. After the loop it
 * derives a tax rate from average wages and completes the totals. The helper methods build the
 * service inputs and search for a gross salary that gives a target net.
 */
using System;
using Tool_Core.BKV.Model.Interfaces;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Output;
using Tool_Core.BKV.Model.Szenariodaten;
using Tool_Core.BKV.Service.Sozialversicherung;
using Tool_Core.BKV.Service.Output;
using Tool_Core.BKV.Model.Types;
using Common_Base_Calc.Types.Enums;
using Tool_Core.BKV.Service.Lohnsteuer;
using Common_Core.Model.Adapter.Lohnsteuer;
using EvraRia.Util;
using ZaldeNor.Steuer.Input.Kernparameter;
using EvraRia.Collection.Interfaces;

namespace Tool_Core.BKV.Service
{
    /// <summary>
    /// The class has no fields. Each Calculate call builds its own OutputBKV, so one instance can
    /// be reused across calls.
    /// </summary>
    public class BKVService
    {
        /// <summary>
        /// agAnteilBKV is a fraction when anteilInProzent is true, and a monthly cap otherwise. The
        /// bundesland parameter is used only for the average-wage tax runs and the church tax rate.
        /// Per-employee tax runs use each employee's own Bundesland.
        /// </summary>
        public IOutputBKV Calculate(IListJN<IMitarbeiter> mitarbeiter,
                                    IListJN<Tarif> tarife,
                                    Tariftyp tariftyp,
                                    Finanzierung finanzierung,
                                    decimal agAnteilBKV,
                                    DateTimeJN berechnungsdatum,
                                    Boolean anteilInProzent,
                                    Bundesland? bundesland,
                                    Boolean isKombiVorsorgePro)
        {
            // The counters are decimal so they can multiply decimal tax amounts directly later.
            // Only GKV employees are counted.
            decimal anzahlGKV = new decimal(0);
            decimal anzahlGKVMitSteuerklasse3 = new decimal(0);
            decimal anzahlGKVMitSteuerklasse5 = new decimal(0);
            decimal anzahlGKVMitSteuerklasse4 = new decimal(0);

            //Output Tool
            OutputBKV output = new OutputBKV();
            
            foreach(IMitarbeiter ma in mitarbeiter)
            {
                decimal AG_Anteil;

                decimal kombiVorsorgeProMalus = new decimal(0);
                //Tarife final auswählen
                if (isKombiVorsorgePro)
                {
                    // For the Kombi case, the premium of the BKVPro tariff for the same age and
                    // financing is added on top of the selected tariff's premium.
                    kombiVorsorgeProMalus = getTarif(getAlter(ma, berechnungsdatum), Tariftyp.BKVPro, finanzierung, tarife).getBeitrag();
                }

                // Example with a premium of 150 and no Kombi amount: Einzelentgeltumwandlung gives
                // 150. The percent branch with agAnteilBKV 0.5 gives 75. The fixed branch with
                // agAnteilBKV 100 gives min(150, 100) = 100. A premium of 8 stays 8 in both of the
                // last two branches, because they only act above 10. A negative sum is raised to 0
                // in every branch.
                if (finanzierung == Finanzierung.Einzelentgeltumwandlung)
                {
                    AG_Anteil = System.Math.Max(getTarif(getAlter(ma, berechnungsdatum), tariftyp, finanzierung, tarife).getBeitrag() + kombiVorsorgeProMalus, 0);
                }
                else if (anteilInProzent)
                {
                    AG_Anteil = System.Math.Max((getTarif(getAlter(ma, berechnungsdatum), tariftyp, finanzierung, tarife).getBeitrag() + kombiVorsorgeProMalus), 0);
                    if(AG_Anteil > 10)
                    {
                        // The reduced share is rounded with MathUtilsJN.roundDefault. The
                        // unreduced share above is not rounded.
                        AG_Anteil = MathUtilsJN.roundDefault(Math.Max(AG_Anteil * agAnteilBKV, 0));
                    }
                }
                else
                {
                    AG_Anteil = System.Math.Max(getTarif(getAlter(ma, berechnungsdatum), tariftyp, finanzierung, tarife).getBeitrag() + kombiVorsorgeProMalus, 0);
                    if(AG_Anteil > 10) {
                        AG_Anteil = System.Math.Min(AG_Anteil, agAnteilBKV);
                    }            
                }
                                
                // Employees not set to GKV skip everything below. They add nothing to the premium
                // sum, the wage sums or any counter, even though their AG_Anteil was computed.
                if (ma.getKrankenversicherung() == Krankenversicherung.GKV)
                {
                    anzahlGKV += 1;
                    // Monthly premiums become yearly amounts by multiplying by 12. The same is
                    // done for every sum in this block.
                    output.setSummeVersicherungsbeitraege(output.getSummeVersicherungsbeitraege() + AG_Anteil * 12);
                    //Sozialversicherung
                    SozialversicherungService sozialOutput = getSozialversicherungsbelastung(ma, ma.getBruttogehalt(), berechnungsdatum);
                    
                    //Lohnsteuer
                    OutputLohnsteuer lohnsteuerOutput = getLohnsteuerOutput(ma, sozialOutput, ma.getBruttogehalt(), berechnungsdatum);
                   
                    //GesamtlohnsummeOhneBKVNormal
                    output.setGesamtlohnsumme(output.getGesamtlohnsumme() + (sozialOutput.getSVGesamtAG() * 12) + (ma.getBruttogehalt() * 12));
                    // This sum holds gross salary only, with no employer social insurance. The
                    // average-wage tax step after the loop divides it by anzahlGKV.
                    output.setGesamtlohnsummeOhneAG(output.getGesamtlohnsummeOhneAG() + (ma.getBruttogehalt() * 12));

                    //GesamtlohnsummeMitBKVNormal
                    SozialversicherungService sozialOutputMitBKVNormal = getSozialversicherungsbelastung(ma, ma.getBruttogehalt() + AG_Anteil, berechnungsdatum);
                    
                    // This is the extra employer social-insurance cost when the contribution is
                    // paid on top of gross, comparing gross plus AG_Anteil with plain gross.
                    decimal diffAG = sozialOutputMitBKVNormal.getSVGesamtAG() - sozialOutput.getSVGesamtAG();
                    output.getOutputNormal().setSVAGAnteil(output.getOutputNormal().getSVAGAnteil() + diffAG * 12);

                    decimal diffAN = sozialOutputMitBKVNormal.getSVGesamtAN() - sozialOutput.getSVGesamtAN();
                    // The ESTG branch takes the same employer difference as the normal branch, and
                    // also the employee difference.
                    output.getOutputESTG().setSVAGAnteil(output.getOutputESTG().getSVAGAnteil() + diffAG * 12);
                    output.getOutputESTG().setSVANAnteil(output.getOutputESTG().getSVANAnteil() + diffAN * 12);

                    //Anzahl GKV für Berechnungszweig Steuer für Arbeitnehmer
                    switch (ma.getLohnsteuerklasse())
                    {
                        case Lohnsteuerklasse.I:
                        case Lohnsteuerklasse.II:
                        case Lohnsteuerklasse.IV:
                            anzahlGKVMitSteuerklasse3 += 1;
                            break;
                        case Lohnsteuerklasse.III:
                            anzahlGKVMitSteuerklasse4 += 1;
                            break;
                        case Lohnsteuerklasse.V:
                        case Lohnsteuerklasse.VI:
                            anzahlGKVMitSteuerklasse5 += 1;
                            break;
                    }

                    //Berechne Brutto aus Netto
                    decimal netto = berechneNetto(ma, sozialOutput, lohnsteuerOutput, ma.getBruttogehalt());
               
                    // Searches for the gross salary whose net equals the old net plus AG_Anteil,
                    // so that the employee receives the contribution in full after deductions.
                    decimal agerhoehung = berechneBruttoAusNetto(ma, netto + AG_Anteil, berechnungsdatum);
                    sozialOutputMitBKVNormal = getSozialversicherungsbelastung(ma, agerhoehung, berechnungsdatum);

                    diffAG = sozialOutputMitBKVNormal.getSVGesamtAG() - sozialOutput.getSVGesamtAG();
                    output.getOutputNetto().setSVAGAnteil(output.getOutputNetto().getSVAGAnteil() + diffAG * 12);

                    // Example: gross 3000, AG_Anteil 100, grossed-up salary 3190 gives (3190 −
                    // 3000 − 100) × 12 = 1080 of extra yearly cost beyond the contribution itself.
                    decimal zuschlag = (agerhoehung - ma.getBruttogehalt() - AG_Anteil) * 12;
                    output.getOutputNetto().setAufwandErhoehung(output.getOutputNetto().getAufwandErhoehung() + zuschlag);

                    
                }

            }

            //Arbeitgeberaufwand für erfolgte Entgeltumwandlung
            output.getOutputNormal().setAufwandVorSteuern(output.getSummeVersicherungsbeitraege()+ output.getOutputNormal().getSVAGAnteil());
            // The net branch adds the gross-up surcharge to premiums and employer social
            // insurance. The normal branch on the previous line has premiums and employer social
            // insurance only.
            output.getOutputNetto().setAufwandVorSteuern(output.getSummeVersicherungsbeitraege() + output.getOutputNetto().getSVAGAnteil() + output.getOutputNetto().getAufwandErhoehung());
            
            // This is the base for the ESTG tax estimate: the yearly premiums plus the employees'
            // extra social-insurance share.
            decimal Gesamtsummeversicherungsbeitraege = output.getSummeVersicherungsbeitraege()+output.getOutputESTG().getSVANAnteil();

            //Steuersatz
            decimal nettozuschuss = anzahlGKV == 0 ? 0 : Math.Ceiling(Gesamtsummeversicherungsbeitraege/ anzahlGKV / 216);
            decimal nettozuschussAufAbrundend = nettozuschuss * 216;
            // This is the mean yearly gross per GKV employee, since the sum was built from monthly
            // gross times 12. That is why the tax runs below use Zahlungsweise.Jaehrlich.
            decimal bruttolohnMittelwert = anzahlGKV == 0 ? 0 : output.getGesamtlohnsummeOhneAG() / anzahlGKV;
            decimal brutto = bruttolohnMittelwert + nettozuschussAufAbrundend;
            // Passing null for the employee makes InputLohnsteuerBKV use the class and Bundesland
            // given here, plus its fixed defaults. Each pair of calls measures the extra wage tax
            // when the rounded amount is added to the average gross.
            OutputLohnsteuer outputST6 = getLohnsteuerOutput(null, null, bruttolohnMittelwert, berechnungsdatum, Lohnsteuerklasse.I, bundesland, Zahlungsweise.Jaehrlich);
            OutputLohnsteuer outputST6plusZuschussAN = getLohnsteuerOutput(null, null, brutto, berechnungsdatum, Lohnsteuerklasse.I, bundesland, Zahlungsweise.Jaehrlich);
            
            decimal differenzST6AN = outputST6plusZuschussAN.getLohnsteuer() - outputST6.getLohnsteuer();

            OutputLohnsteuer outputST4 = getLohnsteuerOutput(null, null, bruttolohnMittelwert, berechnungsdatum, Lohnsteuerklasse.III, bundesland, Zahlungsweise.Jaehrlich);
            OutputLohnsteuer outputST4plusZuschussAN = getLohnsteuerOutput(null, null, brutto, berechnungsdatum, Lohnsteuerklasse.III, bundesland, Zahlungsweise.Jaehrlich);
            decimal differenzST4AN = outputST4plusZuschussAN.getLohnsteuer() - outputST4.getLohnsteuer();

            OutputLohnsteuer outputST5 = getLohnsteuerOutput(null, null, bruttolohnMittelwert, berechnungsdatum, Lohnsteuerklasse.V, bundesland, Zahlungsweise.Jaehrlich);
            OutputLohnsteuer outputST5plusZuschussAN = getLohnsteuerOutput(null, null, brutto, berechnungsdatum, Lohnsteuerklasse.V, bundesland, Zahlungsweise.Jaehrlich);
            decimal differenzST5AN = outputST5plusZuschussAN.getLohnsteuer() - outputST5.getLohnsteuer();

            // Each tax difference is weighted by the number of GKV employees in its class group.
            // The sum is multiplied by 100 so the next step gives a percentage.
            decimal durchschnittAGSteuerAnteilProJahrFinanzierung = anzahlGKVMitSteuerklasse3 * differenzST6AN;
            durchschnittAGSteuerAnteilProJahrFinanzierung += anzahlGKVMitSteuerklasse4 * differenzST4AN;
            durchschnittAGSteuerAnteilProJahrFinanzierung += anzahlGKVMitSteuerklasse5 * differenzST5AN;
            durchschnittAGSteuerAnteilProJahrFinanzierung *= 100;

            decimal steuerersparnis = (anzahlGKV * nettozuschussAufAbrundend) == 0 ? 0 : MathUtilsJN.round(durchschnittAGSteuerAnteilProJahrFinanzierung / (anzahlGKV * nettozuschussAufAbrundend), 1);

            // Converts the percentage into a rate on the net amount, rounded down to a tenth of a
            // percent and stored as a fraction. Example: 19.3 gives 100 × 19.3 / 80.7 ≈ 23.916,
            // then ×10 = 239.16, floored to 239, then /1000 = 0.239.
            decimal SteuerersparnisProzentAufVolleZehntelProzentAbgerundet = Math.Floor(100 * steuerersparnis / (100 - steuerersparnis) * 10) / 1000;
            // Example: a base of 5000 at 0.239 gives 1195 of wage tax charged to the ESTG branch.
            decimal steuerFinanzierung =  Gesamtsummeversicherungsbeitraege * SteuerersparnisProzentAufVolleZehntelProzentAbgerundet;
            
            IKernparameterST kernparameterS = KernparameterST.getKernparameter(berechnungsdatum.getYear());
            // Solidarity surcharge and church tax are charged on the estimated wage tax. Church
            // tax uses the flat rate the year's tax parameters return for the bundesland
            // parameter.
            decimal soli = steuerFinanzierung * kernparameterS.getSolidaritaetszuschlagSatz();
            decimal kirche = steuerFinanzierung * kernparameterS.getKirchensteuerSatzPauschal(bundesland);

            output.getOutputESTG().setAufwandLST(steuerFinanzierung);
            output.getOutputESTG().setAufwandSOLZ(soli);
            output.getOutputESTG().setAufwandKIST(kirche);
            // The ESTG total is premiums plus both social-insurance differences plus all three
            // taxes.
            output.getOutputESTG().setAufwandVorSteuern(output.getSummeVersicherungsbeitraege() + output.getOutputESTG().getSVANAnteil() + output.getOutputESTG().getSVAGAnteil() + steuerFinanzierung + soli + kirche);

            return output;
        }

/*
 * Hilfsmethoden
 */ 
        private OutputLohnsteuer getLohnsteuerOutput(IMitarbeiter inputBKV, 
                                                    SozialversicherungService sozialOutput, 
                                                    decimal brutto, 
                                                    DateTimeJN berechnungsdatum, 
                                                    Lohnsteuerklasse lohnsteuerklasse = Lohnsteuerklasse.I, 
                                                    Bundesland? bundesland = Bundesland.NW, 
                                                    Zahlungsweise zahlungsweise = Zahlungsweise.Monatlich)
        {
            // When an employee is passed, InputLohnsteuerBKV takes the class and Bundesland from
            // that employee, and the class and Bundesland arguments here have no effect.
            // Per-employee calls therefore get the monthly default payment mode together with the
            // employee's own class and Bundesland.
            InputLohnsteuerBKV lohnsteuerInput = new InputLohnsteuerBKV(inputBKV, berechnungsdatum, bundesland, lohnsteuerklasse, zahlungsweise);
            lohnsteuerInput.setBruttoeinkommen(brutto);
            // The average-wage runs pass null here, so no health and care amount is set on the
            // input.
            if(sozialOutput != null)
            {
                lohnsteuerInput.setPKPV(sozialOutput.getOutputBasisKV().getNichtabzugsfaehig());
            }
            

            LohnsteuerService lohnsteuerService = new LohnsteuerService(lohnsteuerInput);
            return lohnsteuerService.getOutputLohnsteuer(); ;
        }

        /// <summary>
        /// Wraps the employee and a chosen gross into a social-insurance input for the calculation
        /// year and returns the service. Callers then read its results through the getters, such as
        /// getSVGesamtAG.
        /// </summary>
        private SozialversicherungService getSozialversicherungsbelastung(IMitarbeiter inputBKV, decimal brutto, DateTimeJN berechnungsdatum)
        {
            InputSozialversicherungBKV inputSozialversicherungBKV = new InputSozialversicherungBKV(inputBKV, berechnungsdatum.getYear(), false);
            inputSozialversicherungBKV.setSVBrutto(brutto);
            return new SozialversicherungService(inputSozialversicherungBKV);
        }


        /// <summary>
        /// Uses the year difference only and ignores month and day. An employee born in December is
        /// counted a year older for the whole calculation year.
        /// </summary>
        private int getAlter(IMitarbeiter inputBKV, DateTimeJN berechnungsdatum)
        {
            return berechnungsdatum.getYear() - inputBKV.getGeburtsdatum().getYear();
        }

        /// <summary>
        /// Bisection between netto and three times netto. It assumes net salary rises with gross
        /// salary, so each step keeps the half that contains the target.
        /// </summary>
        private decimal berechneBruttoAusNetto(IMitarbeiter inputBKV, decimal netto, DateTimeJN berechnungsdatum)
        {
            decimal intervallOben = netto * 3;
            decimal intervallUnten = netto;
            Boolean fertig = false;
            int loopGefahrenschutz = 0;
            decimal brutto = 0;
            while (!fertig)
            {
                loopGefahrenschutz++;
                // Example: a target of 2000 starts with the interval [2000, 6000] and a first
                // guess of 4000. If the net at 4000 is above 2000, the upper bound drops to 4000
                // and the next guess is 3000.
                brutto = (intervallOben + intervallUnten) / 2;
                //Sozialversicherung
                SozialversicherungService sozialOutput = getSozialversicherungsbelastung(inputBKV, brutto, berechnungsdatum);
                
                //Lohnsteuer
                OutputLohnsteuer lohnsteuerOutput = getLohnsteuerOutput(inputBKV, sozialOutput, brutto, berechnungsdatum);
                
                decimal nettoNeu = berechneNetto(inputBKV, sozialOutput, lohnsteuerOutput, brutto);

                // The loop stops on an exact match or on the 1001st pass. In both cases the last
                // midpoint is returned.
                if (netto == nettoNeu || loopGefahrenschutz > 1000)
                {
                    fertig = true;
                }
                else if (nettoNeu > netto)
                {
                    intervallOben = brutto;
                }
                else if (nettoNeu < netto)
                {
                    intervallUnten = brutto;
                }
                else
                {
                    fertig = true;
                }
            }
            return brutto;
        }

        /// <summary>
        /// Net salary is gross minus wage tax, solidarity surcharge, church tax, and the employee
        /// shares of pension and unemployment insurance. Health and care are then subtracted
        /// according to the insurance kind.
        /// </summary>
        decimal berechneNetto(IMitarbeiter inputBKV, SozialversicherungService sozialOutput, OutputLohnsteuer lohnsteuerOutput, decimal brutto)
        {
            decimal netto = brutto - lohnsteuerOutput.getLohnsteuer() - lohnsteuerOutput.getSOLI() - lohnsteuerOutput.getKirchensteuer();
            netto -= sozialOutput.getOutputRV().getBeitragAN();
            netto -= sozialOutput.getOutputAV().getBeitragAN();
            // GKV employees lose the employee shares of GKV and PV. Other employees lose their
            // stored PKV premium instead, whatever the social-insurance service computed.
            if (inputBKV.getKrankenversicherung() == Krankenversicherung.GKV)
            {
                netto -= sozialOutput.getOutputGKV().getBeitragAN() + sozialOutput.getOutputPV().getBeitragAN();
            }
            else
            {
                netto -= inputBKV.getBeitragPKV();
            }

            return netto;
        }

        /// <summary>
        /// Returns the first tariff, in list order, whose age range includes alter (both ends
        /// included) and whose type and financing match. If tariffs overlap, the earlier one wins.
        /// </summary>
        private Tarif getTarif(int alter, Tariftyp tariftyp, Finanzierung finanzierung1, IListJN<Tarif> tarife)
        {
            foreach (Tarif tarif in tarife)
            {
                if (alter >= tarif.getAlterVon()
                        && alter <= tarif.getAlterBis()
                        && tarif.getTarifart().Equals(tariftyp)
                        && tarif.getFinanzierung().Equals(finanzierung1))
                {
                    return tarif;
                }
            }

            // When no tariff matches, a default-constructed Tarif is returned, so callers always
            // get an object to read a premium from.
            return new Tarif();
        }
    }
}
