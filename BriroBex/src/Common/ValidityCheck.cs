/*
 * Validates the inputs of an annuity calculation against product-specific limits and turns the
 * first limit that fails into a German message for the user. Each Check method runs a fixed
 * sequence of tests on its arguments and returns the code of the first test that fails, or OK when
 * all of them pass. The order of the tests therefore decides which code is reported when several
 * limits are broken. getErrorText chooses the check from the annuity type and the product variant,
 * then maps the returned code to one of the constant texts, picking the Interessent or partner
 * wording from the VIPA argument and filling in minRentenbeginn where a text has a placeholder.
 * Everything is static and reads only its arguments and constants, so calls need no particular
 * order and share no state.
 */
using Common_Base_Calc.Types.Enums;

namespace BriroBex.Common
{
    /// <summary>
    /// Prüft die eingegebenen Parameter auf Kalkulierbarkeit.
    /// </summary>
    public class ValidityCheck
    {
        /// <summary>
        /// Result codes of the Check methods. OK means every test passed, and each other member
        /// names the limit that failed first. The members after QUITE_ERROR reuse existing values,
        /// so they compare equal to their target, and a switch cannot list a member and its alias
        /// as separate cases without a duplicate-label compile error.
        /// </summary>
        public enum VALIDITYERROR
        {
            OK,
            BEITRAG,
            BEITRAG2,
            BEITRAG_BU1,
            BEITRAG_BU2,
            BEITRAG_LT20JAHRE,
            BEITRAG_GE20JAHRE,
            EINMALBEITRAG,
            ALTER,
            MINALTER,
            MAXBUALTER,
            ALTEREINMAL,
            RENTENBEGINN,
            RENTENBEGINN_FKP,
            RENTENBEGINNEINMAL,
            DIFFALTERREBEG,
            DIFFALTERREBEGEINMAL,
            FENTATIA,
            UWPLAUFZEIT,
            UWPLAUFZEITEINMAL,
            BU_RENTENBEGINN,
            BU_MINBEITRAG_BEFREIUNGBU,
            BU_MINBEITRAG_BU,
            // Any failed check, when the caller does not say which.
            QUITE_ERROR,
            // Further names for the values above, as the callers use them.
            KEIN_ERROR = OK,
            NOERROR = OK,
            NO_ERROR = OK,
            None = OK,
            STATUS_SUCCESS = OK,
            /// <summary>
            /// Has the same underlying value as QUITE_ERROR, so no comparison or switch case can
            /// tell the two apart.
            /// </summary>
            VALIDITY_IVSTAGE1 = QUITE_ERROR
        }

        /// <summary>
        /// GNR texts, used by getErrorText for CheckGNR results. The amounts in the messages match
        /// the numbers the check compares against: 50 € and 50.000 € a month times 12 give the
        /// yearly bounds 600 and 600000 that CheckGNR applies to beitrag.
        /// </summary>
        private const string GNR_ALTER = "Der Interessent ist älter als 70 Jahre.";
        private const string GNR_ALTERMIN = "Der Interessent ist jünger als 18 Jahre.";
        private const string GNR_BEITRAG = "Der laufende Beitrag muss zwischen 50 € und 50.000 € pro Monat bzw. 600 € und 600.000 € pro Jahr liegen.";
        private const string GNR_DIFFALTERREBEG = "Die Differenz zwischen Alter und Rentenbeginn muss mindestens 5 Jahre betragen.";
        private const string GNR_DIFFALTERREBEGEINMAL = "Die Differenz zwischen Alter und Rentenbeginn muss mindestens 1 Jahr betragen.";
        private const string GNR_EINMALBEITRAG = "Der Einmalbeitrag muss zwischen 7.000 € und 1.000.000 € liegen.";
        /// <summary>
        /// getErrorText fills {0} with minRentenbeginn through string.Format. A text with a
        /// placeholder that is returned without formatting would show the braces literally.
        /// </summary>
        private const string GNR_RENTENBEGINN = "Der Rentenbeginn muss zwischen {0} und 80 Jahren liegen.";
        private const string GNR_FENTATIA = "Der Prozentsatz muss zwischen 5 % und 95 % bzw. 100 % liegen.";
        private const string GNR_UWPLAUFZEIT = "Die Laufzeit muss mindestens 12 Jahre betragen.";
        private const string GNR_UWPLAUFZEIT_EINMALBEITRAG = "Die Laufzeit muss mindestens 10 Jahre betragen.";

        /// <summary>
        /// GNP texts for CheckGNP results. The two deferral texts state minimums of 12 and 10
        /// years, which match the aufschubdauer limits CheckGNP applies to regular and single
        /// premiums. They carry no placeholder, so getErrorText returns them unchanged.
        /// </summary>
        private const string GNP_ALTER = "Der Interessent ist älter als 68 Jahre.";
        private const string GNP_ALTEREINMAL = "Der Interessent ist älter als 70 Jahre.";
        private const string GNP_BEITRAG_GE20Jahre = "Der laufende Beitrag muss zwischen 50 € und 50.000 € pro Monat bzw. 600 € und 600.000 € pro Jahr liegen.";
        private const string GNP_BEITRAG_LT20Jahre = "Der laufende Beitrag muss zwischen 50 € und 50.000 € pro Monat bzw. 600 € und 600.000 € pro Jahr liegen.";
        private const string GNP_EINMALBEITRAG = "Der Einmalbeitrag muss zwischen 7.000 € und 1.000.000 € liegen.";
        private const string GNP_RENTENBEGINN = "Die Aufschubdauer muss mindestens 12 Jahre sein und das späteste Rentenbeginnalter liegt bei 80 Jahren.";
        private const string GNP_RENTENBEGINNEINMAL = "Die Aufschubdauer muss mindestens 10 Jahre sein und das späteste Rentenbeginnalter liegt bei 80 Jahren.";
        private const string GNP_FENTATIA = "Der Prozentsatz muss zwischen 5 % und 95 % bzw. 100 % liegen.";
        private const string GNP_UWPLAUFZEIT = "Die Laufzeit muss mindestens 12 Jahre betragen.";

