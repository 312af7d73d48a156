/*
 * Supplies lower bounds and allowance sums for Riester own contributions. The direct minimum is a
 * share of the previous year's gross salary, capped at the legal maximum deduction, reduced by the
 * unreduced allowances and never below the Sockelbetrag. The indirect minimum is just the
 * Sockelbetrag, or 0 for a 2011 contribution start or an ended direct contract. Allowances come
 * from RechnerZulagenUngekuerzt. A side contract's allowance counts only outside the RA_VA and
 * VA_VA combinations and only while that person's contract is not Beendet. Which person is treated
 * as direct and which as indirect is decided from getBerechnetePerson.
 */
using System;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using Kernparameter = ZaldeNor.Calc_Base_Versorgungswege.Input.Kernparameter;
using ZaldeNor.Calc_Base_Versorgungswege.Input.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;

namespace ZaldeNor.Calc_Riester.Rechner
{
    /// <summary>
    /// Berechnet Minimum des EIgenbeitrags 
    /// </summary>
    public class RechnerMindesteigenbeitrag : RechnerBasis
    {
        /// <summary>
        /// Unreduced allowance calculator behind every allowance sum in this class.
        /// </summary>
        private readonly RechnerZulagenUngekuerzt myRechnerZulagen;

        public RechnerMindesteigenbeitrag(VersorgungswegeInput input) : base(input)
        {
            myRechnerZulagen = new RechnerZulagenUngekuerzt(input);
        }

        /// <summary>
        /// The indirect minimum is the indirect Sockelbetrag.
        /// </summary>
        public decimal getMindesteigenbeitrag_MittelbarFoerderfaehiger(VIPA vipa, int jahr)
        {
            return getSockelbetrag_MittelbarFoerderfaehiger(vipa);
        }

        /// <summary>
        /// Gibt den Eigenbeitrag für die unmittelbar förderfähige Person inkl. Zahlungsweise zurück. Bei den von Staatswegen geförderten Personen, auch wenn sie die Mindesteigenbeitragssatz (Sockelbetrag MINUS maximale Zulagen der mittelbaren Person an sich) erreicht wurden. 
        /// </summary>
        /// <returns>Gibt den Eigenbeitrag.</returns>
        public decimal getMindesteigenbeitrag_UnmittelbarFoerderfaehiger(VIPA vipa, int jahr,
            bool addBerufseinsteigerbonus)
        {
            Personen personendaten = getInput().getPersonendaten(vipa);
            // Previous-year gross salary, looked up from the year and the year the person's
            // contributions began.
            decimal BruttoGehalt =
                personendaten.getEinkommen().getBruttoGehaltDesVorjahres(jahr,getInput().getPersonendaten(vipa).getBeitragsbeginn().getYear());
            decimal prozentsatzvomEinkommen =
                Kernparameter.GesetzlicheVorgaben.getProzentsatzvomEinkommen(jahr);

            // E.g. a salary of 30000 times a rate of 0.04 gives 1200. Capping at the deduction
            // limit keeps high salaries from going past it.
            decimal bemessungsgrundlage = BruttoGehalt*prozentsatzvomEinkommen;
            decimal maximalerSonderausgabenabzug =
                Kernparameter.GesetzlicheVorgaben.getMaximalerSonderausgabenabzug(jahr);
            decimal gesetzlichesMaximalEinkommenAnteilGehalt = Math.Min(bemessungsgrundlage,maximalerSonderausgabenabzug);

            decimal ungekuerzteZulagenJahrI_Relevant = getUngekuerzteZulagenJahrI_Relevant(vipa, jahr, addBerufseinsteigerbonus);

            // Allowances are subtracted after capping, e.g. 1200 − 300 = 900. If the allowances
            // exceed the capped share, the negative difference is lifted to the Sockelbetrag by
            // the Max below.
            decimal gesetzlichesMaximalEinkommenAnteilGehaltUndZulagen = gesetzlichesMaximalEinkommenAnteilGehalt -
                                                                         ungekuerzteZulagenJahrI_Relevant;
                    
            decimal sockelbetrag = getSockelbetrag_UnmittelbarFoerderfaehiger();
            decimal eigenbeitrag = System.Math.Max(
                gesetzlichesMaximalEinkommenAnteilGehaltUndZulagen,sockelbetrag);

            return eigenbeitrag;
        }


        /// <summary>
        /// The same legal amount for every person and year.
        /// </summary>
        public decimal getSockelbetrag_UnmittelbarFoerderfaehiger()
        {
            return Kernparameter.GesetzlicheVorgaben.getSockelbetrag();
        }

        /// <summary>
        /// Gibt den Sockelbetrag für die mittelbar förderfähige Person zurück.
        /// </summary>
        /// <returns>0 bei Beitragsbeginn 2011 oder beendetem Vertrag, sonst den gesetzlichen Sockelbetrag.</returns>
        public decimal getSockelbetrag_MittelbarFoerderfaehiger(VIPA vipa)
        {
            // The default is the other person. When the calculated person is VERSICHERTER, the
            // branch sets vipa_unmittelbar equal to vipa.
            VIPA vipa_unmittelbar = CommonUtils.invert(vipa);
            if (getInput().getBerechnetePerson(vipa) == RiesterBerechnetePerson.VERSICHERTER)
            {
                if (vipa == VIPA.VERSICHERTER)
                {
                    vipa_unmittelbar = VIPA.VERSICHERTER;
                }
                else
                {
                    vipa_unmittelbar = VIPA.PARTNER;
                }
            }
           


            // The 2011 test reads vipa's contribution start, while Beendet is read from whichever
            // person was picked above.
            if (getInput().getPersonendaten(vipa).getBeitragsbeginn().getYear() == 2011 || getInput().getPersonendaten(vipa_unmittelbar).getRiesterauswahl() == Riesterauswahl.Beendet)
            {
                return 0;
            }

            return Kernparameter.GesetzlicheVorgaben.getSockelbetrag();
        }

