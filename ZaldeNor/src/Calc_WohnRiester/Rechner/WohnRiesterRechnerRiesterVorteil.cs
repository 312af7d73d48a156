/*
 * Sums each contract's Riester funding and sets its advantage to the funding minus the discounted
 * Riester tax. The tax sum and tax ratio it reads are stored by berechneRiesterBesteuerung, so
 * that step must run first. The Bausparvertrag and the Riester-Rentenvertrag are then each scored
 * against the other as a ratio from 0 to 1, and the Kombi-Darlehen gets no score.
 */
using System;
using ZaldeNor.Calc_WohnRiester.Input;
using ZaldeNor.Calc_WohnRiester.Output;
using EvraRia.Util;

namespace ZaldeNor.Calc_WohnRiester.Rechner
{
    public sealed class WohnRiesterRechnerRiesterVorteil
    {
        private WohnRiesterOutput output;
        private WohnRiesterInput input;
        public void berechneRiesterVorteil(WohnRiesterInput input1, WohnRiesterOutput output1)
        {
            output = output1;
            input = input1;

            berechneWohnRiesterVorteilFuerVertrag(output.getBausparvertragMitRiester(), false);
            berechneWohnRiesterVorteilFuerVertrag(output.getRiesterRentenVertrag(), false);
            berechneWohnRiesterVorteilFuerVertrag(output.getKombiDarlehenMitRiester(), true);

            // Normieren auf den jeweils anderen
            if (output.getBausparvertragMitRiester().getWohnRiesterVorteil() <= 0)
            {
                // Wenn kein Vorteil besteht, ist die Quote null
                output.getBausparvertragMitRiester().setNormierterWohnriesterVorteil(0);
            }
            else if (output.getBausparvertragMitRiester().getWohnRiesterVorteil() >= output.getRiesterRentenVertrag().getWohnRiesterVorteil())
            {
                // Wenn der echte Vorteil des Bausparvertrag groesser ist, darf die Quote nicht > 1 sein.
                output.getBausparvertragMitRiester().setNormierterWohnriesterVorteil(1);
            }
            else
            {
                // Reached only when 0 < Bauspar advantage < Rente advantage, so the divisor is
                // positive. For example, 3300 / 4000 = 0.825 rounds to 0.8.
                output.getBausparvertragMitRiester().setNormierterWohnriesterVorteil(MathUtilsJN.round(output.getBausparvertragMitRiester().getWohnRiesterVorteil() / output.getRiesterRentenVertrag().getWohnRiesterVorteil(), 1));
            }

            // Normieren auf den jeweils anderen
            if (MathUtilsJN.round(output.getRiesterRentenVertrag().getWohnRiesterVorteil(), 2) <= 0)
            {
                // Wenn kein Vorteil besteht, ist die Quote null
                output.getRiesterRentenVertrag().setNormierterWohnriesterVorteil(0);
                // Unlike the Bauspar check, this check rounds the Rente advantage to two decimals
                // first, so a value that rounds to 0.00 also scores 0.
                return;
            }
            else if (output.getRiesterRentenVertrag().getWohnRiesterVorteil() >= output.getBausparvertragMitRiester().getWohnRiesterVorteil())
            {
                // Wenn der echte Vorteil des Riester-Rentenvertrags groesser ist, darf die Quote nicht > 1 sein.
                output.getRiesterRentenVertrag().setNormierterWohnriesterVorteil(1);
                return;
            }
            // Reached only when the Bauspar advantage exceeds a positive Rente advantage. With
            // 4000 for the Bausparvertrag and 3300 for the Rentenvertrag, the result is 0.8.
            output.getRiesterRentenVertrag().setNormierterWohnriesterVorteil(MathUtilsJN.round(output.getRiesterRentenVertrag().getWohnRiesterVorteil() / output.getBausparvertragMitRiester().getWohnRiesterVorteil(), 1));
        }
        private void berechneWohnRiesterVorteilFuerVertrag(Vertrag vertrag, Boolean forKombi)
        {
            // N8 berücksichtigen
            if (!input.isBeruecksichtigungDarlehensphase())
            {
                // The Kombi-Darlehen uses the Bausparvertrag's saving-phase funding. Loan-phase
                // funding is added only when the loan phase is considered.
                if (forKombi)
                {
                    vertrag.setSummeWohnRiesterFoerderung(output.getBausparvertragMitRiester().getWohnRiesterFoerderungAnsparphase());
                }
                else
                {
                    vertrag.setSummeWohnRiesterFoerderung(vertrag.getWohnRiesterFoerderungAnsparphase());
                }
            }
            else
            {
                if (forKombi)
                {
                    vertrag.setSummeWohnRiesterFoerderung(output.getBausparvertragMitRiester().getWohnRiesterFoerderungAnsparphase()
                            + vertrag.getWohnRiesterFoerderungDarlehensphase());
                }
                else
                {
                    vertrag.setSummeWohnRiesterFoerderung(vertrag.getWohnRiesterFoerderungAnsparphase() + vertrag.getWohnRiesterFoerderungDarlehensphase());

                }
            }

            // S22
            vertrag.setSummeZulagen(output.getSummeZulagenAnsparphase() + vertrag.getSummeZulagenDarlehensphase());

            // U22
            vertrag.setSummeSteuerersparnis(output.getSummeSteuerersparnisAnsparphase() + vertrag.getSummeSteuerersparnisDarlehensphase());

            // V22
            vertrag.setSummeRiesterFoerderungBausparphase(vertrag.getWohnRiesterFoerderungAnsparphase() + vertrag.getSummeZulagenBauspardarlehensphase() + vertrag.getSummeSteuerersparnisBauspardarlehensphase());

            // X22
            if (!forKombi)
            {
                // The Kombi-Darlehen is related to the Kombi-Darlehen without Riester, and the
                // other two contracts to the Bausparvertrag without Riester. A cost of 0 throws
                // DivideByZeroException.
                vertrag.setSummeWohnRiesterFoerderungAnteilFinanzierungOhneRiester(vertrag.getSummeWohnRiesterFoerderung() / output.getBausparvertragOhneRiester().getSummeEigenerFinanzierungsaufwand());
           }
            else
            {
                vertrag.setSummeWohnRiesterFoerderungAnteilFinanzierungOhneRiester(vertrag.getSummeWohnRiesterFoerderung() / output.getKombiDarlehenOhneRiester().getSummeEigenerFinanzierungsaufwand());
            }

            // A funding ratio of 0.2 and a tax ratio of 0.05 give 1 - 0.2 + 0.05 = 0.85.
            vertrag.setSummeEffektiverEigenerFinanzierungsaufwandAnteilFinanzierungOhneRiester(1 - vertrag.getSummeWohnRiesterFoerderungAnteilFinanzierungOhneRiester() + vertrag.getSummeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester());
            // Funding of 8000 minus a discounted tax of 2000 gives 6000, which is the value the
            // normalisation compares.
            vertrag.setWohnRiesterVorteil(vertrag.getSummeWohnRiesterFoerderung() - vertrag.getSummeRiesterSteuerAbgezinst());
            vertrag.setWohnRiesterVorteilAnteilFinanzierungOhneRiester(vertrag.getSummeWohnRiesterFoerderungAnteilFinanzierungOhneRiester() - vertrag.getSummeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester());


        }
    }
}