        /// <summary>
        /// FKP texts for CheckFKP results, which cover single premiums only. The figures 79,
        /// 20.000, 5 and 85 are the same limits CheckFKP tests.
        /// </summary>
        private const string FKP_ALTER = "Der Interessent ist älter als 79 Jahre.";
        private const string FKP_EINMALBEITRAG = "Der Einmalbeitrag muss zwischen 20.000 € und 1.000.000 € liegen.";
        private const string FKP_RENTENBEGINN = "Die Aufschubdauer muss mindestens 5 Jahre sein und das späteste Rentenbeginnalter liegt bei 85 Jahren.";
        /// <summary>
        /// Shown when CheckFKP returns RENTENBEGINN_FKP, which happens when alter is below 5 and
        /// rentenbeginn is above 70.
        /// </summary>
        private const string FKP_RENTENBEGINN2 = "Bei einem Alter kleiner als 5 Jahre liegt das späteste Rentenbeginnalter bei 70 Jahren.";
        private const string FKP_FENTATIA = "Der Prozentsatz muss zwischen 5 % und 95 % bzw. 100 % liegen.";
        private const string FKP_UWPLAUFZEIT = "Die Laufzeit muss mindestens 12 Jahre betragen.";

        /// <summary>
        /// Texts for CheckGNB results under the BAV, GIR and Doppelleistung types. Each limit has a
        /// _VI form and a _PA form. getErrorText picks _VI when vipa is VIPA.Interessent and _PA
        /// for any other value.
        /// </summary>
        private const string BAV_ALTER_VI = "Der Interessent ist jünger als 15 Jahre oder älter als 65 Jahre.";
        private const string BAV_BEITRAG_VI = "Der laufende Beitrag des Interessenten muss zwischen 50 € und 50.000 € pro Monat bzw. 600 € und 600.000 € pro Jahr liegen.";
        private const string BAV_BEITRAG_PA = "Der laufende Beitrag des Partners muss zwischen 50 € und 50.000 € pro Monat bzw. 600 € und 600.000 € pro Jahr liegen.";
        /// <summary>
        /// 53,25 € a month times 12 is 639 € a year, which is the bound CheckGNB compares against
        /// with 639.
        /// </summary>
        private const string BAV_BEITRAG_BU1_VI = "Der laufende Beitrag des Interessenten muss zwischen 53,25 € und 50.000 € pro Monat bzw. 639 € und 600.000 € pro Jahr liegen.";
        private const string BAV_BEITRAG_BU1_PA = "Der laufende Beitrag des Partners muss zwischen 53,25 € und 50.000 € pro Monat bzw. 639 € und 600.000 € pro Jahr liegen.";
        private const string BAV_BUMAXALTER_VI = "Der Interessent ist älter als 50 Jahre.";
        private const string BAV_BUMAXALTER_PA = "Der Partner ist älter als 50 Jahre.";
        
        
        /// <summary>
        /// Both the Interessent and the partner form contain {0} for minRentenbeginn. The 12-year
        /// minimum in the text is the aufschubdauer limit that CheckGNB tests after the age range.
        /// </summary>
        private const string BAV_RENTENBEGINN_VI = "Der Rentenbeginn des Interessenten muss zwischen {0} und 80 Jahren liegen. Die Aufschubdauer muss mindestens 12 Jahre betragen.";
        private const string BAV_ALTER_PA = "Der Partner ist jünger als 15 Jahre oder älter als 65 Jahre.";       
        private const string BAV_RENTENBEGINN_PA = "Der Rentenbeginn des Partners muss zwischen {0} und 80 Jahren liegen. Die Aufschubdauer muss mindestens 12 Jahre betragen.";

        /// <summary>
        /// Texts for CheckGRP results, again in _VI and _PA pairs. The monthly figures map onto
        /// CheckGRP's yearly bounds: 40 € becomes 480, 75 € becomes 900, 80 € becomes 960 and 150 €
        /// becomes 1800.
        /// </summary>
        private const string BAV_ALTER_GRP_VI = "Der Interessent ist älter als 65 Jahre.";
        private const string BAV_ALTER_GRP_PA = "Der Partner ist älter als 65 Jahre.";
        private const string BAV_MINALTER_GRP_VI = "Der Interessent ist jünger als 27 Jahre.";
        private const string BAV_MINALTER_GRP_PA = "Der Partner ist jünger als 27 Jahre.";
        private const string BAV_BUMAXALTER_GRP_VI = "Der Interessent ist älter als 50 Jahre.";
        private const string BAV_BUMAXALTER_GRP_PA = "Der Partner ist älter als 50 Jahre.";
        private const string BAV_BEITRAG_GRP_VI = "Der laufende Beitrag des Interessenten muss zwischen 40 € und 50.000 € pro Monat bzw. 480 € und 600.000 € pro Jahr liegen.";
        private const string BAV_BEITRAG_GRP_PA = "Der laufende Beitrag des Partners muss zwischen 40 € und 50.000 € pro Monat bzw. 480 € und 600.000 € pro Jahr liegen.";
        private const string BAV_BEITRAG2_GRP_VI = "Der laufende Beitrag des Interessenten muss zwischen 75 € und 50.000 € pro Monat bzw. 900 € und 600.000 € pro Jahr liegen.";
        private const string BAV_BEITRAG2_GRP_PA = "Der laufende Beitrag des Partners muss zwischen 75 € und 50.000 € pro Monat bzw. 900 € und 600.000 € pro Jahr liegen.";
        private const string BAV_BEITRAG_BU1_GRP_VI = "Der laufende Beitrag des Interessenten muss zwischen 80 € und 50.000 € pro Monat bzw. 960 € und 600.000 € pro Jahr liegen.";
        private const string BAV_BEITRAG_BU1_GRP_PA = "Der laufende Beitrag des Partners muss zwischen 80 € und 50.000 € pro Monat bzw. 960 € und 600.000 € pro Jahr liegen.";
        private const string BAV_BEITRAG_BU2_GRP_VI = "Der laufende Beitrag des Interessenten muss zwischen 150 € und 50.000 € pro Monat bzw. 1.800 € und 600.000 € pro Jahr liegen.";
        private const string BAV_BEITRAG_BU2_GRP_PA = "Der laufende Beitrag des Partners muss zwischen 150 € und 50.000 € pro Monat bzw. 1.800 € und 600.000 € pro Jahr liegen.";