        /// <summary>
        /// Kinderzulage sowie Berufseinsteigerbonus
        /// </summary>
        /// <returns>ungekuerzten Zulagenbetrag des Hauptvertrags in Euro des relevanten Jahres</returns>
        public decimal getUngekuerzteZulagenJahrI_Relevant(VIPA vipa, int jahr, bool addBerufseinsteigerbonus)
        {
            // If the calculated person is VERSICHERTER, vipa is direct and the other person
            // indirect; otherwise the roles are reversed. The roles only matter in the default
            // case.
            VIPA vipa_mittelbar;
            VIPA vipa_unmittelbar;

            if (getInput().getBerechnetePerson(vipa) == RiesterBerechnetePerson.VERSICHERTER)
            {
                if (vipa == VIPA.VERSICHERTER)
                {
                    vipa_unmittelbar = VIPA.VERSICHERTER;
                    vipa_mittelbar = VIPA.PARTNER;
                }
                else
                {
                    vipa_unmittelbar = VIPA.PARTNER;
                    vipa_mittelbar = VIPA.VERSICHERTER;
                }
            }
            else
            {
                if (vipa == VIPA.VERSICHERTER)
                {
                    vipa_unmittelbar = VIPA.PARTNER;
                    vipa_mittelbar = VIPA.VERSICHERTER;
                }
                else
                {
                    vipa_unmittelbar = VIPA.VERSICHERTER;
                    vipa_mittelbar = VIPA.PARTNER;
                }


            }

            switch (getInput().getKombination(vipa))
            {
                case RiesterKombination.RA_VA:
                    // Without a side contract only vipa's own allowances count, using the caller's
                    // bonus flag.
                    return myRechnerZulagen.getUngekuerzteZulagenJahrI(vipa, jahr, addBerufseinsteigerbonus);
                case RiesterKombination.VA_VA:
                    return myRechnerZulagen.getUngekuerzteZulagenJahrI(vipa, jahr, addBerufseinsteigerbonus);
                default:
                    // Otherwise the direct person's allowances, using the caller's bonus flag, are
                    // added to the indirect person's side-contract allowance, which always
                    // includes the bonus.
                    return myRechnerZulagen.getUngekuerzteZulagenJahrI(vipa_unmittelbar,jahr,addBerufseinsteigerbonus)  +
                        getZulageUngekuerztJahrI_Relevant_MittelbarFoerderfaehiger(vipa_mittelbar,jahr);
            }
        }

        /// <returns>ungekuerzten Zulagenbetrag des Nebenvertrags in Euro des relevanten Jahres</returns>
        public decimal getZulageUngekuerztJahrI_Relevant_MittelbarFoerderfaehiger(VIPA vipa, int jahr)
        {
            //kein Nebenvertrag
            if (getInput().getKombination(vipa) == RiesterKombination.RA_VA
                || getInput().getKombination(vipa) == RiesterKombination.VA_VA)
            {
                return 0;
            }

            // An ended contract contributes no allowance.
            if (getInput().getPersonendaten(vipa).getRiesterauswahl() == Riesterauswahl.Beendet)
            {
                return 0;
            }

            // The bonus flag is fixed to true here, whatever flag the caller of the sum received.
            decimal ungekuerzteZulagenJahrI_Relevant = myRechnerZulagen.getUngekuerzteZulagenJahrI(vipa, jahr, true);

            return ungekuerzteZulagenJahrI_Relevant;
        }

        /// <summary>
        /// Returns the same value as getSockelbetrag_MittelbarFoerderfaehiger.
        /// </summary>
        public decimal getMindestEigenbeitragJahrI_MittelbarFoerderfaehiger(VIPA vipa)
        {
            return getSockelbetrag_MittelbarFoerderfaehiger(vipa);
        }

        /// <summary>
        /// Gibt den maximalen Eigenbeitrag der unmittelbar förderfähigen Person bei ungekürzten Zulagen zurück:
        /// maximaler Sonderausgabenabzug abzüglich der ungekürzten Zulagen von Haupt- und Nebenvertrag.
        /// </summary>
        /// <returns>Gibt den Eigenbeitrag.</returns>
        public decimal GetMaximalerEigenbeitragBeiUngekuerzteZulageJahrI_UnmittelbarFoerderfaehiger(VIPA vipa, int jahr)
        {
            // The direct allowances exclude the Berufseinsteigerbonus, and the other person is
            // found by inverting vipa. There is no lower bound: 2000 − 300 − 100 gives 1600, and
            // allowances above the limit give a negative result.
            return
                Kernparameter.GesetzlicheVorgaben.getMaximalerSonderausgabenabzug(jahr) -
                myRechnerZulagen.getUngekuerzteZulagenJahrI(
                    vipa, jahr, false) - getZulageUngekuerztJahrI_Relevant_MittelbarFoerderfaehiger(
                    CommonUtils.invert(vipa), jahr);
        }
    }
}
