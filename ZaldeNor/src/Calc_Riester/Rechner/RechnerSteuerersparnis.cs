/*
 * Computes one person's (VI or PA) yearly tax saving from contribution and allowance figures
 * supplied by four helper calculators built over the same input. getSteuerersparnisJahrI is the
 * public entry. It uses a single-person calculation when VI is Ledig or the other person's saving
 * phase has ended. Otherwise it computes one joint saving for the couple and gives this person a
 * share in proportion to their own contribution. Each path works the same way: cap the deductible
 * amount, multiply by the marginal income tax rate, subtract the allowances reduced by their
 * starter-bonus share, floor at zero, and scale by one plus the solidarity surcharge and church
 * tax rates.
 */
using System;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.Input.Kernparameter;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;

namespace ZaldeNor.Calc_Riester.Rechner
{
    /// <summary>
    /// Keeps no state of its own apart from the four helpers. Person data, tax rates and choices
    /// are fetched through getInput() on every call.
    /// </summary>
    public class RechnerSteuerersparnis : RechnerBasis
    {
        /// <summary>
        /// Allowance per person and year, split into a direct and an indirect variant. It is both
        /// added to the deductible base and subtracted from the tax effect.
        /// </summary>
        private readonly RechnerZulagen myRechnerZulagen;
        /// <summary>
        /// Own contribution per person and year. It feeds the deductible base and, for couples, the
        /// proportional split.
        /// </summary>
        private readonly RechnerEigenbeitrag myRechnerEigenbeitrag;
        /// <summary>
        /// Used only for the share from
        /// getAnteilZulageBerufseinsteigerBonusJahrI_MittelbarUnmittelbarFoerderfaehiger. That
        /// share is removed from each allowance before the allowance is subtracted.
        /// </summary>
        private readonly RechnerZulagenUngekuerzt myRechnerZulagenUngekuerzt;
        /// <summary>
        /// Used only in the mixed married case. Its Sockelbetrag raises the indirectly eligible
        /// person's limit.
        /// </summary>
        private readonly RechnerMindesteigenbeitrag myRechnerMindesteigenbeitrag;

        /// <summary>
        /// All four helpers are built over the same input object this class reads through
        /// getInput().
        /// </summary>
        public RechnerSteuerersparnis(VersorgungswegeInput input)
            : base(input)
        {
            myRechnerZulagen = new RechnerZulagen(input);
            myRechnerEigenbeitrag = new RechnerEigenbeitrag(input);
            myRechnerZulagenUngekuerzt = new RechnerZulagenUngekuerzt(input);
            myRechnerMindesteigenbeitrag = new RechnerMindesteigenbeitrag(input);
        }

        /// <summary>
        /// Both payment factors are passed because the married path needs both persons' figures;
        /// the single paths use only one of them.
        /// </summary>
        public decimal getSteuerersparnisJahrI(int jahr, VIPA vipa, decimal zahlungsfaktorRelevantVI,
            decimal zahlungsfaktorRelevantPA)
        {
            decimal steuerersparnis;
            // Family status is read from VI only. When VI is Ledig, the single calculation runs
            // for either vipa, with the VI payment factor in both cases.
            if (getInput().getPersonVI().getFamilienstand() == Familienstand.Ledig)
            {
                steuerersparnis = getSteuerersparnisSingle(jahr, vipa, zahlungsfaktorRelevantVI);
            }
            else if (jahr > getInput().getPersonendaten(CommonUtils.invert(vipa)).getStartdatumAnsparphaseEndjahr().getYear())
            {
                // Reached for a married couple once jahr is past the end year of the person
                // returned by CommonUtils.invert(vipa). From then on vipa is computed alone, with
                // its own payment factor.
                steuerersparnis = getSteuerersparnisSingle(jahr, vipa,
                    vipa == VIPA.VI ? zahlungsfaktorRelevantVI : zahlungsfaktorRelevantPA);
            }
            else
            {
                // The joint saving depends on the couple's combination, not on whose share is
                // wanted. It is split by contribution below.
                decimal steuerersparnisCommon = getSteuerersparnisVerheiratet(vipa, jahr, zahlungsfaktorRelevantVI,
                    zahlungsfaktorRelevantPA);

                // The zero sum is caught here because getEigenbeitragAnteilJahrI divides by the
                // same sum, and decimal division by zero throws. Example: joint saving 900 and own
                // contribution 1200 of a 1800 total give 900 * 1200 / 1800 = 600.
                if (getSummeEigenbeitragJahrI(vipa, jahr, zahlungsfaktorRelevantVI, zahlungsfaktorRelevantPA) == 0)
                    steuerersparnis = 0;
                else
                    steuerersparnis = steuerersparnisCommon*
                                      getEigenbeitragAnteilJahrI(vipa, jahr, zahlungsfaktorRelevantVI,
                                          zahlungsfaktorRelevantPA);
            }

            return steuerersparnis;
        }