        /// <summary>
        /// The 10 and 35 years here are the aufschubdauer bounds that CheckGRP tests, and {0}
        /// receives minRentenbeginn.
        /// </summary>
        private const string BAV_RENTENBEGINN_GRP_VI = "Der Rentenbeginn des Interessenten muss zwischen {0} und 80 Jahren liegen. Die Aufschubdauer muss mindestens 10 Jahre und darf maximal 35 Jahre betragen.";
        private const string BAV_RENTENBEGINN_GRP_PA = "Der Rentenbeginn des Partners muss zwischen {0} und 80 Jahren liegen. Die Aufschubdauer muss mindestens 10 Jahre und darf maximal 35 Jahre betragen.";

        private const string BAV_ALTEREINMAL_GRP_VI = "Der Interessent ist älter als 70 Jahre.";
        private const string BAV_ALTEREINMAL_GRP_PA = "Der Partner ist älter als 70 Jahre.";        
        private const string BAV_EINMALBEITRAG_GRP_VI = "Der Einmalbeitrag des Interessenten muss zwischen 7.000 € und 1.000.000 € liegen.";
        private const string BAV_EINMALBEITRAG_GRP_PA = "Der Einmalbeitrag des Partners muss zwischen 7.000 € und 1.000.000 € liegen.";



        /// <summary>
        /// Checks a GNR input and returns the first limit that fails. beitrag is compared as a
        /// yearly amount and einmalBeitrag as a one-off amount. fentatiaAnteil is a fraction, where
        /// 0.05 stands for 5 %. aufschubdauer is taken as given: the method never subtracts alter
        /// from rentenbeginn itself, so the caller must pass a deferral that agrees with those two
        /// values.
        /// </summary>
        public static VALIDITYERROR CheckGNR(decimal beitrag, decimal einmalBeitrag, int rentenbeginn, int alter, 
                                          Beitragsvariante beitragsvariante, decimal fentatiaAnteil, bool fentatiaAnteilVorhanden, 
                                          int minRentenbeginn, int aufschubdauer)
        {
            // The regular premium is tested first but only counts when the variant is not
            // Einmalbeitrag. A single-premium contract with beitrag 0 therefore passes here.
            if (beitrag < 600 || beitrag > 600000)
            {
                if (beitragsvariante != Beitragsvariante.Einmalbeitrag)
                {
                    return VALIDITYERROR.BEITRAG;
                }
            }
            // This is the mirror rule: the one-off amount is ignored only for Regelbeitrag. Any
            // variant that is neither Einmalbeitrag nor Regelbeitrag must satisfy both ranges.
            if (einmalBeitrag < 7000 || einmalBeitrag > 1000000)
            {
                if (beitragsvariante != Beitragsvariante.Regelbeitrag)
                {
                    return VALIDITYERROR.EINMALBEITRAG;
                }
            }
            // The pension start range is tested before the age limits. An input that breaks both,
            // such as alter 16 with rentenbeginn 85, reports RENTENBEGINN rather than MINALTER.
            if (rentenbeginn < minRentenbeginn || rentenbeginn > 80)
            {
                return VALIDITYERROR.RENTENBEGINN;
            }
            // Allowed ages run from 18 to 70 inclusive. Both ends are plain integer comparisons,
            // so 70 passes and 71 fails with ALTER.
            if (alter < 18)
            {
                return VALIDITYERROR.MINALTER;
            }
            if (alter > 70)
            {
                return VALIDITYERROR.ALTER;
            }
            // Regular premiums need a deferral of at least 5 years and single premiums at least 1.
            // The variant conditions make exactly one of these two tests apply to each input.
            if (aufschubdauer < 5 && beitragsvariante != Beitragsvariante.Einmalbeitrag)
            {
                return VALIDITYERROR.DIFFALTERREBEG;
            }
            if (aufschubdauer < 1 && beitragsvariante == Beitragsvariante.Einmalbeitrag)
            {
                return VALIDITYERROR.DIFFALTERREBEGEINMAL;
            }
            // The fund share must lie between 5 % and 95 %, with exactly 100 % also allowed. It is
            // checked only when a share was entered, so the default value of 0 passes when
            // fentatiaAnteilVorhanden is false.
            if (fentatiaAnteil < 0.05m || fentatiaAnteil > 0.95m)
            {
                // The comparison is against the decimal 1, so 1.00m also counts as the allowed 100
                // %, while values such as 0.96 or 0.99 fail.
                if (fentatiaAnteil != 1 && fentatiaAnteilVorhanden)
                {
                    return VALIDITYERROR.FENTATIA;
                }
            }
            // When a fund share is present, the minimum deferral rises to 12 years for regular
            // premiums and to 10 years for single ones. This test looks at fentatiaAnteil != 0,
            // not at fentatiaAnteilVorhanden. Example: Regelbeitrag with aufschubdauer 11 and
            // fentatiaAnteil 0.5 passes the 5-year test above and fails here with UWPLAUFZEIT. The
            // same input as Einmalbeitrag passes both deferral tests and yields OK, provided the
            // other limits hold.
            if (aufschubdauer < 12 && fentatiaAnteil != 0 && beitragsvariante != Beitragsvariante.Einmalbeitrag)
            {
                return VALIDITYERROR.UWPLAUFZEIT;
            }

            if (aufschubdauer < 10 && fentatiaAnteil != 0 && beitragsvariante == Beitragsvariante.Einmalbeitrag)
            {
                return VALIDITYERROR.UWPLAUFZEITEINMAL;
            }

            // Reached only when none of the tests above returned.
            return VALIDITYERROR.OK;
        }

