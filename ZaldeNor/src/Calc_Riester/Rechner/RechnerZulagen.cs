/*
 * Computes the Riester allowance for one year, both for a directly eligible person (unmittelbar)
 * and for an indirectly eligible one (mittelbar). In each case the uncut allowance from
 * RechnerZulagenUngekuerzt is multiplied by a factor of at most 1. That factor is the ratio of the
 * contribution that counts, under the person's Riester choice, to the required minimum own
 * contribution. The constructor builds its own minimum-contribution and uncut-allowance helpers
 * from the same input.
 */
using System;
using System.Linq;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using Kernparameter = ZaldeNor.Calc_Base_Versorgungswege.Input.Kernparameter;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using ZaldeNor.Calc_Base_Versorgungswege.Input.Kernparameter;

namespace ZaldeNor.Calc_Riester.Rechner
{
    public class RechnerZulagen : RechnerBasis
    {
        private readonly RechnerMindesteigenbeitrag myRechnermindesteigenbeitrag;
        private readonly RechnerZulagenUngekuerzt myRechnerZulagenUngekuerzt;

        public RechnerZulagen(VersorgungswegeInput input)
            : base(input)
        {
            myRechnermindesteigenbeitrag = new RechnerMindesteigenbeitrag(input);
            myRechnerZulagenUngekuerzt = new RechnerZulagenUngekuerzt(input);
        }
        /// <summary>
        /// Gets the zulage of the mittelbar foerderfaehiger in Jahr i.
        /// </summary>
        /// <param name="vipa">ONLY unmittelbar foerderfaehigen!!!</param>
        /// <param name="jahr">The jahr.</param>
        /// <param name="zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger">The zahlungsfaktor relevant jahr i_ unmittelbar foerderfaehiger.</param>
        /// <returns>ZULAGE OF MITTELBAR FOERDERFAEHIGEN</returns>

        public decimal getZulageJahrI_MittelbarFoerderfaehiger(VIPA vipa, int jahr,
                decimal zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger)
        {
            // Assigns the roles. For Getrennte, vipa is the directly eligible person and the other
            // person is the indirect one. In every other case, vipa is the indirect person and the
            // other person is the direct one.
            VIPA personeUnmittelbarFoerderfaehig, personeMittelbarFoerderfaehig;
            if (getInput().getBerechnetePerson(vipa) == RiesterBerechnetePerson.Getrennte)
            {
                if (vipa == VIPA.Hauptperson)
                {
                    personeUnmittelbarFoerderfaehig = VIPA.Hauptperson;
                    personeMittelbarFoerderfaehig = VIPA.Partner;
                }
                else
                {
                    personeUnmittelbarFoerderfaehig = VIPA.Partner;
                    personeMittelbarFoerderfaehig = VIPA.Hauptperson;
                }
            }
            else
            {
                if (vipa == VIPA.Hauptperson)
                {
                    personeMittelbarFoerderfaehig = VIPA.Hauptperson;
                    personeUnmittelbarFoerderfaehig = VIPA.Partner;
                }
                else
                {
                    personeMittelbarFoerderfaehig = VIPA.Partner;
                    personeUnmittelbarFoerderfaehig = VIPA.Hauptperson;
                }
            }
            // Returns no allowance when the indirect person chose NurGRV, or after the direct
            // person's last accumulation year.
            if ((getInput().getPersonendaten(personeMittelbarFoerderfaehig).getRiesterauswahl() == Riesterauswahl.NurGRV) ||
                    jahr > getInput().getPersonendaten(personeUnmittelbarFoerderfaehig).getStartdatumAnsparphaseEndjahr().getYear())
            {
                return 0;
            }
            // The indirect person's uncut allowance, always including the starter bonus, is scaled
            // by the direct person's contribution factor, so a shortfall by the direct person also
            // cuts the partner's allowance.
            return myRechnerZulagenUngekuerzt.getUngekuerzteZulagenJahrI(personeMittelbarFoerderfaehig, jahr, true) *
                    getEigenbeitragFaktorJahrI_UnmittelbarFoerderfaehiger(personeUnmittelbarFoerderfaehig, jahr, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger, true);
        }

