/*
 * Computes the pay figures before a deferred-compensation conversion from one IInputBAV and
 * returns them in a new IOutputBAV_Umwandlung. berechneVorUmwandlung first works out the
 * social-insurance-free and tax-free parts of the existing BAV contributions. The helpers also
 * record these parts per type on the output. It subtracts them to get SV gross and tax gross, and
 * SV gross goes into SozialversicherungService. Wage tax is computed by LohnsteuerService only
 * above the year's Minijobgrenze, fed with the SV service's basis-tariff amount. Those results
 * then feed net pay, net payout, flat tax, total employer cost and the split of the 363 and UKDZ
 * contributions.
 */
using System;
using System.Linq;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Adapter.Lohnsteuer;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using EvraRia.Util;
using ZaldeNor.Lohnsteuer.Input;
using Common_Base_Calc;

namespace Common_Core.Model.Adapter.BAV.Rechner
{
    public class BAVVorUmwandlung
    {
        /// <summary>
        /// Set at the start of each berechneVorUmwandlung call and read by every private helper, so
        /// the helpers only work after that assignment and one instance should not serve
        /// overlapping calls.
        /// </summary>
        private IInputBAV inputBAV;

        public IOutputBAV_Umwandlung berechneVorUmwandlung(IInputBAV inputBAV)
        {
            this.inputBAV = inputBAV;

            IOutputBAV_Umwandlung outputBavUmwandlung = new OutputBAV_Umwandlung();

            // Besides returning the SV-free total, this records the per-type SV-free amounts on
            // the output; the contribution split at the end subtracts those stored amounts, so
            // this call must stay ahead of it.
            decimal bavBeitragSVFrei = ermittleBAVBeitragSVFrei(outputBavUmwandlung);
            outputBavUmwandlung.setBAVBeitragSVFrei(bavBeitragSVFrei);

            decimal sVBrutto = ermittleSVBrutto(bavBeitragSVFrei);

            // Like the SV-free step, this also stores the per-type tax-free 363 amounts on the
            // output for the later split.
            decimal bavBeitragSteuerFrei = ermittleBAVBeitragSteuerFrei(outputBavUmwandlung);
            outputBavUmwandlung.setBAVBeitragSteuerFrei(bavBeitragSteuerFrei);

            decimal steuerBrutto = ermittleSteuerBrutto(bavBeitragSteuerFrei);

            // The employer total includes the 363, 100 and UKDZ contributions; the employee side
            // has no 100 component.
            outputBavUmwandlung.setBAVBeitragAGMitBestand(inputBAV.getBAVBeitragAG363Bestand() + inputBAV.getBAVBeitragAG100Bestand() + inputBAV.getBAVBeitragAGUKDZBestand());
            outputBavUmwandlung.setBAVBeitragANMitBestand(inputBAV.getBAVBeitragAN363Bestand() + inputBAV.getBAVBeitragANUKDZBestand());

            IInputSozialversicherung inputSozialversicherung = inputBAV.getInputSozialversicherung();
            // The SV gross is written into the social-insurance input held by inputBAV before
            // SozialversicherungService is built from it.
            inputSozialversicherung.setSVBrutto(sVBrutto);

            SozialversicherungService sozialversicherungService = new SozialversicherungService(inputSozialversicherung);

            decimal steuerGesamt = 0;
            // Wage tax is computed only when tax gross is strictly above the Minijobgrenze for the
            // calculation year; otherwise steuerGesamt stays 0 and LST, KIST and SOLZ are not set
            // here, so a tax gross equal to the limit counts as untaxed.
            if (steuerBrutto > KernparameterSV
                .getKernparameter(inputBAV.getBerechnungsDatum().getYear())
                .getMinijobgrenze())
            {
                ILohnsteuerInput inputLst = inputBAV.getInputLohnsteuer();
                // The PKPV value comes from the social-insurance result, so the SV service has to
                // exist before the tax input is completed.
                inputLst.setPKPV(sozialversicherungService.getOutputBasisKV().getBasistarifMitZuschuss());
                inputLst.setBruttoeinkommen(steuerBrutto);

                LohnsteuerService lohnsteuerService = new LohnsteuerService(inputLst);
                outputBavUmwandlung.setLST(lohnsteuerService.getOutputLohnsteuer().getLohnsteuer());
                outputBavUmwandlung.setKIST(lohnsteuerService.getOutputLohnsteuer().getKirchensteuer());
                outputBavUmwandlung.setSOLZ(lohnsteuerService.getOutputLohnsteuer().getSOLI());

                steuerGesamt = lohnsteuerService.getOutputLohnsteuer().getLohnsteuerGesamt();
            }

            outputBavUmwandlung.setSteuerGesamt(steuerGesamt);
            outputBavUmwandlung.setSteuerBrutto(steuerBrutto);
            outputBavUmwandlung.setSVBruttoInitial(sozialversicherungService.getOutputSVAllgemein().getSVBruttoInitial());
            outputBavUmwandlung.setSVBruttoAN(sozialversicherungService.getOutputSVAllgemein().getSVBruttoAN());
            outputBavUmwandlung.setSVBruttoAG(sozialversicherungService.getOutputSVAllgemein().getSVBruttoAG());

            outputBavUmwandlung.setRVBeitragAN(sozialversicherungService.getOutputRV().getBeitragAN());
            // The employee pension contribution is always stored as RVBeitragAN and also under
            // either the Versorgungswerk or the statutory-pension field, depending on whether
            // Pflichtversorgung is BVV_Versorgungswerk.
            if (Pflichtversorgung.BVV_Versorgungswerk.Equals(inputBAV.getPflichtversorgung()))
            {
                outputBavUmwandlung.setRVBeitragVersorgungswerkAN(sozialversicherungService.getOutputRV().getBeitragAN());
            }
            else
            {
                outputBavUmwandlung.setRVBeitragGesetzlicheRenteAN(sozialversicherungService.getOutputRV().getBeitragAN());
            }

            outputBavUmwandlung.setAVBeitragAN(sozialversicherungService.getOutputAV().getBeitragAN());
            outputBavUmwandlung.setKVBeitragAN(sozialversicherungService.getOutputGKV().getBeitragAN());
            outputBavUmwandlung.setPVBeitragAN(sozialversicherungService.getOutputPV().getBeitragAN());
            outputBavUmwandlung.setSatzRV_AG(sozialversicherungService.getOutputRV().getBeitragssatzAG());
            outputBavUmwandlung.setSatzAV_AG(sozialversicherungService.getOutputAV().getBeitragssatzAG());
            outputBavUmwandlung.setSatzKV_AG(sozialversicherungService.getOutputGKV().getBeitragssatzAG());
            outputBavUmwandlung.setSatzPV_AG(sozialversicherungService.getOutputPV().getBeitragssatzAG());

            outputBavUmwandlung.setRVBeitragAG(sozialversicherungService.getOutputRV().getBeitragAG());
            // Same split as for the employee share, applied to the employer's pension
            // contribution.
            if (Pflichtversorgung.BVV_Versorgungswerk.Equals(inputBAV.getPflichtversorgung()))
            {
                outputBavUmwandlung.setRVBeitragVersorgungswerkAG(sozialversicherungService.getOutputRV().getBeitragAG());
            }
            else
            {
                outputBavUmwandlung.setRVBeitragGesetzlicheRenteAG(sozialversicherungService.getOutputRV().getBeitragAG());
            }

            outputBavUmwandlung.setAVBeitragAG(sozialversicherungService.getOutputAV().getBeitragAG());
            outputBavUmwandlung.setKVBeitragAG(sozialversicherungService.getOutputGKV().getBeitragAG());
            outputBavUmwandlung.setPVBeitragAG(sozialversicherungService.getOutputPV().getBeitragAG());
            outputBavUmwandlung.setUmlage1(sozialversicherungService.getOutputUmlage().getUmlage_U1());
            outputBavUmwandlung.setUmlage2(sozialversicherungService.getOutputUmlage().getUmlage_U2());
            outputBavUmwandlung.setUmlage3(sozialversicherungService.getOutputUmlage().getUmlage_U3());

            outputBavUmwandlung.setSVGesamtAG(sozialversicherungService.getSVGesamtAG());
            // The employee SV total excludes private health insurance, matching the amount
            // deducted for net pay below.
            outputBavUmwandlung.setSVGesamtAN(sozialversicherungService.getSVGesamtANOhnePKV());

            outputBavUmwandlung.setAGZuschussPKVPPV(sozialversicherungService.getZuschussPrivateKrankenPflegeArbeitgeber());
            outputBavUmwandlung.setAGZuschussPKV(sozialversicherungService.getOutputPKV().getZuschussKV());
            outputBavUmwandlung.setAGZuschussPPV(sozialversicherungService.getOutputPKV().getZuschussPV());

            outputBavUmwandlung.setRVBruttoAN(sozialversicherungService.getOutputRV().getBruttoAN());
            outputBavUmwandlung.setAVBruttoAN(sozialversicherungService.getOutputAV().getBruttoAN());
            outputBavUmwandlung.setKVBruttoAN(sozialversicherungService.getOutputGKV().getBruttoAN());
            outputBavUmwandlung.setPVBruttoAN(sozialversicherungService.getOutputPV().getBruttoAN());

            outputBavUmwandlung.setRVBruttoAG(sozialversicherungService.getOutputRV().getBruttoAG());
            outputBavUmwandlung.setAVBruttoAG(sozialversicherungService.getOutputAV().getBruttoAG());
            outputBavUmwandlung.setKVBruttoAG(sozialversicherungService.getOutputGKV().getBruttoAG());
            outputBavUmwandlung.setPVBruttoAG(sozialversicherungService.getOutputPV().getBruttoAG());

            // Gross earnings here are salary, employer VL and other gross income; the BAV
            // contributions are not added.
            decimal bruttoverdienst = ermittleBruttoverdienst();
            outputBavUmwandlung.setGesamtBrutto(bruttoverdienst);

            // Default net is gross minus employee SV without PKV minus total tax, rounded with
            // roundDefault. Example: 3040 - 620 - 410 = 2010.
            decimal nettoverdienst = MathUtilsJN.roundDefault(bruttoverdienst - sozialversicherungService.getSVGesamtANOhnePKV() - steuerGesamt);
            // For the two Versorgungswerk professional groups with BVV_Versorgungswerk as
            // Pflichtversorgung, net instead subtracts only the AV, GKV and PV employee shares and
            // the tax, so no pension share is deducted here, and this value is not passed through
            // roundDefault.
            if ((Berufsgruppe.BVV_Versorgungswerk.Equals(inputBAV.getBerufsgruppe()) || Berufsgruppe.Berufsstaendisches_Versorgungswerk.Equals(inputBAV.getBerufsgruppe()))
                &&
                Pflichtversorgung.BVV_Versorgungswerk.Equals(inputBAV.getPflichtversorgung()))
            {
                nettoverdienst = bruttoverdienst - sozialversicherungService.getOutputAV().getBeitragAN() - sozialversicherungService.getOutputGKV().getBeitragAN() - sozialversicherungService.getOutputPV().getBeitragAN() - steuerGesamt;
            }
            outputBavUmwandlung.setNettoverdienst(nettoverdienst);

            decimal vlGesamtBeitrag = ermittleVlGesamtBeitrag();
            outputBavUmwandlung.setVlGesamtBeitrag(vlGesamtBeitrag);

            // Payout starts from the stored net pay, removes all VL savings, other net deductions
            // and the employee BAV contributions, and adds other net income and the employer's
            // PKV/PPV subsidy.
            decimal nettoauszahlung = outputBavUmwandlung.getNettoverdienst() - vlGesamtBeitrag
                                      - inputBAV.getSonstigeNettoAbzuege() + inputBAV.getSonstigeNettoBezuege()
                                      + outputBavUmwandlung.getAGZuschussPKVPPV() - outputBavUmwandlung.getBAVBeitragANMitBestand();
            if ((Berufsgruppe.BVV_Versorgungswerk.Equals(inputBAV.getBerufsgruppe()) || Berufsgruppe.Berufsstaendisches_Versorgungswerk.Equals(inputBAV.getBerufsgruppe()))
                &&
                Pflichtversorgung.BVV_Versorgungswerk.Equals(inputBAV.getPflichtversorgung()))
            {
                // In the same Versorgungswerk case the payout is adjusted by the employer pension
                // contribution minus the total pension contribution.
                nettoauszahlung += sozialversicherungService.getOutputRV().getBeitragAG() - sozialversicherungService.getOutputRV().getBeitragGesamt();
            }
            outputBavUmwandlung.setNettoauszahlung(nettoauszahlung);

            // The flat tax is tested against SV gross, not tax gross.
            decimal pauschalsteuer = getPauschalsteuer(sVBrutto);
            outputBavUmwandlung.setPauschalsteuer(pauschalsteuer);

            // Employer cost adds salary, employer VL, flat tax, employer SV, other gross and net
            // income, the employer BAV contributions and the PKV/PPV subsidy.
            outputBavUmwandlung.setGesamtAG(inputBAV.getBruttogehalt() + inputBAV.getVLBeitragAGVorgabe() + pauschalsteuer
                                            + sozialversicherungService.getSVGesamtAG() + inputBAV.getSonstigeBruttoBezuege() + inputBAV.getSonstigeNettoBezuege()
                                            + outputBavUmwandlung.getBAVBeitragAGMitBestand() + outputBavUmwandlung.getAGZuschussPKVPPV());

            // These splits read the per-type amounts stored by the two helpers: only-tax-free is
            // tax-free minus SV-free, tax-liable is the existing contribution minus tax-free.
            // Example: existing 250, tax-free 250, SV-free 200 gives 50 only tax-free and 0
            // tax-liable.
            outputBavUmwandlung.setBAVBeitrag363AGNurSteuerFrei(outputBavUmwandlung.getBAVBeitrag363AGSteuerFrei() - outputBavUmwandlung.getBAVBeitrag363AGSVFrei());
            outputBavUmwandlung.setBAVBeitrag363AGSteuerPflicht(inputBAV.getBAVBeitragAG363Bestand() - outputBavUmwandlung.getBAVBeitrag363AGSteuerFrei());

            outputBavUmwandlung.setBAVBeitrag363ANNurSteuerFrei(outputBavUmwandlung.getBAVBeitrag363ANSteuerFrei() - outputBavUmwandlung.getBAVBeitrag363ANSVFrei());
            outputBavUmwandlung.setBAVBeitrag363ANSteuerPflicht(inputBAV.getBAVBeitragAN363Bestand() - outputBavUmwandlung.getBAVBeitrag363ANSteuerFrei());

            // For UKDZ the employee part that is not SV-free is taken as only tax-free, since the
            // whole UKDZ total was counted tax-free; the employer UKDZ part is stored as fully
            // SV-free.
            outputBavUmwandlung.setBAVBeitragUKDZANNurSteuerFrei(inputBAV.getBAVBeitragANUKDZBestand() - outputBavUmwandlung.getBeitragBAVUKDZANSVFrei());
            outputBavUmwandlung.setBAVBeitragUKDZAGSVFrei(inputBAV.getBAVBeitragAGUKDZBestand());
            outputBavUmwandlung.setBAVBeitragUKDZAGSVFreiOhneVL(inputBAV.getBAVBeitragAGUKDZBestand());

            return outputBavUmwandlung;

        }

