/*
 * Works out one person's yearly own Riester contribution in a two-person setup, both as the
 * directly eligible and as the indirectly eligible person, depending on the person's chosen
 * contribution mode (maximal, minimal or constant). Allowances come from RechnerZulagen and floors
 * or minimum amounts from RechnerMindesteigenbeitrag, both built from the same input in the
 * constructor. The maximal direct case takes the smaller of two bounds, each being the legal
 * deduction limit minus allowances. The maximal indirect case also subtracts the partner's own
 * direct contribution, so it calls back into the public direct-contribution method. Most results
 * are scaled by the payment factor passed in, but constant amounts in some branches are returned
 * unscaled.
 */
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using Kernparameter = ZaldeNor.Calc_Base_Versorgungswege.Input.Kernparameter;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;

namespace ZaldeNor.Calc_Riester.Rechner
{
    /// <summary>
    /// Berechnet eigenbeitrag
    /// </summary>
    public class RechnerEigenbeitrag : RechnerBasis
    {
        /// <summary>
        /// Allowance calculator whose reduced allowances are subtracted in both maximal cases.
        /// </summary>
        private readonly RechnerZulagen myRechnerzulagen;
        /// <summary>
        /// Supplies the Sockelbetrag floors, the minimal contributions and the maximum contribution
        /// at unreduced allowances.
        /// </summary>
        private readonly RechnerMindesteigenbeitrag myRechnermindesteigenbeitrag;

        public RechnerEigenbeitrag(VersorgungswegeInput input) : base(input)
        {
            myRechnerzulagen = new RechnerZulagen(input);
            myRechnermindesteigenbeitrag = new RechnerMindesteigenbeitrag(input);
        }

        /// <summary>
        /// Gibt den Eigenbeitrag für die unmittelbar förderfähige Person inkl. Zahlungsweise zurück. Bei den von Staatswegen geförderten Personen, auch wenn sie die Mindesteigenbeitragssatz (Sockelbetrag MINUS maximale Zulagen der mittelbaren Person an sich) erreicht wurden. 
        /// </summary>
        /// <returns>Gibt den Eigenbeitrag.</returns>
        public decimal getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(VIPA vipa, int jahr, decimal zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger, bool addBerufseinsteigerbonus)
        {
            // Dispatches on the person's own contribution mode; any other mode, such as Beendet,
            // falls through to 0 at the end.
            switch (getInput().getPersonendaten(vipa).getRiesterauswahl())
            {
                case Riesterauswahl.Maximaler_Euro_Foerderbetrag_Eigenbeitrag:
                    return getEigenbeitragJahrI_Maximal_UnmittelbarFoerderfaehiger(vipa, jahr,
                        zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger)*
                           zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger;
                case Riesterauswahl.Minimaler_Euro_Foerderbetrag_Eigenbeitrag:
                    return myRechnermindesteigenbeitrag.getMindesteigenbeitrag_UnmittelbarFoerderfaehiger(vipa, jahr,
                        addBerufseinsteigerbonus)*zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger;
                case Riesterauswahl.Konstanter_Eigenbeitrag:
                    decimal hoeheKonstanterBeitrag =
                        getInput().getPersonendaten(vipa).getHoeheKonstanterBeitrag().getBetragJahrI(jahr);
                    // With the flag for the real constant amount set, the year's amount is
                    // returned as entered: neither floored by the Sockelbetrag nor multiplied by
                    // the payment factor.
                    if (getInput().getPersonendaten(vipa).isBerechneMitEchterHoeheKonstanterBeitrag())
                    {
                        return hoeheKonstanterBeitrag;
                    }
                    // Otherwise the constant amount is raised to at least the Sockelbetrag before
                    // scaling, e.g. a constant 40 with a Sockelbetrag of 60 and a factor of 1
                    // gives 60.
                    return System.Math.Max(myRechnermindesteigenbeitrag.getSockelbetrag_UnmittelbarFoerderfaehiger(),
                            hoeheKonstanterBeitrag)*zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger;
            }
            return 0;
        }