        /// <summary>
        /// Gets the zulage of the unmittelbar foerderfaehigen in Jahr i.
        /// </summary>
        /// <param name="vipa">ONLY unmittelbar foerderfaehigen!!!</param>
        /// <param name="jahr">The jahr.</param>
        /// <param name="zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger">The zahlungsfaktor relevant jahr i_ unmittelbar foerderfaehiger.</param>
        /// <returns>zULAGE OF UNMITTELBAR FOERDERFAEHIGEN</returns>
        public decimal getZulageJahrI_UnmittelbarFoerderfaehiger(VIPA vipa, int jahr, decimal zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger,
                bool addBerufseinsteigerbonus)
        {
            // NurGRV means no allowance. Otherwise the uncut allowance is scaled by this person's
            // own contribution factor, so a factor of 0.75 keeps 75 percent of it.
            if (getInput().getPersonendaten(vipa).getRiesterauswahl() == Riesterauswahl.NurGRV)
            {
                return 0;
            }
            return myRechnerZulagenUngekuerzt.getUngekuerzteZulagenJahrI(vipa, jahr, addBerufseinsteigerbonus) *
                    getEigenbeitragFaktorJahrI_UnmittelbarFoerderfaehiger(vipa, jahr, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger, addBerufseinsteigerbonus);
        }

        /// <summary>
        /// The contribution that counts under each choice: ZulageKuerzen uses the largest own
        /// contribution that still earns the full allowance, Standard uses the minimum own
        /// contribution, and DezifixerBeitrag uses the larger of the statutory Sockelbetrag and the
        /// year's constant contribution, each times the payment factor. Any other choice returns 0,
        /// which gives a factor and allowance of 0.
        /// </summary>
        private decimal GetRelevanterBeitragEigenbeitragFaktorJahrI_UnmittelbarFoerderfaehiger(VIPA vipa, int jahr, 
            decimal zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger, bool addBerufseinsteigerbonus)
        {
            if (getInput().getPersonendaten(vipa).getRiesterauswahl() == Riesterauswahl.ZulageKuerzen)
            {
                return myRechnermindesteigenbeitrag.GetMaximalerEigenbeitragBeiUngekuerzteZulageJahrI_UnmittelbarFoerderfaehiger(vipa, jahr) *
                        zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger;
            }
            if (getInput().getPersonendaten(vipa).getRiesterauswahl() == Riesterauswahl.Standard)
            {
                return myRechnermindesteigenbeitrag.getMindesteigenbeitrag_UnmittelbarFoerderfaehiger(vipa, jahr,
                        addBerufseinsteigerbonus) * zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger;
            }
            if (getInput().getPersonendaten(vipa).getRiesterauswahl() == Riesterauswahl.DezifixerBeitrag)
            {
                decimal zbenotigterEigenbeitrag = Math.Max(Kernparameter.GesetzlicheVorgaben.getSockelbetrag(),
                        getInput().getPersonendaten(vipa).getHoeheKonstanterBeitrag().getBetragJahrI(jahr)) *
                       zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger;
                // With the real constant contribution flag, the scaled amount is used as is.
                // Otherwise it is raised to at least the person's Sockelbetrag. Example: a
                // Sockelbetrag of 100, a constant contribution of 80 and a factor of 0.5 give
                // max(100, 80) × 0.5 = 50, and then the higher of the person's Sockelbetrag and
                // 50.
                if (getInput().getPersonendaten(vipa).isBerechneMitEchterHoeheKonstanterBeitrag())
                {
                    return zbenotigterEigenbeitrag;
                }
                return Math.Max(myRechnermindesteigenbeitrag.getSockelbetrag_UnmittelbarFoerderfaehiger(), zbenotigterEigenbeitrag);
            }
            return 0;
        }
        /// <summary>
        /// A constant contribution below the statutory Sockelbetrag gives factor 0 when the real
        /// constant contribution flag is set. Otherwise the factor is the counted contribution
        /// divided by the minimum own contribution, capped at 1. For Standard this reduces to the
        /// payment factor, and for other choices a counted 600 against a minimum of 1200 gives 0.5,
        /// while 1500 is capped at 1.
        /// </summary>
        public decimal getEigenbeitragFaktorJahrI_UnmittelbarFoerderfaehiger(VIPA vipa, int jahr, decimal zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger, bool addBerufseinsteigerbonus)
        {
            decimal konstBeitrag = getInput().getPersonendaten(vipa).getHoeheKonstanterBeitrag().getBetragJahrI(jahr);
            if (getInput().getPersonendaten(vipa).isBerechneMitEchterHoeheKonstanterBeitrag() 
                    && konstBeitrag < Kernparameter.GesetzlicheVorgaben.getSockelbetrag())
            {
                return 0;
            }
            return Math.Min(GetRelevanterBeitragEigenbeitragFaktorJahrI_UnmittelbarFoerderfaehiger(vipa, jahr, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger, addBerufseinsteigerbonus) / 
                myRechnermindesteigenbeitrag.getMindesteigenbeitrag_UnmittelbarFoerderfaehiger(vipa, jahr, addBerufseinsteigerbonus), 1);
        }
    }
}