        /// <summary>
        /// Caps the employer 363 contribution at the tax allowance first and gives the employee 363
        /// contribution only what remains, then adds the whole UKDZ total uncapped. Example:
        /// allowance 300, employer 200, employee 150 gives 200 + min(150, 100) = 300, plus UKDZ.
        /// </summary>
        private decimal ermittleBAVBeitragSteuerFrei(IOutputBAV_Umwandlung outputBavUmwandlung)
        {

            decimal freibetragSteuer = inputBAV.getFreibetragSteuer();

            decimal bAVBeitragAG363Bestand = Math.Min(inputBAV.getBAVBeitragAG363Bestand(), freibetragSteuer);

            decimal bAVBeitragAN363Bestand = Math.Min(inputBAV.getBAVBeitragAN363Bestand(), freibetragSteuer - bAVBeitragAG363Bestand);

            outputBavUmwandlung.setBAVBeitrag363AGSteuerFrei(bAVBeitragAG363Bestand);
            outputBavUmwandlung.setBAVBeitrag363ANSteuerFrei(bAVBeitragAN363Bestand);

            decimal steuerFreiBAV363 = bAVBeitragAG363Bestand + bAVBeitragAN363Bestand;

            decimal steuerFreiUKDZ = inputBAV.getBAVGesamtbeitragUKDZBestand();

            return steuerFreiBAV363 + steuerFreiUKDZ;

        }