        /// <summary>
        /// The third argument serves as the payment factor of whichever person vipa names. The
        /// branch depends on whether that person is indirectly or directly eligible.
        /// </summary>
        private decimal getSteuerersparnisSingle(int jahr, VIPA vipa, decimal zahlungsfaktorRelevantVI)
        {
            if (getInput().getBerechnetePerson(vipa) == RiesterBerechnetePerson.Mittelbar_Foerderfaehiger)
            {
                decimal iHBetragMittelbar = myRechnerEigenbeitrag.getEigenbeitragJahrI_MittelbarFoerderfaehiger(vipa, jahr,
                    zahlungsfaktorRelevantVI);
                decimal zulageMittelbar = myRechnerZulagen.getZulageJahrI_MittelbarFoerderfaehiger(vipa, jahr,
                    zahlungsfaktorRelevantVI);

                // In the indirect branch the deductible base is contribution plus allowance, with
                // no legal cap applied.
                decimal sonderausgabenabzug = iHBetragMittelbar + zulageMittelbar;
                decimal sonderausgabenabzug2;
                // For Unverheiratete_Partner the second value is zero, so the Min below yields
                // zero for a non-negative base. Otherwise the Min leaves the base unchanged.
                if (getInput().getPersonendaten(vipa).getRiesterauswahl() == Riesterauswahl.Unverheiratete_Partner)
                    sonderausgabenabzug2 = 0;
                else
                    sonderausgabenabzug2 = sonderausgabenabzug;

                decimal sonderausgabenabzugBeruecksichtigt = Math.Min(sonderausgabenabzug, sonderausgabenabzug2);

                decimal steuerersparnisEKSt = sonderausgabenabzugBeruecksichtigt*getInput().getGrenzsteuersatzEinkommensteuer();

                //Bei Zulagen wird zuerst die kuerzere als die normale Steuer gewaehlt
                //--> Die Darstellung der kuerzeren Steuer und der Zulagen spiegelt sich durch die Verteilung nicht mehr exakt wider
                //--> Deshalb wird die Steuerersparnis anteilig auf die Beitragsanteile verteilt.
                //--> Zulagen muessen somit noch abgezogen werden.
                decimal zulageAbziehen = myRechnerZulagen.getZulageJahrI_MittelbarFoerderfaehiger(vipa, jahr,
                    zahlungsfaktorRelevantVI)
                                         *
                                         (1 -
                                          myRechnerZulagenUngekuerzt.
                                              getAnteilZulageBerufseinsteigerBonusJahrI_MittelbarUnmittelbarFoerderfaehiger
                                              (vipa, jahr));

                // The subtracted allowance can exceed the tax effect, for instance after a zero
                // deduction, so the result is floored at zero.
                decimal steuerersparnis = Math.Max(steuerersparnisEKSt - zulageAbziehen, 0);

                // Surcharges are applied as rates on top of the income tax effect. With example
                // rates 0.05 and 0.08 the factor is 1.13.
                return steuerersparnis*(1 + getInput().getGrenzsteuersatzSolidaritaetszuschlag() +
                                        getInput().getGrenzsteuersatzKirchensteuer());
            }
            else
            {
                // The direct helpers get the flag true here, the same flag used for the allowance
                // subtracted below.
                decimal iHBetragUnmittelbar = myRechnerEigenbeitrag.getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(vipa,
                    jahr, zahlungsfaktorRelevantVI, true);
                decimal zulageUnmittelbar = myRechnerZulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(vipa, jahr,
                    zahlungsfaktorRelevantVI, true);

                decimal sonderausgabenabzug = iHBetragUnmittelbar + zulageUnmittelbar;
                // Example with a cap of 2100: contribution 2000 plus allowance 175 gives 2175,
                // capped to 2100. At a 0.42 rate that is 882. Subtracting the allowance of 175,
                // with no bonus share, leaves 707 before the surcharge factor.
                decimal sonderausgabenabzugBeruecksichtigt = Math.Min(sonderausgabenabzug,
                    GesetzlicheVorgaben.getMaximalerSonderausgabenabzug(jahr));

                decimal steuerersparnisEKSt = sonderausgabenabzugBeruecksichtigt * getInput().getGrenzsteuersatzEinkommensteuer();

                //Bei Zulagen wird zuerst die kuerzere als die normale Steuer gewaehlt
                //--> Die Darstellung der kuerzeren Steuer und der Zulagen spiegelt sich durch die Verteilung nicht mehr exakt wider
                //--> Deshalb wird die Steuerersparnis anteilig auf die Beitragsanteile verteilt.
                //--> Zulagen muessen somit noch abgezogen werden.
                decimal zulageAbziehen = myRechnerZulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(vipa, jahr,
                    zahlungsfaktorRelevantVI, true)
                                             *
                                             (1 -
                                              myRechnerZulagenUngekuerzt.
                                                  getAnteilZulageBerufseinsteigerBonusJahrI_MittelbarUnmittelbarFoerderfaehiger
                                                  (vipa, jahr));

                decimal steuerersparnis = Math.Max(steuerersparnisEKSt - zulageAbziehen, 0);

                return steuerersparnis * (1 + getInput().getGrenzsteuersatzSolidaritaetszuschlag() +
                                          getInput().getGrenzsteuersatzKirchensteuer());
            }
        }