        /// <summary>
        /// Checks a GNP input. Unlike CheckGNR, it has no lower age bound and no minRentenbeginn.
        /// The start age is bounded below only through aufschubdauer and above by 80. The limits
        /// depend on the variant: regular premiums need 12 years of deferral and an alter of at
        /// most 68, while single premiums need 10 years and allow an alter up to 70.
        /// </summary>
        public static VALIDITYERROR CheckGNP(decimal beitrag, decimal einmalBeitrag, int rentenbeginn, int alter,
                                          Beitragsvariante beitragsvariante, decimal fentatiaAnteil, bool fentatiaAnteilVorhanden, int aufschubdauer)
        {
            if (beitragsvariante != Beitragsvariante.Einmalbeitrag)
            {
                // A premium failure is reported as BEITRAG_LT20JAHRE whatever aufschubdauer is.
                // The bounds are the same yearly 600 to 600000 as in CheckGNR.
                if (beitrag < 600 || beitrag > 600000)
                {
                    return VALIDITYERROR.BEITRAG_LT20JAHRE;
                }
            }
            if (einmalBeitrag < 7000 || einmalBeitrag > 1000000)
            {
                if (beitragsvariante != Beitragsvariante.Regelbeitrag)
                {
                    return VALIDITYERROR.EINMALBEITRAG;
                }
            }
            // This test and the next one both include rentenbeginn > 80. A start above 80 is
            // therefore reported as RENTENBEGINN for every variant except Einmalbeitrag, and as
            // RENTENBEGINNEINMAL for Einmalbeitrag. A variant that is neither Einmalbeitrag nor
            // Regelbeitrag meets the 12-year test first.
            if (aufschubdauer < 12 || rentenbeginn > 80)
            { 
                if (beitragsvariante != Beitragsvariante.Einmalbeitrag)
                {
                    return VALIDITYERROR.RENTENBEGINN;
                }
            }
            if (aufschubdauer < 10 || rentenbeginn > 80)
            {
                if (beitragsvariante != Beitragsvariante.Regelbeitrag)
                {
                    return VALIDITYERROR.RENTENBEGINNEINMAL;
                }
            }
            // The age limits also split by variant. alter 69 fails for Regelbeitrag but passes for
            // Einmalbeitrag, which allows up to 70.
            if (alter > 68 && beitragsvariante != Beitragsvariante.Einmalbeitrag)
            {
                return VALIDITYERROR.ALTER;
            }

            // A variant that is neither Einmalbeitrag nor Regelbeitrag is held to both tests, so
            // 68 is its effective limit.
            if (alter > 70 && beitragsvariante != Beitragsvariante.Regelbeitrag)
            {
                return VALIDITYERROR.ALTEREINMAL;
            }
            // The fund share follows the same rule as in CheckGNR: it must lie between 5 % and 95
            // % or be exactly 100 %, and it is tested only when a share was entered.
            if (fentatiaAnteil < 0.05m || fentatiaAnteil > 0.95m)
            {
                if (fentatiaAnteil != 1 && fentatiaAnteilVorhanden)
                {
                    return VALIDITYERROR.FENTATIA;
                }
            }
            // Here fentatiaAnteilVorhanden decides, not the value of the share. The tests above
            // already return for any non-single variant below 12 years and for a single premium
            // below 10. This test can therefore fire only for Einmalbeitrag with aufschubdauer 10
            // or 11 and a share entered. For example, aufschubdauer 11 gives UWPLAUFZEIT even
            // though the RENTENBEGINNEINMAL test accepted it.
            if (aufschubdauer < 12)
            {
                if (fentatiaAnteilVorhanden)
                {
                    return VALIDITYERROR.UWPLAUFZEIT;
                }
            }
            return VALIDITYERROR.OK;
        }

