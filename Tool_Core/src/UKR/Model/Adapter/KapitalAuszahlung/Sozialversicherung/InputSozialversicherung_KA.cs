/*
 * Builds the full set of social insurance inputs for the VI person in one year, with a capital
 * share included in the GKV and PV inputs. The base is created with 0 as its last argument, then
 * the constructor replaces its inputs: AV, RV and PKV use the BAV contribution, and for a married
 * customer the partner's GKV data feed the PV, GKV and PKV-with-partner inputs.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;

namespace Tool_Core.UKR.Model.Adapter.KapitalAuszahlung.Sozialversicherung
{
    public class InputSozialversicherung_KA : InputSozialversicherung
    {
        public InputSozialversicherung_KA(Kunde kunde, int year, decimal kapital) 
            : base(kunde, VIPA.VI, year, 0)
        {
             var bavbeitragUKDZ_AG = ModulBAV.getBAVBeitragUKDZ_AG(getKunde(), getVIPA(), getYear());

            inputAV = new InputAV(getKunde(), getVIPA(), getYear(), bavbeitragUKDZ_AG);
            inputRV = new InputRV(getKunde(), getVIPA(), getYear(), bavbeitragUKDZ_AG);
            inputPKV = new InputPKV(getKunde(), getVIPA(), getYear(), 0, 0, bavbeitragUKDZ_AG);

            if (getKunde().isVerheiratet())
            {
                // First GKV input, without partner income, used only to get the VI person's SV
                // gross for the partner's input; it is replaced further down.
                inputGKV = new InputGKV_KapitalAuszahlung(getKunde(), getVIPA(), getYear(), 0, bavbeitragUKDZ_AG, 0, kapital);

                var bavBeitragUKDZ_AG_P = ModulBAV.getBAVBeitragUKDZ_AG(getKunde(), CommonUtils.invert(getVIPA()), getYear());
                // The partner's input uses the inverted VIPA, the partner's own BAV contribution
                // and the same capital share.
                IInputGKVPV gkvPartner = new InputGKV_KapitalAuszahlung(getKunde(), CommonUtils.invert(getVIPA()), getYear(), 0, bavBeitragUKDZ_AG_P, 
                    inputGKV.getSVBrutto(), kapital);

                inputPV = new InputPV_KapitalAuszahlung(getKunde(), getVIPA(), getYear(), 0, bavbeitragUKDZ_AG, 
                    gkvPartner.getSVBrutto(), kapital);

                // Rebuilt with the partner's SV gross, so both PV and GKV see the partner income.
                inputGKV = new InputGKV_KapitalAuszahlung(getKunde(), getVIPA(), getYear(), 0, bavbeitragUKDZ_AG, 
                    gkvPartner.getSVBrutto(), kapital);

                // If the partner is privately insured, the partner's PKV health and care
                // contributions go into the VI person's PKV-with-partner input; otherwise they are
                // 0.
                if (gkvPartner.getVersicherungsstatus() == VersicherungsstatusGKVPV.PrivatVersichert)
                {
                    IInputPKV inputPKVPartner = new InputPKV(getKunde(), CommonUtils.invert(getVIPA()), getYear(), 0, 0, bavBeitragUKDZ_AG_P);

                    inputPKV_MitPartner = new InputPKV(getKunde(), getVIPA(), getYear(), 
                        inputPKVPartner.getBeitragKV(), inputPKVPartner.getBeitragPV(), bavbeitragUKDZ_AG);
                }
                else
                {
                    inputPKV_MitPartner = new InputPKV(getKunde(), getVIPA(), getYear(), 0, 0, bavbeitragUKDZ_AG);
                }
            }
            else
            {
                // For an unmarried customer all partner values are 0.
                inputPKV_MitPartner = new InputPKV(getKunde(), getVIPA(), getYear(), 0, 0, bavbeitragUKDZ_AG);

                inputPV = new InputPV_KapitalAuszahlung(getKunde(), getVIPA(), getYear(), 0, bavbeitragUKDZ_AG, 0, kapital);

                inputGKV = new InputGKV_KapitalAuszahlung(getKunde(), getVIPA(), getYear(), 0, bavbeitragUKDZ_AG, 0, kapital);
            }

            inputBasisKV = new InputBasisKV(kunde, VIPA.VI, year);
            inputUmlage = new InputUmlage(kunde, VIPA.VI, year, bavbeitragUKDZ_AG);
        }
    }
}
