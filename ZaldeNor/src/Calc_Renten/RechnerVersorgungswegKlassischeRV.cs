using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Base_Versorgungswege.Rechner;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using EvraRia.Util;
using System;
using System.Linq;

namespace ZaldeNor.Calc_Renten
{
    /// <summary>
    /// For the classic private pension there is no subsidy: refund and subsidy fields stay zero and
    /// only the yield share of the pension is taxed.
    /// </summary>
    public class RechnerVersorgungswegKlassischeRV : AbstractRechnerVersorgungsweg
    {

        /**
 * Konstruktor
 *
 * @param klassischeRVInput alle benoetigten Eingaben fuer diesen Rechner in Objektform
 */
        public RechnerVersorgungswegKlassischeRV(VersorgungswegeInput klassischeRVInput)
        {
            setInput(klassischeRVInput);
        }

        /**
         * Methode zur Berechnung einer klassischen Rente
         *
         * @return Ergebnis der Berechnung
         */
        public VersorgungswegeOutput berechneKlassischeRV()
        {
            return berechneVersorgungsweg();
        }


        /**
         * Berechnung der Steuerpflichtigen Rente bei klassischer Rentenvorsorge
         * Gemaess §22a). EStG 20.7(1): Zu versteuernder Rentenanteil
         * => Besteuerung mit dem Ertragsanteil im Jahr 20.7.(2): Da es Beispiele gibt, in denen die zu berechnenden
         * Renten gemaess Musterberechnung niedriger sind als der Ertragsanteil, muss noch ueberprueft werden, ob der
         * Ertragsanteil bei der Berechnung der steuerpflichtigen Rente an die Bruttorente angepasst werden muss.
         *
         * @param jahr                            Jahr, fuer das der Ertragsanteil ermittelt werden soll
         * @param bruttoRenteJahrI                mit Freistellung (d.h. nach Teilausstieg), vor Steuern
         * @param gefoerderterAnteilKapitalwertRentenBeginnjahr         Rentenfaktor
         * @return
         */
        protected override decimal getSteuerpflichtigeRenteJahrI(int jahr, decimal bruttoRenteJahrI, decimal gefoerderterAnteilKapitalwertRentenBeginnjahr, DateTimeJN unisexEndDatum, decimal sozialVersicherung)
        {

            decimal faktorErtragsanteil = getMyPersonendaten().getFaktorErtragsanteilBesteuerung();

            // Only the yield share of the gross pension is taxable; social insurance is then
            // subtracted and the result is never below zero.
            return Math.Max(MathUtilsJN.roundDefault(bruttoRenteJahrI * faktorErtragsanteil - sozialVersicherung), new decimal(0));
        }

        protected override void berechneAnsparphase()
        {

            // Berechne die Ansparphase in Jahren

            getMyOutputVersorgung().getAnsparphase().clear();
            // The contribution series must end in the last savings year before the rows are built
            // in the loop below.
            getMyPersonendaten().getSparleistung().setEndeJahr(getInput().getPersonendaten(getVipa()).getStartdatumAnsparphaseEndjahr().getYear());
            for (int jahr = getInput().getPersonendaten(getVipa()).getBeitragsbeginn().getYear(); jahr <= getInput().getPersonendaten(getVipa()).getStartdatumAnsparphaseEndjahr().getYear(); jahr++)
            {
                int anzahlMonateMitSparleistung = getAnzahlMonateMitSparleistungJahrI(jahr);
                decimal nettoBeitrag = getSparleistungJahrI(jahr, getMyPersonendaten().getSparleistung(), new decimal(0));
                decimal barWert = getBarWertNettobeitrag(jahr, nettoBeitrag);


                // The contribution is passed as the maximum and the net contribution because it is
                // not subsidised; the taxed share is 1.
                Ansparphase ansparphase = new Ansparphase(jahr, nettoBeitrag, nettoBeitrag, new decimal(0), new decimal(0), new decimal(0), nettoBeitrag, nettoBeitrag,
                        new decimal(0), new decimal(0), new decimal(0), barWert, new decimal(0), new decimal(0), new decimal(1), new decimal(0), new decimal(0),
                        new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), anzahlMonateMitSparleistung, getInput().getRententyp(),
                        new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0));

                berechneErsparnis(ansparphase);

                getMyOutputVersorgung().getAnsparphase().add(ansparphase);
            }
        }



    }
}