        /// <summary>
        /// Checks an FKP input, which has only a single premium. There is no beitrag or
        /// Beitragsvariante parameter, and the one-off range of 20000 to 1000000 applies
        /// unconditionally.
        /// </summary>
        public static VALIDITYERROR CheckFKP(decimal einmalBeitrag, int rentenbeginn, int alter, decimal fentatiaAnteil, bool fentatiaAnteilVorhanden, int aufschubdauer)
        {
            if (einmalBeitrag < 20000 || einmalBeitrag > 1000000)
            {
                return VALIDITYERROR.EINMALBEITRAG;
            }
            // The minimum deferral is 5 years and the latest start age is 85. Both failures share
            // the RENTENBEGINN code and therefore one message.
            if (aufschubdauer < 5 || rentenbeginn > 85)
            {
                return VALIDITYERROR.RENTENBEGINN;
            }
            // An extra rule applies below alter 5, where the latest start drops to 70. Example:
            // alter 3, rentenbeginn 75 and aufschubdauer 72 pass the test above (72 ≥ 5, 75 ≤ 85)
            // but fail here.
            if (alter < 5 && rentenbeginn > 70)
            {
                return VALIDITYERROR.RENTENBEGINN_FKP;
            }
            // Only an upper age limit exists, so alter 0 is accepted.
            if (alter > 79)
            {
                return VALIDITYERROR.ALTER;
            }
            if (fentatiaAnteil < 0.05m || fentatiaAnteil > 0.95m)
            {
                if (fentatiaAnteil != 1 && fentatiaAnteilVorhanden)
                {
                    return VALIDITYERROR.FENTATIA;
                }
            }
            // As in CheckGNP, an entered fund share raises the minimum deferral to 12 years.
            // Example: alter 60, rentenbeginn 67 and aufschubdauer 7 with a share entered pass the
            // 5-year test and return UWPLAUFZEIT here. Without a share, the same input returns OK
            // if the other limits hold.
            if (aufschubdauer < 12)
            {
                if (fentatiaAnteilVorhanden)
                {
                    return VALIDITYERROR.UWPLAUFZEIT;
                }
            }
            return VALIDITYERROR.OK;
        }

        /// <summary>
        /// Checks a GenerationRente input for the BAV, GIR and Doppelleistung types. isBUBefreiung
        /// and hatBU switch on the two options whose texts speak of a premium waiver and a
        /// Berufsunfähigkeitsrente. The tests for these options come first, so they win over the
        /// general premium and age limits.
        /// </summary>
        public static VALIDITYERROR CheckGNB(decimal beitrag, int rentenbeginn, int alter, int minRentenbeginn,
                                          int aufschubdauer, bool isBUBefreiung, bool hatBU)
        {
            // Example: alter 55 with either option returns MAXBUALTER before the general age range
            // of 15 to 65 is tested. Without either option, the same alter 55 passes.
            if (alter > 50)
            {
                if (isBUBefreiung || hatBU)
                { 
                    return VALIDITYERROR.MAXBUALTER;
                }
            }
            // Choosing hatBU lowers the latest start age from the general 80 to 67.
            if (rentenbeginn > 67)
            {
                if (hatBU)
                {
                    return VALIDITYERROR.BU_RENTENBEGINN;
                }
            }
            // 1200 a year is the 100 € a month named in the BU_MINBEITRAG_BU text. With both
            // options and beitrag 1000, this test reports BU_MINBEITRAG_BU before the waiver test
            // below.
            if (beitrag < 1200)
            {
                if (hatBU)
                {
                    return VALIDITYERROR.BU_MINBEITRAG_BU;
                }
            }
            // With only the waiver option, the floor is 900, the 75 € a month of its text. beitrag
            // 800 therefore gives BU_MINBEITRAG_BEFREIUNGBU before the general 600 minimum is
            // tested.
            if (beitrag < 900)
            {
                if (isBUBefreiung)
                {
                    return VALIDITYERROR.BU_MINBEITRAG_BEFREIUNGBU;
                }
            }
            // This test and the next one apply the same bounds of 600 to 600000 to the two halves
            // of the aufschubdauer range. Together they check the premium for every deferral.
            if (aufschubdauer < 20)
            {
                if (beitrag < 600 || beitrag > 600000)
                {
                    return VALIDITYERROR.BEITRAG;
                }
            }
            if (aufschubdauer >= 20)
            {
                if (beitrag < 600 || beitrag > 600000)
                {
                    return VALIDITYERROR.BEITRAG;
                }
            }
            // The range from minRentenbeginn to 80 is tested before the age range, so a bad start
            // age is reported even for an alter outside 15 to 65.
            if (rentenbeginn < minRentenbeginn || rentenbeginn > 80)
            {
                return VALIDITYERROR.RENTENBEGINN;
            }
            if (alter < 15 || alter > 65)
            {
                return VALIDITYERROR.ALTER;
            }
            // Repeats the start range from above together with the 12-year minimum, so only
            // aufschubdauer < 12 can still fail here. Example: alter 60, rentenbeginn 70 and
            // aufschubdauer 10 give RENTENBEGINN when minRentenbeginn is at most 70.
            if (rentenbeginn < minRentenbeginn || aufschubdauer < 12 || rentenbeginn > 80)
            {
                return VALIDITYERROR.RENTENBEGINN;
            }
            if (beitrag < 639)
            {
                if (isBUBefreiung)
                {
                    return VALIDITYERROR.BEITRAG_BU1;
                }
            }
            return VALIDITYERROR.OK;
        }
        /// <summary>
        /// Takes no input and returns OK on every call.
        /// </summary>
        public static VALIDITYERROR CheckGIR()
        {
            return VALIDITYERROR.OK;
        }

