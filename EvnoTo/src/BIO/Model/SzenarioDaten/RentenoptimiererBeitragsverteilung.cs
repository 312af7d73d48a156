/*
 * Scales an amount by a percentage taken from a lookup table. The table is keyed by an occupation
 * class number from 1 to 10 and a group code of A+, A or B. The table is shared static state that
 * the first call builds under double-checked locking. Both overloads find the class and group code
 * from the scenario in the same way and differ only in the amount they scale: one asks the
 * scenario's BUS object for its open cover, the other uses the passed contribution as it is.
 */
using System;
using System.Collections.Generic;
using EvnoTo.BIO.Model.SzenarioDaten;
using Common_Core;
using Common_Core.Module;
using ZaldeNor.Steuer.Input.Kernparameter;

namespace EvnoTo.BIO.Model.Szenariodaten
{
    public class RentenoptimiererBeitragsverteilung
    {
        /// <summary>
        /// Maps classes 1 to 10 to rows keyed by group code, with percentages from 0 to 100. It
        /// stays null until the first call builds it.
        /// </summary>
        private static Dictionary<int, Dictionary<string, int>> vorschlagstabelle;
        private static readonly object LockObject = new object();

        private static void baueVorschlagstabelle()
        {
            vorschlagstabelle = new Dictionary<int, Dictionary<string, int>>();
            string[] spalten = { "A+", "A", "B" };

            // Fills every class and group with 0 first, so that every pair in range exists before
            // the specific percentages are written.
            for (int i = 1; i <= 10; i++)
            {
                Dictionary<string, int> zeile = new Dictionary<string, int>();
                foreach (string sx in spalten)
                {
                    zeile.Add(sx, 0);
                }
                vorschlagstabelle.Add(i, zeile);
            }

            // Percentages fall as the class number rises. Within a row, A+ is never above A and A
            // is never above B. Class 9 gives 0 for A+, and class 10 gives 0 for both A+ and A.
            vorschlagstabelle[1][spalten[0]] = 80;
            vorschlagstabelle[1][spalten[1]] = 100;
            vorschlagstabelle[1][spalten[2]] = 100;
            vorschlagstabelle[2][spalten[0]] = 80;
            vorschlagstabelle[2][spalten[1]] = 90;
            vorschlagstabelle[2][spalten[2]] = 100;
            vorschlagstabelle[3][spalten[0]] = 75;
            vorschlagstabelle[3][spalten[1]] = 80;
            vorschlagstabelle[3][spalten[2]] = 85;
            vorschlagstabelle[4][spalten[0]] = 65;
            vorschlagstabelle[4][spalten[1]] = 70;
            vorschlagstabelle[4][spalten[2]] = 75;
            vorschlagstabelle[5][spalten[0]] = 55;
            vorschlagstabelle[5][spalten[1]] = 60;
            vorschlagstabelle[5][spalten[2]] = 70;
            vorschlagstabelle[6][spalten[0]] = 45;
            vorschlagstabelle[6][spalten[1]] = 50;
            vorschlagstabelle[6][spalten[2]] = 55;
            vorschlagstabelle[7][spalten[0]] = 30;
            vorschlagstabelle[7][spalten[1]] = 40;
            vorschlagstabelle[7][spalten[2]] = 50;
            vorschlagstabelle[8][spalten[0]] = 20;
            vorschlagstabelle[8][spalten[1]] = 25;
            vorschlagstabelle[8][spalten[2]] = 30;
            vorschlagstabelle[9][spalten[0]] = 0;
            vorschlagstabelle[9][spalten[1]] = 15;
            vorschlagstabelle[9][spalten[2]] = 25;
            vorschlagstabelle[10][spalten[0]] = 0;
            vorschlagstabelle[10][spalten[1]] = 0;
            vorschlagstabelle[10][spalten[2]] = 15;

        }

        public static Decimal VerteileLeistungBUGFV(BIOSzenario szenario, decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            // The second null test inside the lock stops a thread that waited on the lock from
            // rebuilding a table that another thread has just built.
            if (vorschlagstabelle == null)
            {
                lock (LockObject)
                {
                    if (vorschlagstabelle == null)
                    {
                        baueVorschlagstabelle();
                    }
                }
            }
            OccupationList.OccupationGFVSKV occ = szenario.getOccupcationList().getOccupationGFVSKV(szenario.getBerufGFVSKV());
            String gfvOccGrp = occ.GFV;
            int bk = szenario.getBUS().getBerufClassBU(szenario.getBerufBU());
            /* berechne das Consultant Magic */
            Decimal consultantMagic = 50;
            // Falls back to 50 percent when the class is outside 1 to 10 or the group code is not
            // one of the three columns. Example: class 4 with group A gives 70, and class 11 gives
            // 50.
            if (vorschlagstabelle.ContainsKey(bk) && vorschlagstabelle[bk].ContainsKey(gfvOccGrp))
            {
                consultantMagic = vorschlagstabelle[bk][gfvOccGrp];
            }
            /* nimm die offene Absicherung der BU */
            Decimal zuVsummeBU = szenario.getBUS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            if (consultantMagic == 0)
            {
                return 0;
            }
            // Example: an open cover of 20000 at 70 percent gives 20000 * 0.70 = 14000. The
            // division by 100 is done in decimal, so no fraction is lost.
            return zuVsummeBU * (consultantMagic / 100);

        }

        /// <summary>
        /// Same lookup as the overload above, but the percentage is applied to the passed
        /// contribution instead of the open cover. Example: a contribution of 100 with class 7 and
        /// group B gives 50.
        /// </summary>
        public static Decimal VerteileLeistungBUGFV(BIOSzenario szenario, Decimal beitrag)
        {
            if (vorschlagstabelle == null)
            {
                lock (LockObject)
                {
                    if (vorschlagstabelle == null)
                    {
                        baueVorschlagstabelle();
                    }
                }
            }
            OccupationList.OccupationGFVSKV occ = szenario.getOccupcationList().getOccupationGFVSKV(szenario.getBerufGFVSKV());
            String gfvOccGrp = occ.GFV;
            int bk = szenario.getBUS().getBerufClassBU(szenario.getBerufBU());
            /* berechne das Consultant Magic */
            Decimal consultantMagic = 50;
            if (vorschlagstabelle.ContainsKey(bk) && vorschlagstabelle[bk].ContainsKey(gfvOccGrp))
            {
                consultantMagic = vorschlagstabelle[bk][gfvOccGrp];
            }
            Decimal zuVsummeBU = beitrag;
            if (consultantMagic == 0)
            {
                return 0;
            }
            return zuVsummeBU * (consultantMagic / 100);

        }
    }
}
