/*
 * Validates a wage-tax input object and copies it into flat public fields with short upper-case
 * names. The constructor first runs validateInput, which throws on the first failing rule, and
 * then fills the fields one by one. Enums become integer codes, money amounts are multiplied by
 * 100 and floored to whole cents, and flags become 0 or 1, while KVZ is multiplied by 100 without
 * flooring. Fields the constructor never assigns, such as VBEZ or SONSTB, stay 0.
 */
using System;
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Lohnsteuer.Input
{
    /// <summary>
    /// Bereitstellung der fuer die Lohnsteuerberechnung notwendigen Variablen.
    /// </summary>
    public sealed class LohnsteuerInputInternal
    {
        /// <summary>
        /// These initial values are always replaced, because the constructor assigns F, LZZ and PVZ
        /// on every path.
        /// </summary>
        public decimal F = 1;
        public int LZZ = 2;
        public int PVZ = 1;

        public int AF;
        public int AJAHR;
        public int ALTER1;
        public decimal ENTSCH;
        public decimal HINZUR;
        public decimal JFREIB;
        public decimal JHINZU;
        public decimal JRE4;
        public decimal JRE4ENT;
        public decimal JVBEZ;
        public int KRV;
        public decimal KVZ;
        public decimal LZZFREIB;
        public decimal LZZHINZU;
        public decimal PKPV;
        public int PKV;
        public int PVS;
        public int R;
        public decimal RE4;
        public decimal SONSTB;
        public decimal SONSTENT;
        public decimal STERBE;
        public int STKL;
        public decimal VBEZ;
        public decimal VBEZM;
        public decimal VBEZS;
        public decimal VBS;
        public int VJAHR;
        public decimal VKAPA;
        public decimal VMT;
        public decimal WFUNDF;
        public decimal ZKF;
        public int ZMVB;

        public LohnsteuerInputInternal(ILohnsteuerInput input)
        {
            validateInput(input);

            //##### Alter 64 ##################################################
            var date64 = input.getGeburtsdatum().addYears(64);
            // ALTER1 becomes 1 only when the calculation year is after the year of the 64th
            // birthday, and AJAHR then holds the year of the 65th. Born 1958-06-10 and calculated
            // in 2023: 2023 > 2022, so AJAHR is 2023.
            if (input.getBerechnungsDatum().getYear() > date64.getYear())
            {
                AJAHR = input.getGeburtsdatum().addYears(65).getYear();
                ALTER1 = 1;
            }

            //##### Faktor F ##################################################
            F = input.getFaktorF();

            //##### Lohnsteuerklasse ##########################################
            Lohnsteuerklasse lohnsteuerklasse = input.getLohnsteuerklasse();
            switch (lohnsteuerklasse)
            {
                case Lohnsteuerklasse.I:
                    STKL = 1;
                    break;
                case Lohnsteuerklasse.II:
                    STKL = 2;
                    break;
                case Lohnsteuerklasse.III:
                    STKL = 3;
                    break;
                case Lohnsteuerklasse.IV:
                    STKL = 4;
                    break;
                case Lohnsteuerklasse.V:
                    STKL = 5;
                    break;
                case Lohnsteuerklasse.VI:
                    STKL = 6;
                    break;
            }

            //##### Faktorverfahren / Anzahl Kinderfreibeträge ################
            if (F < 1 && STKL == 4)
            {
                // The factor method applies only to class IV with F below 1; F then stays as given
                // and LZZFREIB stays 0.
                AF = 1;
            }
            else
            {
                // In every other case F is forced to 1 and the annual allowance is taken in cents,
                // so 1234.567 becomes floor(123456.7) = 123456.
                AF = 0;
                F = 1;

                LZZFREIB = Math.Floor(input.getLohnsteuerfreibetrag()*100);
            }

            //##### LZZ #######################################################
            if (input.getZahlungsweise() == Zahlungsweise.MONATLICH)
            {
                // 2 stands for monthly, 1 for yearly; validation allows no other payment mode.
                LZZ = 2;
            }
            else
            {
                LZZ = 1;
            }

            //##### LZZHINZU ##################################################
            LZZHINZU = Math.Floor(input.getLohnsteuerhinzurechnungsbetrag() * 100);

            //##### KRV #######################################################
            KRV = input.getKRV();

            //##### PKPV ######################################################
            PKPV = Math.Floor(input.getPKPV() * 100);

            //##### PKV (Art der Pflegeversicherung ###########################
            PKV = input.getPKV();

            //##### Bundesland ################################################
            var bundesland = input.getBundesland();
            // PVS becomes 1 only for SACHSEN; every other state leaves it at 0.
            if (bundesland == Bundesland.SACHSEN && bundesland != null)
            {
                PVS = 1;
            }

            //##### Religion ##################################################
            if (input.isKirchensteuerpflichtig())
            {
                // R is a 0/1 flag for church-tax liability.
                R = 1;
            }

            //##### RE4 #######################################################
            RE4 = Math.Floor((input.getBruttoeinkommen() * 100));

            //##### ZKF #######################################################
            ZKF = input.getZahlKinderfreibetraege();

            //##### PVZ #######################################################
            PVZ = input.getPVZ();

            //##### KVZ #######################################################
            KVZ = input.getZusatzbeitragssatzGKV() * 100;
        }

        /// <summary>
        /// The checks run in order and the first failing one throws; a null input raises
        /// ArgumentNullException before any getter is called.
        /// </summary>
        private static void validateInput(ILohnsteuerInput input)
        {
            if (input == null)
            {
                throw new ArgumentNullException("input");
            }
            if (input.getZahlKinderfreibetraege() < 0)
            {
                throw new ArgumentOutOfRangeException("input", "Kinderfreibeträge < 0!");
            }
            // Any positive count is rejected for classes V and VI.
            if (input.getZahlKinderfreibetraege() > 0)
            {
                if (input.getLohnsteuerklasse() == Lohnsteuerklasse.V ||
                    input.getLohnsteuerklasse() == Lohnsteuerklasse.VI)
                {
                    throw new ArgumentOutOfRangeException("input",
                        "Kinderfreibeträge sind nur für die Lohnsteuerklassen I, II, III und IV zulässig!");
                }
            }
            // Counts must be whole or half steps: 1.5 % 0.5 = 0 passes, while 1.25 % 0.5 = 0.25
            // throws.
            if (input.getZahlKinderfreibetraege() > 0 &&
                (input.getZahlKinderfreibetraege()%0.5m) != 0)
            {
                throw new ArgumentOutOfRangeException("input", "ZahlKinderfreibetraege muss durch 0.5 teilbar sein!");
            }
            if (input.getBruttoeinkommen() < 0)
            {
                throw new ArgumentOutOfRangeException("input", "Das Bruttoeinkommen darf nicht kleiner 0 sein!");
            }
            // Only MONATLICH and JAEHRLICH pass, and the LZZ mapping in the constructor relies on
            // this.
            if (input.getZahlungsweise() != Zahlungsweise.MONATLICH
                && input.getZahlungsweise() != Zahlungsweise.JAEHRLICH)
            {
                throw new ArgumentException(
                    "Die Zahlungsweise zur Lohnsteuerberechnung ist nur jährlich oder monatlich zugelassen!", "input");
            }
            if (input.getLohnsteuerfreibetrag() < 0)
            {
                throw new ArgumentOutOfRangeException("input",
                    "Der Lohnsteuerfreibetrag (Jahr) darf nicht kleiner als 0 sein!");
            }
            // Together with the next check, F must lie between 0 and 1 inclusive, so exactly 1
            // passes.
            if (input.getFaktorF() > 1)
            {
                throw new ArgumentOutOfRangeException("input", "Der Faktor F muss kleiner 1sein!");
            }
            if (input.getFaktorF() < 0)
            {
                throw new ArgumentOutOfRangeException("input", "Der Faktor F muss größer oder gleich 0 sein!");
            }
        }
    }
}