        /// <summary>
        /// Builds the message for an input. It picks a Check method from rentenTyp and
        /// produktVariante, runs it and translates the resulting code into text. Inside each type
        /// the ifs are independent, but they test one nullable value against different variants, so
        /// at most one of them runs; a null produktVariante matches none and yields an empty
        /// string. For every check reached here, each non-OK code it can return has a case. An
        /// empty result therefore means OK, or a combination without a branch. Arguments that the
        /// chosen check does not take, such as anzahlMonateLetztesJahr for CheckGNR, are ignored.
        /// </summary>
        public static string getErrorText(Rententyp rentenTyp, Common_Base_Calc.Types.Enums.ProduktVariante? produktVariante, decimal beitrag, decimal einmalBeitrag, int rentenbeginn, int alter,
                                          Beitragsvariante beitragsvariante, VIPA vipa, decimal fentatiaAnteil, bool fentatiaAnteilVorhanden, int minRentenbeginn, int aufschubdauer, int anzahlMonateLetztesJahr,
                                          bool isBUBefreiung, bool isHatBU)
        {
            // Stays empty unless a case below assigns it. OK has no case label in any of the
            // switches.
            string errortext = string.Empty;
            // It is read only right after each assignment, so leaving it unassigned here compiles.
            VALIDITYERROR result;

            switch (rentenTyp)
            {
                case Rententyp.GNR:
                {
                    // Under GNR, GenerationRente is checked by CheckGNR and
                    // GenerationRenteParameter by CheckGRP.
                    if (produktVariante == Common_Base_Calc.Types.Enums.ProduktVariante.GenerationRente)
                    {
                        result = CheckGNR(beitrag, einmalBeitrag, rentenbeginn, alter, beitragsvariante, fentatiaAnteil, fentatiaAnteilVorhanden, minRentenbeginn, aufschubdauer);
                        switch (result)
                        {                                
                            case VALIDITYERROR.ALTER:
                                errortext = GNR_ALTER;
                                break;
                            case VALIDITYERROR.MINALTER:
                                errortext = GNR_ALTERMIN;
                                break;
                            case VALIDITYERROR.BEITRAG:
                                errortext = GNR_BEITRAG;
                                break;
                            case VALIDITYERROR.DIFFALTERREBEG:
                                errortext = GNR_DIFFALTERREBEG;
                                break;
                            case VALIDITYERROR.DIFFALTERREBEGEINMAL:
                                errortext = GNR_DIFFALTERREBEGEINMAL;
                                break;
                            case VALIDITYERROR.EINMALBEITRAG:
                                errortext = GNR_EINMALBEITRAG;
                                break;
                            case VALIDITYERROR.RENTENBEGINN:
                                // RENTENBEGINN is the only GNR text with a placeholder, so only
                                // this case formats.
                                errortext = string.Format(GNR_RENTENBEGINN, minRentenbeginn);
                                break;
                            case VALIDITYERROR.FENTATIA:
                                errortext = GNR_FENTATIA;
                                break;
                            case VALIDITYERROR.UWPLAUFZEITEINMAL:
                                errortext = GNR_UWPLAUFZEIT_EINMALBEITRAG;
                                break;
                            case VALIDITYERROR.UWPLAUFZEIT:
                                errortext = GNR_UWPLAUFZEIT;
                                break;
                            default:
                                break;
                        }
                    }
                    // GRP results get Interessent or partner wording. vipa equal to
                    // VIPA.Interessent selects the _VI text, and any other value selects the _PA
                    // text.
                    if (produktVariante == Common_Base_Calc.Types.Enums.ProduktVariante.GenerationRenteParameter)                        
                    {
                        result = CheckGRP(beitrag, rentenbeginn, alter, minRentenbeginn, aufschubdauer, anzahlMonateLetztesJahr, beitragsvariante, einmalBeitrag, isBUBefreiung);
                        switch (result)
                        {
                            case VALIDITYERROR.ALTER:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_ALTER_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_ALTER_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.MINALTER:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_MINALTER_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_MINALTER_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG2:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG2_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG2_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG_BU1:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG_BU1_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG_BU1_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG_BU2:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG_BU2_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG_BU2_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.EINMALBEITRAG:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_EINMALBEITRAG_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_EINMALBEITRAG_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.ALTEREINMAL:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_ALTEREINMAL_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_ALTEREINMAL_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.MAXBUALTER:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BUMAXALTER_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BUMAXALTER_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.RENTENBEGINN:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = string.Format(BAV_RENTENBEGINN_GRP_VI, minRentenbeginn);
                                }
                                else
                                {
                                    errortext = string.Format(BAV_RENTENBEGINN_GRP_PA, minRentenbeginn);
                                }
                                break;                            
                        }
                    }
                    break;
                }
                case Rententyp.GNP:
                {
                    // Under GNP, the GenerationRenteParameter variant goes to CheckGNP, whereas
                    // under GNR and the BAV group it goes to CheckGRP. Identical inputs can
                    // therefore meet different limits depending on rentenTyp.
                    if (produktVariante == Common_Base_Calc.Types.Enums.ProduktVariante.GenerationRenteParameter)
                    {
                        result = CheckGNP(beitrag, einmalBeitrag, rentenbeginn, alter, beitragsvariante, fentatiaAnteil, fentatiaAnteilVorhanden, aufschubdauer);
                        switch (result)
                        {
                            case VALIDITYERROR.ALTER:
                                errortext = GNP_ALTER;
                                break;
                            case VALIDITYERROR.ALTEREINMAL:
                                errortext = GNP_ALTEREINMAL;
                                break;
                            case VALIDITYERROR.BEITRAG_LT20JAHRE:
                                errortext = GNP_BEITRAG_LT20Jahre;
                                break;
                            case VALIDITYERROR.BEITRAG_GE20JAHRE:
                                errortext = GNP_BEITRAG_GE20Jahre;
                                break;
                            case VALIDITYERROR.EINMALBEITRAG:
                                errortext = GNP_EINMALBEITRAG;
                                break;
                            case VALIDITYERROR.RENTENBEGINN:
                                // The GNP deferral texts have no placeholder, so minRentenbeginn
                                // plays no part anywhere in this branch.
                                errortext = GNP_RENTENBEGINN;
                                break;
                            case VALIDITYERROR.RENTENBEGINNEINMAL:
                                errortext = GNP_RENTENBEGINNEINMAL;
                                break;
                            case VALIDITYERROR.FENTATIA:
                                errortext = GNP_FENTATIA;
                                break;
                            case VALIDITYERROR.UWPLAUFZEIT:
                                errortext = GNP_UWPLAUFZEIT;
                                break;
                            default:
                                break;
                        }                        
                    }
                    // FlexibleKapitalanlage uses CheckFKP, which takes no regular premium, no
                    // variant and no minRentenbeginn.
                    if (produktVariante == Common_Base_Calc.Types.Enums.ProduktVariante.FlexibleKapitalanlage)                        
                    {
                        result = CheckFKP(einmalBeitrag, rentenbeginn, alter, fentatiaAnteil, fentatiaAnteilVorhanden, aufschubdauer);                        
                        switch (result)
                        {                            
                            case VALIDITYERROR.ALTER:
                                errortext = FKP_ALTER;
                                break;
                            case VALIDITYERROR.EINMALBEITRAG:
                                errortext = FKP_EINMALBEITRAG;
                                break;
                            case VALIDITYERROR.RENTENBEGINN:
                                errortext = FKP_RENTENBEGINN;
                                break;
                            // RENTENBEGINN_FKP has its own text for CheckFKP's rule on starts
                            // above 70 when alter is below 5.
                            case VALIDITYERROR.RENTENBEGINN_FKP:
                                errortext = FKP_RENTENBEGINN2;
                                break;
                            case VALIDITYERROR.FENTATIA:
                                errortext = FKP_FENTATIA;
                                break;
                            case VALIDITYERROR.UWPLAUFZEIT:
                                errortext = FKP_UWPLAUFZEIT;
                                break;
                            default:
                                break;
                        }
                    }
                    // GenerationPrivatParameter is checked by CheckGRP and uses the same
                    // code-to-text mapping as the GenerationRenteParameter branch under GNR.
                    if (produktVariante == Common_Base_Calc.Types.Enums.ProduktVariante.GenerationPrivatParameter)
                    {
                        result = CheckGRP(beitrag, rentenbeginn, alter, minRentenbeginn, aufschubdauer, anzahlMonateLetztesJahr, beitragsvariante, einmalBeitrag, isBUBefreiung);
                        switch (result)
                        {
                            case VALIDITYERROR.ALTER:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_ALTER_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_ALTER_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.MINALTER:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_MINALTER_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_MINALTER_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG2:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG2_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG2_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG_BU1:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG_BU1_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG_BU1_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG_BU2:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG_BU2_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG_BU2_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.EINMALBEITRAG:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_EINMALBEITRAG_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_EINMALBEITRAG_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.ALTEREINMAL:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_ALTEREINMAL_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_ALTEREINMAL_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.MAXBUALTER:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BUMAXALTER_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BUMAXALTER_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.RENTENBEGINN:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = string.Format(BAV_RENTENBEGINN_GRP_VI, minRentenbeginn);
                                }
                                else
                                {
                                    errortext = string.Format(BAV_RENTENBEGINN_GRP_PA, minRentenbeginn);
                                }
                                break;
                        }
                    }
                    break;
                }