        /// <summary>
        /// The vipa argument only selects whose combination is read. The called methods always
        /// compute for both VI and PA.
        /// </summary>
        private decimal getSteuerersparnisVerheiratet(VIPA vipa, int jahr, decimal zahlungsfaktorRelevantVI,
            decimal zahlungsfaktorRelevantPA)
        {
            switch (getInput().getKombination(vipa))
            {
                case RiesterKombination.Beide_Unmittelbar_Foerderfaehig:
                    return getSteuerersparnisBeideFoerderfaehig(jahr, zahlungsfaktorRelevantVI, zahlungsfaktorRelevantPA);
                case RiesterKombination.Ein_Unmittelbarer_Ein_Mittelbarer:
                    // Which person is directly eligible is decided by VI's role alone.
                    if (getInput().getBerechnetePerson(VIPA.VI) == RiesterBerechnetePerson.Unmittelbar_Foerderfaehiger)
                        return getSteuerersparnisNurKundefoerderfaehig(jahr, zahlungsfaktorRelevantVI,
                            zahlungsfaktorRelevantPA);
                    else
                        return getSteuerersparnisNurPartnerfoerderfaehig(jahr, zahlungsfaktorRelevantVI,
                            zahlungsfaktorRelevantPA);
                // Any other combination returns zero, which the caller still multiplies by the
                // contribution share.
                default:
                    return 0;
            }
        }

