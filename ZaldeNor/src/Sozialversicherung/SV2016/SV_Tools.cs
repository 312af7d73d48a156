/*
 * Provides static 2016 helpers for three calculations. The first is the reduced base in the
 * transition zone above the minijob limit. The second is the employer and employee split of the
 * care rate, where Saxony deviates. The third is a health contribution on the amount by which
 * other income falls short of a minimum assessment base. The employee care share here carries no
 * childless surcharge, so any surcharge has to be added separately.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;

using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2016
{
    public class SV_Tools
    {
        /**
         * Berechnet ggf. das Gleitzonenentgelt zur Reduzierung der SV-Abzuege. Ist das sv-Brutto größer als die Midijobgrenze
         * wird das unverminderte Brutto zurueckgegeben.
         */
        public static decimal getGleitzonenEntgelt(IInputSV input, IKernparameterSV kernparameter)
        {
            // The band excludes the minijob limit and includes the midijob limit.
            if (input.getSVBrutto() <= kernparameter.getMidijobgrenze() && input.getSVBrutto() > kernparameter.getMinijobgrenze())
            {
                // With minijob limit G, midijob limit M and factor F, the result runs linearly
                // from F*G just above G to M at M; G 400, M 800, F 0.5 and gross 700 give 200 +
                // 1.5*300 = 650.
                return MathUtilsJN.roundDefault(kernparameter.getGleitzonenfaktor()*kernparameter.getMinijobgrenze() +
                                        (kernparameter.getMidijobgrenze() / (kernparameter.getMidijobgrenze() - kernparameter.getMinijobgrenze())
                                        - kernparameter.getMinijobgrenze() / (kernparameter.getMidijobgrenze() - kernparameter.getMinijobgrenze()) * kernparameter.getGleitzonenfaktor())
                                        * (input.getSVBrutto() - kernparameter.getMinijobgrenze()));
            }
            return input.getSVBrutto();
        }

        public static decimal getBeitragssatzPflegeAG(decimal beitragsatz, Bundesland? bundesland)
        {
            if (bundesland == Bundesland.SACHSEN)
            {
                // Saxony's employer share is half of the rate less one point, so 0.03 gives 0.01.
                return (beitragsatz - 0.01m)/2m;
            }

            return beitragsatz/2m;
        }

        /**
         * Berechnet den Pflegebeitragssatz, der vom Arbeitnehmer zu bezahlen ist.
         * 
         * @param beitragsatz
         * @param bundesland
         * @return
         */
        public static decimal getBeitragssatzPflegeAN(decimal beitragsatz, Bundesland? bundesland)
        {
            decimal beitragssatzPv;
            if (bundesland == Bundesland.SACHSEN)
            {
                // The employee gets the rest of the rate, so both shares still sum to the full
                // rate; 0.03 leaves 0.02 here.
                beitragssatzPv = beitragsatz - (beitragsatz - 0.01m) / 2m;
            }
            else
            {
                beitragssatzPv = beitragsatz/2m;
            }
            return beitragssatzPv;
        }

        /**
         * Berechnet den Beitrag auf Basis der MBG in der GKV
         */
        public static decimal getBeitragMBG(decimal beitragssatzGesamt, decimal mBG_GKVAllgemein, IInputGKVPV input)
        {
            decimal beitragMBG;
            var mbg = mBG_GKVAllgemein;
            // The six income sources are summed as they are, with no cap or weighting.
            var versorgungsbezuege = input.getRente() +
                                     input.getRenteAusland() +
                                     input.getVBEZ() +
                                     input.getLAK() +
                                     input.getArbeitseinkommen() +
                                     input.getSonstige();
            // Income at or above the minimum base owes nothing. Below it, the missing amount is
            // charged at the full combined rate; base 1000, income 700 and rate 0.15 give 45.
            if (versorgungsbezuege >= mbg)
            {
                beitragMBG = 0m;
            }
            else
            {
                var differenz = mbg - versorgungsbezuege;
                beitragMBG = differenz * beitragssatzGesamt;
            }

            return MathUtilsJN.round(beitragMBG, 2);
        }
    }
}