        /// <summary>
        /// Uses the preset tax gross when the flag is set; otherwise adds salary, other taxable
        /// income, employer VL and the employer 363 and UKDZ contributions, subtracts the tax-free
        /// BAV total and clamps at 0. Unlike SV gross, the employer 100 contribution is not in this
        /// sum.
        /// </summary>
        private decimal ermittleSteuerBrutto(decimal beitragBAVSteuerFrei)
        {
            if (inputBAV.isSteuerBruttoAnpassen())
            {
                return inputBAV.getSteuerBruttoVorgabe();
            }
            else
            {
                return Math.Max(inputBAV.getBruttogehalt() + inputBAV.getSonstigeBruttoBezuegeSteuer() + inputBAV.getVLBeitragAGVorgabe() + inputBAV.getBAVBeitragAG363Bestand()
                    + inputBAV.getBAVBeitragAGUKDZBestand() - beitragBAVSteuerFrei, 0);
            }
        }

        /// <summary>
        /// Employer 363 is capped at the SV allowance and employee 363 gets only the remainder,
        /// employer 100 is capped at 40.0 on its own, employee UKDZ is capped at the full allowance
        /// regardless of the 363 amounts, and employer UKDZ counts in full. Example: allowance 200,
        /// employer 363 250, employer 100 50, employee 363 80, employee UKDZ 30, employer UKDZ 20
        /// gives 200 + 0 + 40 + 30 + 20 = 290.
        /// </summary>
        private decimal ermittleBAVBeitragSVFrei(IOutputBAV_Umwandlung outputBavUmwandlung)
        {
            decimal freibetragSV = inputBAV.getFreibetragSV();

            decimal bAVBeitragAG363Bestand = Math.Min(inputBAV.getBAVBeitragAG363Bestand(), freibetragSV);

            decimal bAVBeitragAG100Bestand = Math.Min(inputBAV.getBAVBeitragAG100Bestand(), 40.0m);

            decimal bAVBeitragAN363Bestand = Math.Min(inputBAV.getBAVBeitragAN363Bestand(), freibetragSV - bAVBeitragAG363Bestand);

            outputBavUmwandlung.setBAVBeitrag363AGSVFrei(bAVBeitragAG363Bestand);
            outputBavUmwandlung.setBAVBeitrag100AGSVFrei(bAVBeitragAG100Bestand);
            outputBavUmwandlung.setBAVBeitrag363AGSVFreiOhneVL(bAVBeitragAG363Bestand);
            outputBavUmwandlung.setBAVBeitrag363ANSVFrei(bAVBeitragAN363Bestand);

            decimal steuerFreiBAV363AG = bAVBeitragAG363Bestand + bAVBeitragAN363Bestand;

            decimal steuerFreiBAV100AG = bAVBeitragAG100Bestand;

            decimal bAVBeitragUKDZANBestand = Math.Min(inputBAV.getBAVBeitragANUKDZBestand(), freibetragSV);
            outputBavUmwandlung.setBAVBeitragUKDZANSVFrei(bAVBeitragUKDZANBestand);

            decimal steuerFreiUKDZ = bAVBeitragUKDZANBestand + inputBAV.getBAVBeitragAGUKDZBestand();

            return steuerFreiBAV363AG + steuerFreiBAV100AG + steuerFreiUKDZ;

        }

