/*
 * Computes the benefits of a company pension for a given product premium. Calculate creates a new
 * result and copies the net cost and premium into it. It then hands the result to a
 * product-specific calculator that fills in amounts or error text. isGRP always returns false, so
 * the ErmittleGNB path is taken for every input and ErmittleGRP is not reached from here.
 */
using Common_Base.Config;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;
using BriroBex.Common;
using EvnoTo.Service.Output;
using EvnoTo.Service.Input;

namespace EvnoTo.Service
{
    public class BAVServiceLeistung 
    {
        ///<summary>
        /// Ermittelt die Leistung für den eingegebenen Produktbeitrag.
        /// </summary>
        ///<returns>Das Ergebnis der Berechnung.</returns>
        public IOutputBAVLeistung Calculate(IInputBAVLeistung input, OfferParameter offerParameter)
        {
            // The result starts with the input's net cost and premium, so these are present even
            // if the calculation later yields only zeros and an error text.
            OutputBAVLeistung outputLeistung = new OutputBAVLeistung();
            outputLeistung.setNettoaufwand(input.getNettoaufwand());
            outputLeistung.setProduktbeitrag(input.getProduktbeitrag());

            calculateSingleVorschlag(input, offerParameter, outputLeistung);

            return outputLeistung;
        }

       private void calculateSingleVorschlag(IInputBAVLeistung input, OfferParameter offerParameter, IOutputBAVLeistung outputBav)
       {
           if (isGRP(input.getProduktVariante()))
           {
               ErmittleGRP.Calculate(input, offerParameter, outputBav);
           }
           else
           {
               ErmittleGNB.Calculate(input, offerParameter, outputBav);
           }
       }

       protected bool isGRP(ProduktVariante? produktVariante)
       {
           // Ignores the variant it is given, so calculateSingleVorschlag always takes the
           // ErmittleGNB branch.
           return false;
       }
	}
}