        /// <summary>
        /// Each person gets a pot capped at the legal maximum. The pots are added and taxed
        /// together, and both bonus-reduced allowances are subtracted from the total.
        /// </summary>
        private decimal getSteuerersparnisBeideFoerderfaehig(int jahr, decimal zahlungsfaktorRelevantVI,
            decimal zahlungsfaktorRelevantPA)
        {
            // The flag is false only for Sowohl_als_auch. It goes to the allowance counted in the
            // pot, while the subtracted allowance always uses true.
            bool foerderfaehigungKundeIsAbZulage =
                !(getInput().getPersonendaten(VIPA.VI).getRiesterauswahl() == Riesterauswahl.Sowohl_als_auch);
            bool foerderfaehigungPartnerIsAbZulage =
                !(getInput().getPersonendaten(VIPA.PA).getRiesterauswahl() == Riesterauswahl.Sowohl_als_auch);

            //VI
            decimal iHBetragVI = myRechnerEigenbeitrag.getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(VIPA.VI, jahr,
                zahlungsfaktorRelevantVI, false) +
                                 myRechnerZulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(VIPA.VI, jahr,
                                     zahlungsfaktorRelevantVI, foerderfaehigungKundeIsAbZulage);

            decimal maxAbzug = GesetzlicheVorgaben.getMaximalerSonderausgabenabzug(jahr);
            // Example with cap 2100: a base of 2300 gives a pot of 2100, while a base of 1500
            // stays 1500.
            decimal topfValue_VI = Math.Min(maxAbzug, iHBetragVI);

            decimal abzugZulageVI = myRechnerZulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(VIPA.VI, jahr,
                zahlungsfaktorRelevantVI, true)*
                                    (1 -
                                     myRechnerZulagenUngekuerzt.
                                         getAnteilZulageBerufseinsteigerBonusJahrI_MittelbarUnmittelbarFoerderfaehiger(
                                             VIPA.VI, jahr));

            //PA
            decimal iHBetragPA = myRechnerEigenbeitrag.getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(VIPA.PA, jahr,
                zahlungsfaktorRelevantPA, false) +
                                 myRechnerZulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(VIPA.PA, jahr,
                                     zahlungsfaktorRelevantPA, foerderfaehigungPartnerIsAbZulage);

            // Same year, so this is the same cap value as for VI.
            maxAbzug = GesetzlicheVorgaben.getMaximalerSonderausgabenabzug(jahr);
            decimal topfValue_PA = Math.Min(maxAbzug, iHBetragPA);

            decimal abzugZulagePA = myRechnerZulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(VIPA.PA, jahr,
                zahlungsfaktorRelevantPA, true)*
                                    (1 -
                                     myRechnerZulagenUngekuerzt.
                                         getAnteilZulageBerufseinsteigerBonusJahrI_MittelbarUnmittelbarFoerderfaehiger(
                                             VIPA.PA, jahr));

            // Holds the two allowances to subtract, not a deductible amount.
            decimal sonderausgabenabzug = abzugZulageVI + abzugZulagePA;

            // Example: pots 2100 and 1500 at 0.42 give 1512. Subtracting allowances of 175 each
            // leaves 1162; a negative result would become zero.
            decimal ersparnisNachAbzug = Math.Max((topfValue_VI + topfValue_PA)*getInput().getGrenzsteuersatzEinkommensteuer()
                                                  - sonderausgabenabzug, 0);

            return ersparnisNachAbzug*(1 + getInput().getGrenzsteuersatzSolidaritaetszuschlag() +
                                       getInput().getGrenzsteuersatzKirchensteuer());
        }

