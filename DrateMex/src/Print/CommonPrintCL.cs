/*
 * Fills the pension-route placeholders of a text-generator document, each built by appending the
 * route suffix varWeg to a fixed name. FillVariablen first hides or shows blocks by product
 * variant, then sets fund-share and growth-rate texts depending on pension type and variant. The
 * growth rate comes from getWertentwicklung, which reads the customer's scenario. Last, it toggles
 * the FENTATIA product block from the route's fund flag.
 */
using System;

using EvnoTo.Common.IF;

using Common_Base.Application;




using Infragistics.Win.UltraWinChart;



using Common_Core.Util;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.Kundendaten;
using Common_Print;

using Infragistics.Win.UltraWinChart;
using Infragistics.UltraChart.Shared.Styles;
using EvraRia.Util;

using Common_Base.Charting;
using Infragistics.UltraChart.Resources.Appearance;
using Common_Base.Print;
using Common_Base.Types.Chart.Enums;
using Common_Base.Charting.ChartUtil;
using Common_Base_Calc.Types.Enums;

namespace DrateMex.Print
{ 
    public class CommonPrintCL 
    {
        public static void FillVariablen(VersorgungswegRente weg, String varWeg, object txTextGen, Kunde kunde)
        {
            // Throws InvalidCastException if the passed object is not a TXTextGeneratorBasis.
            TXTextGeneratorBasis txtGen = (TXTextGeneratorBasis)txTextGen;

            

            // For every variant except these two, the block for the computed maturity benefit is
            // hidden, the increase placeholders (plain and _{PA}) get 0.01 formatted as a percent,
            // and the growth display block gets the flag false. For these two variants only the
            // growth display block is handled, with the flag true.
            if (weg.getProduktVariante() != ProduktVariante.KlassischeRente &&
                weg.getProduktVariante() != ProduktVariante.FondsgebundeneRenteMitWohnen)
            {
                txtGen.hideTxCTextConditional("<varAblaufleistungRente" + varWeg + "BerechnetJaStart>", "<varAblaufleistungRente" + varWeg + "BerechnetJaEnde>", true);

                txtGen.setTxCTextIfExists("<varSteigerung" + varWeg + ">", 0.01M.ProzentWert());
                txtGen.setTxCTextIfExists("<varSteigerung"+ varWeg  + "_{PA}>", 0.01M.ProzentWert());

                txtGen.hideTxCTextConditional("<varWertentwicklungAnzeigeStart>", "<varWertentwicklungAnzeigeEnde>", false);
            }
            else
                txtGen.hideTxCTextConditional("<varWertentwicklungAnzeigeStart>", "<varWertentwicklungAnzeigeEnde>", true);



            switch (weg.getRententyp())
            { 
                case Rententyp.Fondsrente:
                    // The share is formatted with "P2", so 0.75 becomes 75.00 %, with the
                    // separator and symbol depending on the current culture.
                    decimal fentatiaFondsAnteil = weg.getAnteilFENTATIAFonds();
                    txtGen.setTxCTextIfExists("<varFENTATIAFondsanteilBasisrente>", fentatiaFondsAnteil.ToString("P2"));
                    string fondsWert;
                    // A share other than exactly 1 leaves room for a second fund. With 0.75 the
                    // text is ", " plus the fund name plus ": 25.00 %". A share of exactly 1
                    // clears the placeholder instead.
                    if (fentatiaFondsAnteil != 1)
                    {
                        fondsWert = ", " + EvnoTo.Common.ValberelFund.GetFundName(weg.getFendeDor()) + ": " + (1 - fentatiaFondsAnteil).ToString("P2");

                        txtGen.setTxCTextIfExists("<varTextFreierFondsBasisrente>", fondsWert);
                    }
                    else
                    {
                        txtGen.setTxCTextIfExists("<varTextFreierFondsBasisrente>", "");
                    }

                    // Only GarantieNach15Jahren passes false as the second argument to
                    // getWertentwicklung; all other Fondsrente variants pass true.
                    if (weg.getProduktVariante() == ProduktVariante.FondsgebundeneRenteGarantieNach15Jahren)
                    {
                        txtGen.setTxCTextIfExists("<varWertentwickung" + varWeg + ">", getWertentwicklung(kunde, false).ProzentWertN1());
                    }
                    else
                    {
                        txtGen.setTxCTextIfExists("<varWertentwickung" + varWeg + ">", getWertentwicklung(kunde, true).ProzentWertN1());
                    }
                break;
                case Rententyp.Rentenversicherung:
                    switch (weg.getProduktVariante())
                    { 
                        // Both guarantee variants share this block.
                        case ProduktVariante.FondsgebundeneRenteGarantieNach30Jahren: 
                        case ProduktVariante.FondsgebundeneRenteGarantieNach15Jahren:
                            {
                                decimal wert = getWertentwicklung(kunde, false);
                                txtGen.setTxCTextIfExists("<varWertentwickung" + varWeg + ">", wert.ProzentWertN1());
                            }
                        break;
                           
                           
                        case ProduktVariante.FondsgebundeneRenteIndexpartizipation:
                            {
                                decimal wert = getWertentwicklung(kunde, false);
                                // An exact rate of 0.01 is raised to 0.02 for index participation
                                // before formatting; any other rate is printed unchanged.
                                if (wert == 0.01M)
                                {
                                    wert = 0.02M;
                                }
                            
                                    
                                txtGen.setTxCTextIfExists("<varWertentwickung" + varWeg + ">", wert.ProzentWertN1());
                            }
                        break;

                        // Rentenversicherung variants not listed here set no growth placeholder.
                        case ProduktVariante.FondsgebundeneRenteMitBonus:
                            txtGen.setTxCTextIfExists("<varWertentwickung" + varWeg + ">", getWertentwicklung(kunde, true).ProzentWertN1());
                        break;
                    }


                break;
                // Three pension types share this logic. Rententyp values not handled by this
                // switch set no growth placeholder.
                case Rententyp.Basisrente:
                case Rententyp.Indexrente:
                case Rententyp.Arav_Indexrente:
                    if (weg.getProduktVariante() == ProduktVariante.FondsgebundeneRenteGarantieNach15Jahren)
                    {
                        txtGen.setTxCTextIfExists("<varWertentwickung" + varWeg + ">", getWertentwicklung(kunde, false).ProzentWertN1());
                    }
                    else
                    {
                        txtGen.setTxCTextIfExists("<varWertentwickung" + varWeg + ">", getWertentwicklung(kunde, true).ProzentWertN1());
                    }
                break;
            }

            // The FENTATIA product block is hidden when the route has no FENTATIA fund, whatever
            // the type and variant above.
            txtGen.hideTxCTextConditional("<varFENTATIAProdukt" + varWeg + "AnzeigeStart>", "<varFENTATIAProdukt" + varWeg + "AnzeigeEnde>", !weg.FENTATIAFondsVorhanden);
        }

        /// <summary>
        /// Returns the scenario's general growth rate when the scenario implements
        /// IWertentwicklung, otherwise the fixed 0.06.
        /// </summary>
        private static decimal getWertentwicklung(Kunde kunde, bool isGRP)
        {
            if (kunde.getSzenario() is IWertentwicklung)
            { 
                IWertentwicklung szenario = (IWertentwicklung)kunde.getSzenario();
                return szenario.getWertentwicklung().getWertentwicklungAllgemein();
            }
            else
                return 0.06M;
        }
    }
}