        /// <summary>
        /// Gibt die Zulage für die derzeit mittelbar förderfähige Person zurück; ohne Nebenvertrag 0.
        /// </summary>
        /// <returns>Gibt die Zulage.</returns>
        public decimal getZulageRelevantJahrI_MittelbarFoerderfaehiger(VIPA vipa, int jahr,
            decimal zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger)
        {
            // For RA_VA and VA_VA no side-contract allowance is counted.
            if (getInput().getKombination(vipa) == RiesterKombination.RA_VA
                || getInput().getKombination(vipa) == RiesterKombination.VA_VA)
            {
                return 0;
            }
            return myRechnerzulagen.getZulageJahrI_MittelbarFoerderfaehiger(vipa, jahr,
                zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger);
        }

        /// <summary>
        /// Berechnet den Eigenbeitrag für die mittelbare Person für das angegebene Jahr.
        /// </summary>
        public decimal getEigenbeitragJahrI_MittelbarFoerderfaehiger(VIPA vipa, int jahr,
            decimal zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger)
        {
            // The other person of the couple, whose accumulation phase and contract state limit
            // this person's indirect contribution.
            VIPA gegenteil;
            if (vipa == VIPA.VERSICHERTER)
            {
                gegenteil = VIPA.PARTNER;
            }
            else
            {
                gegenteil = VIPA.VERSICHERTER;
            }

            // After the year in which the other person's accumulation phase ends, the indirect
            // contribution is 0.
            if (jahr > getInput().getPersonendaten(gegenteil).getStartdatumAnsparphaseEndjahr().getYear())
            {
                return 0;
            }

            
            // fall bereits beendeter Riestervertrag ist aber noch nicht auf die ANsparphase des partners 
            if (getInput().getPersonendaten(vipa).getRiesterauswahl() == Riesterauswahl.Maximaler_Euro_Foerderbetrag_Eigenbeitrag
   
                && getInput().getPersonendaten(gegenteil).getRiesterauswahl() !=Riesterauswahl.Beendet)
            {
                // The maximal amount is computed with the other person in the direct role and
                // scaled by the payment factor. It is floored at this person's indirect
                // Sockelbetrag, which can itself be 0.
                decimal eigenbeitragMaximalJahrI_MittelbarFoerderfaehiger =
                    getEigenbeitragJahrI_Maximal_MittelbarFoerderfaehiger(gegenteil, jahr,
                        zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger);
                decimal eigenbeitragRelevantMaximalJahrI_MittelbarFoerderfaehiger =
                    eigenbeitragMaximalJahrI_MittelbarFoerderfaehiger*zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger;
                decimal mindestEigenbeitragJahrI_MittelbarFoerderfaehiger =
                    myRechnermindesteigenbeitrag.getSockelbetrag_MittelbarFoerderfaehiger(vipa);
                return System.Math.Max(eigenbeitragRelevantMaximalJahrI_MittelbarFoerderfaehiger,
                    mindestEigenbeitragJahrI_MittelbarFoerderfaehiger);
            }
            // In all three mode branches, an other person with an ended contract (Beendet) leads
            // to the 0 at the end.
            if (getInput().getPersonendaten(vipa).getRiesterauswahl() == Riesterauswahl.Minimaler_Euro_Foerderbetrag_Eigenbeitrag
                && getInput().getPersonendaten(gegenteil).getRiesterauswahl() != Riesterauswahl.Beendet)
            {
                // Minimal mode yields the indirect Sockelbetrag times the payment factor.
                return myRechnermindesteigenbeitrag.getMindesteigenbeitrag_MittelbarFoerderfaehiger(vipa, jahr)
                       * zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger;
            }
            if (getInput().getPersonendaten(vipa).getRiesterauswahl() == Riesterauswahl.Konstanter_Eigenbeitrag
                && getInput().getPersonendaten(gegenteil).getRiesterauswahl() != Riesterauswahl.Beendet)
            {
                // Constant mode returns the year's entered amount, with no floor and no factor.
                return getInput().getPersonendaten(vipa).getHoeheKonstanterBeitrag().getBetragJahrI(jahr);
            }
            return 0;
        }