                // The three types share one block: GenerationRente goes to CheckGNB and
                // GenerationRenteParameter to CheckGRP.
                case Rententyp.BAV:
                case Rententyp.GIR:
                case Rententyp.Doppelleistung:
                {
                    if (produktVariante == Common_Base_Calc.Types.Enums.ProduktVariante.GenerationRente)
                    {
                        // isHatBU is passed as CheckGNB's hatBU argument.
                        result = CheckGNB(beitrag, rentenbeginn, alter, minRentenbeginn, aufschubdauer, isBUBefreiung, isHatBU);
                        switch (result)
                        {
                            case VALIDITYERROR.ALTER:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_ALTER_VI;
                                }
                                else
                                {
                                    errortext = BAV_ALTER_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG_LT20JAHRE:
                                errortext = GNP_BEITRAG_LT20Jahre;
                                break;
                            case VALIDITYERROR.BEITRAG_GE20JAHRE:
                                errortext = GNP_BEITRAG_GE20Jahre;
                                break;                            
                            case VALIDITYERROR.BEITRAG_BU1:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG_BU1_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG_BU1_PA;
                                }
                                break;
                            case VALIDITYERROR.MAXBUALTER:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BUMAXALTER_VI;
                                }
                                else
                                {
                                    errortext = BAV_BUMAXALTER_PA;
                                }
                                break;
                            case VALIDITYERROR.RENTENBEGINN:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = string.Format(BAV_RENTENBEGINN_VI, minRentenbeginn);
                                }
                                else
                                {
                                    errortext = string.Format(BAV_RENTENBEGINN_PA, minRentenbeginn);
                                }
                                break;

