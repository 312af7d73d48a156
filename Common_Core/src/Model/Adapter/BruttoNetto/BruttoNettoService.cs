/*
 * Turns a gross amount into net pay, or searches for the gross that yields a given net, doing all
 * work in the constructor and exposing the filled IOutputBruttoNetto. Each pass sets output brutto
 * first and runs SozialversicherungService to fill AV, RV and KVPV and return the basis KV amount.
 * That amount is fed as PKPV into LohnsteuerService, and net is derived from all stored
 * deductions. The three steps share the output object and must run in that order.
 */
using System;
using ZaldeNor.Lohnsteuer.Input;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Lohnsteuer;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.BruttoNetto.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.BruttoNetto
{
    public class BruttoNettoService
    {
        private readonly IInputBruttoNetto input;
        private readonly IOutputBruttoNetto output;

        public BruttoNettoService(IInputBruttoNetto input)
        {
            this.input = input;
            output = new OutputBruttoNetto();
            calculate();
        }

        public IOutputBruttoNetto getOutput()
        {
            return output;
        }

        private void calculate()
        {
            decimal basisKV;
            // With the Netto option the input amount is taken as gross and computed once; every
            // other option treats it as the target net and bisects the gross.
            if (input.getBerechnungsOption().Equals(BerechnungsOptionBruttoNetto.Netto))
            {
                output.setBrutto(input.getBrutto());
                basisKV = BerechneSozialversicherung();
                BerechneLohnsteuer(basisKV);
                BerechneNetto();
            }
            else
            {
                decimal nettoInput = input.getBrutto();
                // The gross is searched between the target net and three times it. Example: net
                // 2000 gives bounds 2000 and 6000 and a first guess of 4000; if that yields net
                // 2500, the upper bound drops to 4000 and the next guess is 3000.
                decimal bruttoMax = nettoInput * 3;
                decimal bruttoMin = nettoInput;
                bool found = false;
                int counter = 0;
                decimal oldResult = 0;

                while (!found)
                {
                    counter++;
                    output.setBrutto((bruttoMax + bruttoMin) / 2);
                    basisKV = BerechneSozialversicherung();
                    BerechneLohnsteuer(basisKV);
                    BerechneNetto();

                    // The loop ends when net repeats the previous pass, after more than 1000
                    // passes, or on an exact hit; oldResult starts at 0, so a first net of exactly
                    // 0 also stops it. The last gross tried stays in the output.
                    if (oldResult == output.getNetto() || counter > 1000)
                    {
                        found = true;
                    }
                    else if (output.getNetto() > nettoInput)
                    {
                        bruttoMax = output.getBrutto();
                    }
                    else if (output.getNetto() < nettoInput)
                    {
                        bruttoMin = output.getBrutto();
                    }
                    else
                    {
                        found = true;
                    }

                    oldResult = output.getNetto();
                }
            }
        }

        private void BerechneLohnsteuer(decimal basisKV)
        {
            ILohnsteuerInput inputLst = new InputLohnsteuerBruttoNetto(input.getBerechnungsdatum(), input.getZahlungsweise(), output.getBrutto(), input.getBundesland(), input.getFaktorF(),
                    input.isKirchensteuer(), input.getKinderfreibetrag(), input.getSteuerklasse(), input.getFreibetrag(), input.getHinzu(), input.getGeburtsdatum(), input.getStatusKrankenversicherung(), input.getBerufsgruppe(), input.getPflichtversorgung(), input.isKinder());
            // PKPV is set from the basis KV amount returned by the preceding social-insurance step
            // for the same gross.
            inputLst.setPKPV(basisKV);
            LohnsteuerService lhnsteuerService = new LohnsteuerService(inputLst);
            output.setLohnsteuer(lhnsteuerService.getOutputLohnsteuer().getLohnsteuer());
            output.setKirchensteuer(lhnsteuerService.getOutputLohnsteuer().getKirchensteuer());
            output.setSolidaritaetszuschlag(lhnsteuerService.getOutputLohnsteuer().getSOLI());
        }

        private void BerechneNetto()
        {
            // Net subtracts wage tax, solidarity surcharge, church tax, combined KV/PV, RV and AV
            // from the stored gross, so both calculation steps must have run for this gross first.
            output.setNetto(output.getBrutto() - output.getLohnsteuer() - output.getSolidaritaetszuschlag() - output.getKirchensteuer() - output.getKVPV() - output.getRV() - output.getAV());
        }

        private decimal BerechneSozialversicherung()
        {
            IInputSozialversicherung inputSozialversicherung = new InputSozialversicherung_BruttoNetto(input.getBerechnungsdatum().getYear(), output.getBrutto(), input.getBundesland(), input.getGeburtsdatum().getYear(),
                    input.getStatusKrankenversicherung(), input.getBerufsgruppe(), input.getPflichtversorgung(), input.isKinder(), input.getBeitragKVPV(), input.getSteuerklasse());
            SozialversicherungService sozService = new SozialversicherungService(inputSozialversicherung);

            output.setAV(sozService.getOutputAV().getBeitragAN());
            output.setRV(sozService.getOutputRV().getBeitragAN());
            output.setKVPV(sozService.getBeitragKrankenPflegeVersicherung());
            // The basis-tariff-with-subsidy amount is returned for the tax step rather than stored
            // on the output.
            return sozService.getOutputBasisKV().getBasistarifMitZuschuss();
        }
    }
}