        /// <summary>
        /// VI is directly eligible and PA indirectly eligible. PA's pot is limited by PA's
        /// Sockelbetrag plus whatever part of the legal maximum VI's pot leaves unused.
        /// </summary>
        private decimal getSteuerersparnisNurKundefoerderfaehig(int jahr, decimal zahlungsfaktorRelevantVI,
            decimal zahlungsfaktorRelevantPA)
        {
            // Past the end of PA's saving phase, VI is computed as a single saver.
            if (jahr > getInput().getPersonendaten(VIPA.PA).getStartdatumAnsparphaseEndjahr().getYear())
            {
                return getSteuerersparnisSingle(jahr, VIPA.VI, zahlungsfaktorRelevantVI);
            }

            // Both allowances are reduced by their owner's bonus share. Together they are
            // subtracted once from the joint tax effect.
            decimal zulageVI = myRechnerZulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(VIPA.VI, jahr,
                zahlungsfaktorRelevantVI, true)
                               *
                               (1 -
                                myRechnerZulagenUngekuerzt.
                                    getAnteilZulageBerufseinsteigerBonusJahrI_MittelbarUnmittelbarFoerderfaehiger(VIPA.VI,
                                        jahr));

            decimal zulagePA = myRechnerZulagen.getZulageJahrI_MittelbarFoerderfaehiger(VIPA.PA, jahr,
                zahlungsfaktorRelevantPA)*
                               (1 -
                                myRechnerZulagenUngekuerzt.
                                    getAnteilZulageBerufseinsteigerBonusJahrI_MittelbarUnmittelbarFoerderfaehiger(VIPA.PA,
                                        jahr));

            decimal iHBetragKunde = myRechnerEigenbeitrag.getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(VIPA.VI, jahr,
                zahlungsfaktorRelevantVI, true) +
                                    myRechnerZulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(VIPA.VI, jahr,
                                        zahlungsfaktorRelevantVI, true);

            // VI's pot must be fixed first, because PA's limit below is derived from it.
            decimal topfValueKunde = Math.Min(iHBetragKunde, GesetzlicheVorgaben.getMaximalerSonderausgabenabzug(jahr));

            decimal iHBetragMittelbar = myRechnerEigenbeitrag.getEigenbeitragJahrI_MittelbarFoerderfaehiger(VIPA.PA, jahr,
                zahlungsfaktorRelevantPA) +
                                        myRechnerZulagen.getZulageJahrI_MittelbarFoerderfaehiger(VIPA.PA, jahr,
                                            zahlungsfaktorRelevantPA);

            decimal mindestbeitrag = 0;
            // For Unverheiratete_Partner the limit stays zero, so PA adds nothing to the pot for a
            // non-negative base.
            if (getInput().getPersonendaten(VIPA.PA).getRiesterauswahl() != Riesterauswahl.Unverheiratete_Partner)
            {
                // Example: cap 2100, VI's pot 1900 and Sockelbetrag 60 give a limit of 60 + 2100 -
                // 1900 = 260. A PA base of 60 contribution plus 175 allowance, 235, therefore
                // counts in full.
                mindestbeitrag = myRechnerMindesteigenbeitrag.getSockelbetrag_MittelbarFoerderfaehiger(VIPA.PA) +
                                 GesetzlicheVorgaben.getMaximalerSonderausgabenabzug(jahr) - topfValueKunde;
            }

            decimal topfValuePartner = Math.Min(iHBetragMittelbar, mindestbeitrag);

            decimal maxTopf = topfValuePartner + topfValueKunde;
            // Can turn negative when the allowances exceed the tax on the pots, hence the floor
            // below.
            decimal steuerersparnis = maxTopf*getInput().getGrenzsteuersatzEinkommensteuer() -
                                      (zulageVI + zulagePA);

            decimal steuerersparnisPositiv = Math.Max(steuerersparnis, 0);

            decimal faktor = 1 + getInput().getGrenzsteuersatzSolidaritaetszuschlag() +
                             getInput().getGrenzsteuersatzKirchensteuer();

            return steuerersparnisPositiv*faktor;
        }