                            // The 67 years, 75 € and 100 € a month in these three texts match
                            // CheckGNB's tests of rentenbeginn > 67, beitrag < 900 and beitrag <
                            // 1200.
                            case VALIDITYERROR.BU_RENTENBEGINN:
                                errortext = "Die Berufsunfähigkeitsrente ist nur bis zu einem Rentenbeginn mit 67 Jahren möglich.";
                                break;
                            case VALIDITYERROR.BU_MINBEITRAG_BEFREIUNGBU:
                                errortext = "Eine Beitragsbefreiung bei Berufsunfähigkeit ist erst ab einem Monatsbeitrag von 75 € möglich.";
                                break;
                            case VALIDITYERROR.BU_MINBEITRAG_BU:
                                errortext = "Die Berufsunfähigkeitsrente ist erst ab einem Monatsbeitrag von 100 € möglich.";
                                break;
                        }
                    }
                    if (produktVariante == Common_Base_Calc.Types.Enums.ProduktVariante.GenerationRenteParameter)
                    {
                        // Same call and mapping as the GenerationRenteParameter branch under GNR.
                        result = CheckGRP(beitrag, rentenbeginn, alter, minRentenbeginn, aufschubdauer, anzahlMonateLetztesJahr, beitragsvariante, einmalBeitrag, isBUBefreiung);
                        switch (result)
                        {
                            case VALIDITYERROR.ALTER:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_ALTER_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_ALTER_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.MINALTER:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_MINALTER_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_MINALTER_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG2:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG2_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG2_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG_BU1:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG_BU1_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG_BU1_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.BEITRAG_BU2:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BEITRAG_BU2_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BEITRAG_BU2_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.EINMALBEITRAG:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_EINMALBEITRAG_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_EINMALBEITRAG_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.ALTEREINMAL:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_ALTEREINMAL_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_ALTEREINMAL_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.MAXBUALTER:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = BAV_BUMAXALTER_GRP_VI;
                                }
                                else
                                {
                                    errortext = BAV_BUMAXALTER_GRP_PA;
                                }
                                break;
                            case VALIDITYERROR.RENTENBEGINN:
                                if (vipa == VIPA.Interessent)
                                {
                                    errortext = string.Format(BAV_RENTENBEGINN_GRP_VI, minRentenbeginn);
                                }
                                else
                                {
                                    errortext = string.Format(BAV_RENTENBEGINN_GRP_PA, minRentenbeginn);
                                }
                                break;
                        }
                    }
                    break;
                }
            }
            // Empty when the check returned OK or when no branch matched the combination.
            return errortext;
        }
        /// <summary>
        /// Checks a GRP input. The premium limits depend on aufschubdauer: with 20 or more years
        /// the yearly minimum is 480, and below 20 years it is 900. The premium waiver raises the
        /// minimum to 960, or to 1800 when the deferral is below 20 years. The regular-premium
        /// tests run only when the variant is not Einmalbeitrag.
        /// </summary>
        public static VALIDITYERROR CheckGRP(decimal beitrag, int rentenbeginn, int alter, int minRentenbeginn, int aufschubdauer, int anzahlMonateLetztesJahr, Beitragsvariante beitragsvariante, decimal einmalBeitrag, bool isBUBefreiung)
        {
            if (beitragsvariante != Beitragsvariante.Einmalbeitrag)
            {
                // Example: beitrag 500 with aufschubdauer 25 passes this test and the next one,
                // because 900 applies only below 20 years. With isBUBefreiung it then fails with
                // BEITRAG_BU1; without it the premium is accepted.
                if ((beitrag < 480 && aufschubdauer >= 20) || beitrag > 600000)
                {
                    return VALIDITYERROR.BEITRAG;
                }
                // Any amount above 600000 has already returned above. This test adds the 900
                // minimum for deferrals under 20 years.
                if ((beitrag < 900 && aufschubdauer < 20) || beitrag > 600000)
                {
                    return VALIDITYERROR.BEITRAG2;
                }
                if (beitrag < 960)
                {
                    if (isBUBefreiung)
                    {
                        return VALIDITYERROR.BEITRAG_BU1;
                    }
                }
                // Example: beitrag 1000 with aufschubdauer 15 and isBUBefreiung true passes the
                // 480, 900 and 960 tests and fails here with BEITRAG_BU2. With aufschubdauer 20,
                // the same premium is accepted.
                if (beitrag < 1800)
                {
                    if (isBUBefreiung && aufschubdauer < 20)
                    {
                        return VALIDITYERROR.BEITRAG_BU2;
                    }
                }
            }

            // The one-off range is skipped only for Regelbeitrag, as in CheckGNR and CheckGNP.
            if (einmalBeitrag < 7000 || einmalBeitrag > 1000000)
            {
                if (beitragsvariante != Beitragsvariante.Regelbeitrag)
                {
                    return VALIDITYERROR.EINMALBEITRAG;
                }
            }
            // Every alter below 27 returns here, before the variant-specific upper limits below
            // are tested.
            if (alter < 27)
            {
                return VALIDITYERROR.MINALTER;
            }
            // && binds tighter than ||, so this reads as alter < 27 || (alter > 65 && not
            // Einmalbeitrag). Regular premiums stop at 65, while a single premium at alter 68
            // passes on to the next test, whose limit is 70.
            if (alter < 27 || alter > 65 && beitragsvariante != Beitragsvariante.Einmalbeitrag)
            {
                return VALIDITYERROR.ALTER;
            }
            if (alter < 27 || (alter > 70 && beitragsvariante == Beitragsvariante.Einmalbeitrag))
            {
                return VALIDITYERROR.ALTEREINMAL;
            }
            // Only the waiver option matters here, because CheckGRP has no parameter for the
            // disability annuity.
            if (alter > 50)
            {
                if (isBUBefreiung)
                {
                    return VALIDITYERROR.MAXBUALTER;                    
                }
            }
            // The deferral must be 10 to 35 years, and rentenbeginn must be at least
            // minRentenbeginn. At exactly 35 years, anzahlMonateLetztesJahr must be 0 or at least
            // 12. For example, aufschubdauer 35 with 6 months gives RENTENBEGINN, while 35 with 0
            // months passes.
            if (rentenbeginn < minRentenbeginn || aufschubdauer < 10 || aufschubdauer > 35 || (aufschubdauer == 35 && anzahlMonateLetztesJahr > 0 && anzahlMonateLetztesJahr < 12))
            {
                return VALIDITYERROR.RENTENBEGINN;
            }

            // The latest start age of 80 is a separate test that returns the same code, so it
            // produces the same message as the deferral limits above.
            if (rentenbeginn > 80)
            {
                return VALIDITYERROR.RENTENBEGINN;
            }
            return VALIDITYERROR.OK;
        }
    }
}