        /// <summary>
        /// Gibt den Eigenbeitrag für die unmittelbar förderfähige Person inkl. Zahlungsweise zurück.
        /// </summary>
        /// <returns>Gibt den Eigenbeitrag.</returns>
        private decimal getEigenbeitragJahrI_Maximal_UnmittelbarFoerderfaehiger(VIPA vipa, int jahr,
            decimal zahlungsfaktorRelevantJahrI_Unmittelbarförderfähig)
        {
            // The code sets vipa_mittelbar to vipa itself and vipa_unmittelbar to the other
            // person.
            VIPA vipa_mittelbar;
            VIPA vipa_unmittelbar;
            if (vipa == VIPA.VERSICHERTER)
            {
                vipa_mittelbar = VIPA.VERSICHERTER;
                vipa_unmittelbar = VIPA.PARTNER;
            }
            else
            {
                vipa_mittelbar = VIPA.PARTNER;
                vipa_unmittelbar = VIPA.VERSICHERTER;
            }
            // First bound: the deduction limit minus this person's unreduced allowances (without
            // the Berufseinsteigerbonus) and minus the other person's unreduced side-contract
            // allowance.
            decimal maximaleUngekuerzteZulage = myRechnermindesteigenbeitrag.
                GetMaximalerEigenbeitragBeiUngekuerzteZulageJahrI_UnmittelbarFoerderfaehiger(vipa_mittelbar, jahr);
            // Second bound: the same limit minus this person's allowance from RechnerZulagen
            // (bonus flag false) and minus the other person's side-contract allowance, which is 0
            // for RA_VA or VA_VA.
            decimal übersteigendesmaximaleEigenbeitrag =
                Kernparameter.GesetzlicheVorgaben.getMaximalerSonderausgabenabzug(jahr) -
                myRechnerzulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(
                    vipa_mittelbar, jahr, zahlungsfaktorRelevantJahrI_Unmittelbarförderfähig, false) -
                getZulageRelevantJahrI_MittelbarFoerderfaehiger(vipa_unmittelbar, jahr,
                    zahlungsfaktorRelevantJahrI_Unmittelbarförderfähig);
            // The smaller bound wins. Example with a limit of 2000: unreduced allowances 300 and
            // 100 give 1600, reduced allowances 250 and 100 give 1650, so the result is 1600.
            return System.Math.Min(maximaleUngekuerzteZulage, übersteigendesmaximaleEigenbeitrag);
        }

        /// <summary>
        /// Gibt den Eigenbeitrag für die derzeit mittelbar förderfähige Person (Nachzahlende) ohne Zulagen, einmalige oder laufende Zahlungsweise zurück.
        /// </summary>
        /// <returns>Gibt den Eigenbeitrag.</returns>
        private decimal getEigenbeitragJahrI_Maximal_MittelbarFoerderfaehiger(VIPA vipa_unmittelbar, int jahr,
            decimal zahlungsfaktorRelevantJahrI_Unmittelbarförderfähig)
        {
            // vipa_mittelbar equals the parameter and vipa_unmittelbar_tatsaechlich is the other
            // person. From the indirect method the parameter is the partner, and the other person
            // is the one whose indirect contribution is sought.
            VIPA vipa_mittelbar;
            VIPA vipa_unmittelbar_tatsaechlich;
            if (vipa_unmittelbar == VIPA.VERSICHERTER)
            {
                vipa_mittelbar = VIPA.VERSICHERTER;
                vipa_unmittelbar_tatsaechlich = VIPA.PARTNER;
            }
            else
            {
                vipa_mittelbar = VIPA.PARTNER;
                vipa_unmittelbar_tatsaechlich = VIPA.VERSICHERTER;
            }

            // Computes the room left under the limit after the partner's allowance, the indirect
            // person's side-contract allowance and the partner's own direct contribution, then
            // adds back the indirect person's Sockelbetrag; e.g. 2000 − 200 − 100 − 1500 + 60 =
            // 260. In Maximal mode the partner's contribution goes through the private
            // direct-maximal method, not back into this one.
            return Kernparameter.GesetzlicheVorgaben.getMaximalerSonderausgabenabzug(jahr) -
                myRechnerzulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(vipa_mittelbar, jahr, zahlungsfaktorRelevantJahrI_Unmittelbarförderfähig, true)
                - getZulageRelevantJahrI_MittelbarFoerderfaehiger(vipa_unmittelbar_tatsaechlich, jahr, zahlungsfaktorRelevantJahrI_Unmittelbarförderfähig)
                - getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(vipa_mittelbar, jahr, zahlungsfaktorRelevantJahrI_Unmittelbarförderfähig,true)
                + myRechnermindesteigenbeitrag.getSockelbetrag_MittelbarFoerderfaehiger(vipa_unmittelbar_tatsaechlich);
        }
    }
}