        /// <summary>
        /// Same steps as getSteuerersparnisNurKundefoerderfaehig with the roles swapped: PA is
        /// directly and VI indirectly eligible.
        /// </summary>
        private decimal getSteuerersparnisNurPartnerfoerderfaehig(int jahr, decimal zahlungsfaktorRelevantVI,
            decimal zahlungsfaktorRelevantPA)
        {
            // After the customer's saving phase has ended, the partner is treated as a single
            // saver.
            if (jahr > getInput().getPersonendaten(VIPA.VI).getStartdatumAnsparphaseEndjahr().getYear())
            {
                return getSteuerersparnisSingle(jahr, VIPA.PA, zahlungsfaktorRelevantPA);
            }

            // VI's allowance comes from the indirect helper and PA's from the direct one with flag
            // true, each reduced by its owner's bonus share.
            decimal zulageVI = myRechnerZulagen.getZulageJahrI_MittelbarFoerderfaehiger(VIPA.VI, jahr,
                zahlungsfaktorRelevantVI)
                               *
                               (1 -
                                myRechnerZulagenUngekuerzt.
                                    getAnteilZulageBerufseinsteigerBonusJahrI_MittelbarUnmittelbarFoerderfaehiger(VIPA.VI,
                                        jahr));

            decimal zulagePA = myRechnerZulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(VIPA.PA, jahr,
                zahlungsfaktorRelevantPA, true)*
                               (1 -
                                myRechnerZulagenUngekuerzt.
                                    getAnteilZulageBerufseinsteigerBonusJahrI_MittelbarUnmittelbarFoerderfaehiger(VIPA.PA,
                                        jahr));

            decimal iHBetragMittelbar = myRechnerEigenbeitrag.getEigenbeitragJahrI_MittelbarFoerderfaehiger(VIPA.VI, jahr,
                zahlungsfaktorRelevantVI) +
                                        myRechnerZulagen.getZulageJahrI_MittelbarFoerderfaehiger(VIPA.VI, jahr,
                                            zahlungsfaktorRelevantVI);

            decimal iHBetragUnmittelbar = myRechnerEigenbeitrag.getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(VIPA.PA,
                jahr, zahlungsfaktorRelevantPA, true) +
                                          myRechnerZulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(VIPA.PA, jahr,
                                              zahlungsfaktorRelevantPA, true);

            // PA's pot is capped first, since VI's limit below is derived from what it leaves of
            // the legal maximum.
            decimal topfValuePartner = Math.Min(iHBetragUnmittelbar,
                GesetzlicheVorgaben.getMaximalerSonderausgabenabzug(jahr));

            decimal mindestbeitrag = 0;
            // For Unverheiratete_Partner, VI's limit stays zero.
            if (getInput().getPersonendaten(VIPA.VI).getRiesterauswahl() != Riesterauswahl.Unverheiratete_Partner)
            {
                mindestbeitrag = myRechnerMindesteigenbeitrag.getSockelbetrag_MittelbarFoerderfaehiger(VIPA.VI) +
                                 GesetzlicheVorgaben.getMaximalerSonderausgabenabzug(jahr) - topfValuePartner;
            }

            decimal topfValueKunde = Math.Min(iHBetragMittelbar, mindestbeitrag);

            decimal maxTopf = topfValuePartner + topfValueKunde;
            decimal steuerersparnis = maxTopf*getInput().getGrenzsteuersatzEinkommensteuer() -
                                      (zulageVI + zulagePA);

            decimal steuerersparnisPositiv = Math.Max(steuerersparnis, 0);

            decimal faktor = 1 + getInput().getGrenzsteuersatzSolidaritaetszuschlag() +
                             getInput().getGrenzsteuersatzKirchensteuer();

            return steuerersparnisPositiv*faktor;
        }

