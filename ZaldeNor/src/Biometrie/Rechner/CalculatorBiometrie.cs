/*
 * Works out an occupational and earning incapacity gap and a survivors' provision gap from one
 * IInputBiometrie, and writes every result into one IOutputBiometrie. calculate runs the
 * incapacity part first and the survivors' part second. The two parts share only the input, and
 * each part computes its need once and hands it to every gap calculation. Either need can be given
 * as a percentage of net income or as an absolute amount, chosen per part by a
 * VorgabeAbsicherungsbedarf value.
 */
using System;
using System.Linq;
using ZaldeNor.Biometrie.Input;
using ZaldeNor.Biometrie.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Biometrie.Rechner
{
    public class CalculatorBiometrie
    {
        private readonly IInputBiometrie input;
        private readonly IOutputBiometrie output;

        /// <summary>
        /// Only keeps references to both objects. Nothing is read from the input until calculate,
        /// so the input can still change before that call.
        /// </summary>
        public CalculatorBiometrie(IInputBiometrie inputBiometrie, IOutputBiometrie outputBiometrie)
        {
            input = inputBiometrie;
            output = outputBiometrie;
        }

        public void calculate()
        {
            ermittleBerufsErwerbsunfaehigkeit();
            ermittleHinterbliebenenversorgung();
        }

        private void ermittleBerufsErwerbsunfaehigkeit()
        {
            // The need is computed once, so all gap variants and both output values use the same
            // figure.
            var buBedarf = berechneBuBedarf();
            output.setBuBedarf(buBedarf);
            output.setBuBedarfProzent(berechneBuBedarfProzent());

            // Each gap is written twice. With mitGrv true, the statutory reduced-earning pension
            // is subtracted where the method uses one; with false, it is left out and the result
            // goes to the OhneGrv setter.
            output.setLueckeBU(berechneLueckeBU(buBedarf, true));
            output.setLueckeOhneGrvBU(berechneLueckeBU(buBedarf, false));

            output.setLueckeTeilweiseEU(berechneLueckeTeilweiseEU(buBedarf, true));
            output.setLueckeOhneGrvTeilweiseEU(berechneLueckeTeilweiseEU(buBedarf, false));

            output.setLueckeVolleEU(berechneLueckeVolleEU(buBedarf, true));
            output.setLueckeGrundfaehigkeit(berechneLueckeGrundfaehigkeit(buBedarf, true));
            output.setLueckeOhneGrvVolleEU(berechneLueckeVolleEU(buBedarf, false));
            output.setLueckeOhneGrvGrundfaehigkeit(berechneLueckeGrundfaehigkeit(buBedarf, false));
        }

        private decimal berechneBuBedarf()
        {
            // In percent mode the need is net income times a fraction, e.g. 3000 × 0.75 = 2250;
            // any other mode takes the input amount unchanged.
            if (input.getBUVorgabeAbsicherungsbedarf() == VorgabeAbsicherungsbedarf.Prozent)
            {
                return input.getNettoArbeitseinkommen() * input.getBuBedarfProzent();
            }

            return input.getBuBedarf();
        }

        private decimal berechneBuBedarfProzent()
        {
            if (input.getBUVorgabeAbsicherungsbedarf() == VorgabeAbsicherungsbedarf.Prozent)
            {
                return input.getBuBedarfProzent();
            }

            // Guards the division below, which would throw DivideByZeroException for a decimal 0.
            // Otherwise, e.g. a need of 1800 with a net income of 3000 gives 0.6.
            if (input.getNettoArbeitseinkommen() == 0.0M)
            {
                return 0.0M;
            }

            return input.getBuBedarf() / input.getNettoArbeitseinkommen();
        }

        private decimal berechneLueckeBU(decimal buBedarf, bool mitGrv)
        {
            var grv = mitGrv ? 0.0M : 0;
            // Math.Max floors the result at 0, e.g. a need of 2000 with existing cover of 2500
            // gives 0, not −500.
            return Math.Max(0, buBedarf - grv - input.getBestehendeAbsicherungBU());
        }

        private decimal berechneLueckeTeilweiseEU(decimal buBedarf, bool mitGrv)
        {
            // The partial reduced-earning pension is deducted only when mitGrv is true, while
            // existing BU and EU cover are always deducted. E.g. 2000 − 600 − 500 − 300 = 600, or
            // 1200 without the pension.
            var grv = mitGrv ? input.getTeilweiseErwerbsminderungsrente() : 0.0M;
            return Math.Max(0, buBedarf - grv - input.getBestehendeAbsicherungBU() - input.getBestehendeAbsicherungEU());
        }

        private decimal berechneLueckeVolleEU(decimal buBedarf, bool mitGrv)
        {
            var grv = mitGrv ? input.getVolleErwerbsminderungsrente() : 0.0M;
            return Math.Max(0, buBedarf - grv - input.getBestehendeAbsicherungBU() - input.getBestehendeAbsicherungEU());
        }

        /// <summary>
        /// Same as the full reduced-earning gap, with the existing basic-abilities cover subtracted
        /// as well.
        /// </summary>
        private decimal berechneLueckeGrundfaehigkeit(decimal buBedarf, bool mitGrv)
        {
            var grv = mitGrv ? input.getVolleErwerbsminderungsrente() : 0.0M;
            return Math.Max(0, buBedarf - grv - input.getBestehendeAbsicherungBU() - input.getBestehendeAbsicherungEU() - input.getBestehendeAbsicherungGrundfaehigkeit());
        }

        private void ermittleHinterbliebenenversorgung()
        {
            // The survivors' figures form a chain: the need feeds the gap, the gap feeds the
            // required capital, and the capital feeds the recommended sum, so this order of calls
            // must stay.
            var hibliBedarf = berechneHibliBedarf();
            output.setHibliBedarf(hibliBedarf);
            output.setHibliBedarfProzent(berechneHibliBedarfProzent());

            var hibliLuecke = berechneHibliLuecke(hibliBedarf);
            output.setHibliLuecke(hibliLuecke);

            var hibliNoetigesKapitalLuecke = berechneHibliNoetigesKapitalLuecke(hibliLuecke);
            output.setHibliNoetigesKapitalLuecke(hibliNoetigesKapitalLuecke);

            output.setHibliEmpfohleneVersicherungssumme(berechneHibliEmpfohleneVersicherungssumme(hibliNoetigesKapitalLuecke));
        }

        private decimal berechneHibliBedarf()
        {
            if (input.getHibliVorgabeAbsicherungsbedarf() == VorgabeAbsicherungsbedarf.Prozent)
            {
                return input.getNettoArbeitseinkommen() * input.getHibliBedarfProzent();
            }

            return input.getHibliBedarf();
        }

        private decimal berechneHibliBedarfProzent()
        {
            // Mirrors berechneBuBedarfProzent for the survivors' need, including the result 0 when
            // net income is 0.
            if (input.getHibliVorgabeAbsicherungsbedarf() == VorgabeAbsicherungsbedarf.Prozent)
            {
                return input.getHibliBedarfProzent();
            }

            if (input.getNettoArbeitseinkommen() == 0.0M)
            {
                return 0.0M;
            }

            return input.getHibliBedarf() / input.getNettoArbeitseinkommen();
        }

        private decimal berechneHibliLuecke(decimal hibliBedarf)
        {
            // Subtracts the widow's and half-orphan pensions and floors at 0, e.g. 2100 − 900 −
            // 300 = 900.
            return Math.Max(0.0M, hibliBedarf - input.getRentenhoeheWitwenrente() - input.getRentenhoeheHalbwaisenrente());
        }

        private decimal berechneHibliNoetigesKapitalLuecke(decimal hibliLuecke)
        {
            // Multiplies the gap by the coverage period before rounding with
            // MathUtilsJN.roundWithValue, e.g. 900 × 120 = 108000 as the unrounded value.
            return MathUtilsJN.roundWithValue((hibliLuecke * input.getHibliZeitraumDeckungLuecke()), 10000, true);
        }

        private decimal berechneHibliEmpfohleneVersicherungssumme(decimal hibliNoetigesKapitalLuecke)
        {
            // Adds the loan to be covered and subtracts existing cover, floored at 0, e.g. capital
            // 110000 + loan 50000 − cover 40000 = 120000.
            return Math.Max(0.0M, hibliNoetigesKapitalLuecke + input.getHibliKredit() - input.getHibliBestehendeAbsicherung());
        }
    }
}
