using System;
using EvnoTo.INVEST.Model.Szenariodaten;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace EvnoTo.Util
{
    public class FendeDorSync
    {
        public static void SyncFonds(InvestmentData investmentData, VersorgungswegRente rente)
        {
            SyncFonds(investmentData, rente.getValberelCustomFondSelection());
        }

        /// <summary>
        /// Rebuilds selectedFonds from the investment data. The map is cleared first so deselected
        /// funds disappear. It is filled only while the FENTATIA share is below 1, so at 1 or more it
        /// stays empty.
        /// </summary>
        public static void SyncFonds(InvestmentData investmentData, MapJN<string, int> selectedFonds)
        {
            IListJN<FendeDor> fondsVorhanden = investmentData.getFondsVorhanden();
            selectedFonds.clear();
            if (investmentData.FENTATIAFondsAnteil < 1)
            {
                foreach (var fond in investmentData.FondsSelected)
                {
                    // This fund id is never written to the selection.
                    if (fond.Id.Equals("{4482C231-ED19-4f43-9A59-C14AF73BF51F}"))
                    {
                        continue;
                    }
                    foreach (var fendedor in fondsVorhanden)
                    {
                        // Funds not found among the available funds, or with an empty fund code,
                        // are skipped. The first match with a code wins.
                        if (fendedor.Id.Equals(fond.Id) && fendedor.FondCode.Length > 0)
                        {
                            // The share is scaled by 100 and truncated, so 0.255 becomes 25.
                            selectedFonds.put(fendedor.FondCode, (int)(fond.Anteil * 100));
                            break;
                        }

                    }
                }                
            }
        }
    }
}