        /// <summary>
        /// Returns person vipa's share of the couple's total contribution for jahr. It divides
        /// without a zero check, so callers must first ensure the sum is non-zero, as
        /// getSteuerersparnisJahrI does.
        /// </summary>
        private decimal getEigenbeitragAnteilJahrI(VIPA vipa, int jahr, decimal zahlungsfaktorRelevantVI,
            decimal zahlungsfaktorRelevantPA)
        {
            decimal eigenbeitrag;

            // The single relevant payment factor is picked by person here, as in the sum below.
            decimal zahlungsfaktorRelevant = vipa == VIPA.VI ? zahlungsfaktorRelevantVI : zahlungsfaktorRelevantPA;

            // The first two branches call the same direct helper. The indirect helper is used only
            // when the couple is not both-direct and vipa itself is not directly eligible.
            if (getInput().getKombination(vipa) == RiesterKombination.Beide_Unmittelbar_Foerderfaehig)
            {
                eigenbeitrag = myRechnerEigenbeitrag.getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(vipa, jahr,
                    zahlungsfaktorRelevant, true);
            }
            else if (getInput().getBerechnetePerson(vipa) == RiesterBerechnetePerson.Unmittelbar_Foerderfaehiger)
            {
                eigenbeitrag = myRechnerEigenbeitrag.getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(vipa, jahr,
                    zahlungsfaktorRelevant, true);
            }
            else
            {
                eigenbeitrag = myRechnerEigenbeitrag.getEigenbeitragJahrI_MittelbarFoerderfaehiger(vipa, jahr,
                    zahlungsfaktorRelevant);
            }

            // Example: VI contributes 1200 and PA 600, so VI's share is 1200 / 1800 = 2/3.
            return eigenbeitrag/getSummeEigenbeitragJahrI(vipa, jahr, zahlungsfaktorRelevantVI, zahlungsfaktorRelevantPA);
        }

        /// <summary>
        /// Sums both persons' own contributions for jahr, each with their own payment factor.
        /// Allowances are left out, so the split reflects contributions alone.
        /// </summary>
        private decimal getSummeEigenbeitragJahrI(VIPA vipa, int jahr, decimal zahlungsfaktorRelevantVI,
            decimal zahlungsfaktorRelevantPA)
        {
            decimal eigenbeitrag = 0;
            // Uses flag true for both persons, matching the numerator in
            // getEigenbeitragAnteilJahrI.
            if (getInput().getKombination(vipa) == RiesterKombination.Beide_Unmittelbar_Foerderfaehig)
            {
                eigenbeitrag += myRechnerEigenbeitrag.getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(VIPA.VI, jahr,
                    zahlungsfaktorRelevantVI, true);
                eigenbeitrag += myRechnerEigenbeitrag.getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(VIPA.PA, jahr,
                    zahlungsfaktorRelevantPA, true);
            }
            else
            {
                VIPA vipaUnmittelbar;
                VIPA vipaMittelbar;

                // In the mixed case, vipa's role fixes which person counts as direct and which as
                // indirect. The other person always takes the opposite role.
                if (getInput().getBerechnetePerson(vipa) == RiesterBerechnetePerson.Unmittelbar_Foerderfaehiger)
                {
                    if (vipa == VIPA.VI)
                    {
                        vipaUnmittelbar = VIPA.VI;
                        vipaMittelbar = VIPA.PA;
                    }
                    else
                    {
                        vipaUnmittelbar = VIPA.PA;
                        vipaMittelbar = VIPA.VI;
                    }
                }
                else
                {
                    if (vipa == VIPA.VI)
                    {
                        vipaMittelbar = VIPA.VI;
                        vipaUnmittelbar = VIPA.PA;
                    }
                    else
                    {
                        vipaMittelbar = VIPA.PA;
                        vipaUnmittelbar = VIPA.VI;
                    }
                }
                // Each contribution uses the payment factor of the person holding that role.
                eigenbeitrag += myRechnerEigenbeitrag.getEigenbeitragJahrI_MittelbarFoerderfaehiger(vipaMittelbar, jahr,
                    vipaMittelbar == VIPA.VI ? zahlungsfaktorRelevantVI : zahlungsfaktorRelevantPA);
                eigenbeitrag +=
                    myRechnerEigenbeitrag.getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(vipaUnmittelbar, jahr,
                        vipaUnmittelbar == VIPA.VI ? zahlungsfaktorRelevantVI : zahlungsfaktorRelevantPA, true);
            }
            // Is zero when both contributions are zero; getSteuerersparnisJahrI checks for this
            // before dividing.
            return eigenbeitrag;
        }
    }
}