        /// <summary>
        /// Preset SV gross wins when the flag is set; otherwise salary, other SV-relevant income,
        /// employer VL and all three employer BAV contributions minus the SV-free total, never
        /// below 0. Continuing the example with salary 3000 and VL 40: 3000 + 0 + 40 + 250 + 50 +
        /// 20 - 290 = 3070.
        /// </summary>
        private decimal ermittleSVBrutto(decimal bavBeitragSVFrei)
        {
            if (inputBAV.isSVBruttoAnpassen())
            {
                return inputBAV.getSVBruttoVorgabe();
            }
            else
            {
                return Math.Max(inputBAV.getBruttogehalt() + inputBAV.getSonstigeBruttoBezuegeSV() + inputBAV.getVLBeitragAGVorgabe() + inputBAV.getBAVBeitragAG363Bestand()
                    + inputBAV.getBAVBeitragAG100Bestand() + inputBAV.getBAVBeitragAGUKDZBestand() - bavBeitragSVFrei, 0);
            }
        }

        /// <summary>
        /// Returns 2 percent of the given pay, rounded with roundDefault, only for non-trainees
        /// whose pay is at or below inputBAV's Minijobgrenze, and 0 otherwise. Example: 500 gives
        /// 10.
        /// </summary>
        private decimal getPauschalsteuer(decimal gehalt)
        {
            decimal result = 0;

            if (!inputBAV.isAzubi())
            {
                if (gehalt <= inputBAV.getMinijobgrenze())
                {
                    result = MathUtilsJN.roundDefault(gehalt * (decimal) 0.02);
                }
            }

            return result;
        }

        /// <summary>
        /// The employee VL amount is always counted; the employer VL amount joins it only when
        /// VLUmwidmung is KEINE.
        /// </summary>
        private decimal ermittleVlGesamtBeitrag()
        {
            decimal vlGesamtBeitrag = 0;
            vlGesamtBeitrag += inputBAV.getVLBeitragANVorgabeVorUmwandlung();

            if (inputBAV.getVLUmwidmung() == VLUmwidmung.KEINE)
            {
                vlGesamtBeitrag += inputBAV.getVLBeitragAGVorgabe();
            }

            return vlGesamtBeitrag;
        }

        private decimal ermittleBruttoverdienst()
        {
            decimal result = inputBAV.getBruttogehalt();
            result += inputBAV.getVLBeitragAGVorgabe();
            result += inputBAV.getSonstigeBruttoBezuegeGB();

            return result;
        }
    }
}
