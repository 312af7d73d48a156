/*
 * Computes occupational pension (BAV) figures plus a GNB calculation for an employee. A customer
 * is created from the input and its scenario produces BAV results for three variants. Without
 * printAngebot, all three results fill the three proposal outputs. With printAngebot, only the
 * variant chosen by VorgabeAngebot fills the offer output. Each filled output then passes its
 * product contribution into ErmittleGNB, and the customer's events are deregistered before the
 * output is returned.
 */
using EvnoTo.VALNENO.Model.Szenariodaten;
using EvnoTo.VALNENO.Service.Output;
using EvnoTo.Common;
using EvnoTo.Model.SzenarioDaten.BAVGR;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Output;
using Tool_Core.VALNENO.Model.Types;

namespace EvnoTo.VALNENO.Service
{
    public class VALNENOServiceVALBEREL
    {
        public IOutputBAVKMCLE Calculate(
            MitarbeiterVALBEREL input,
            Rententyp rententyp,
            Partsurrender partsurrenderGNB,
            double wertentwicklungGNB,
            bool printAngebot,
            BriroBex.Common.OfferParameter offerParameter,
            bool berechneOBVARA = true, decimal sparleistung = 0)
        {
            OutputBAVKMCLE output = new OutputBAVKMCLE();
            Common_Core.Model.Kundendaten.Kunde kunde = Tool_Core.VALNENO.Model.Szenariodaten.VALNENOSzenario.createKunde(input, rententyp, false);

            // This is an explicit cast, so a scenario of any other type throws an
            // InvalidCastException.
            BAVGRSzenarioCL szenario = (BAVGRSzenarioCL)kunde.getSzenario();

            // All three variants are calculated up front, even in the offer branch where only one
            // is used.
            IOutputBAV outputBAVDir1 = szenario.berechneBAV(kunde, VIPA.VIPA0, 1);
            IOutputBAV outputBAVDir2 = szenario.berechneBAV(kunde, VIPA.VIPA0, 2);
            IOutputBAV outputBAVDir3 = szenario.berechneBAV(kunde, VIPA.VIPA0, 3);

            // Each output follows the same order: copy the BAV figures, then override the
            // contribution when sparleistung is nonzero, then run GNB. GNB reads
            // getProduktbeitrag, so the override must come first. If berechneOBVARA is false, the
            // contribution comes only from sparleistung or whatever the output already holds.
            if (printAngebot == false)
            {
                if (berechneOBVARA)
                    fillOutput(outputBAVDir1, output.getOutputV1());
                if (sparleistung != 0)
                    output.getOutputV1().setProduktbeitrag(sparleistung);
                calculateSingleVorschlag(input, rententyp, partsurrenderGNB, output.getOutputV1(),wertentwicklungGNB, offerParameter);

                if (berechneOBVARA)
                    fillOutput(outputBAVDir2, output.getOutputV2());
                if (sparleistung != 0)
                    output.getOutputV2().setProduktbeitrag(sparleistung);
                calculateSingleVorschlag(input, rententyp, partsurrenderGNB, output.getOutputV2(),wertentwicklungGNB, offerParameter);

                if (berechneOBVARA)
                    fillOutput(outputBAVDir3, output.getOutputV3());
                if (sparleistung != 0)
                    output.getOutputV3().setProduktbeitrag(sparleistung);
                calculateSingleVorschlag(input, rententyp, partsurrenderGNB, output.getOutputV3(),wertentwicklungGNB, offerParameter);
                
            }
            else
            {
                if (berechneOBVARA)
                {
                    // VORGABE120 maps to variant 1, VORGABE180 to variant 2 and VORGABE240 to
                    // variant 3. Any other value leaves the offer output without BAV figures.
                    switch (input.getVorgabeAngebot())
                    {
                        case VorgabeAngebote.VORGABE120:
                            fillOutput(outputBAVDir1, output.getOutputAngebot()); break;
                        case VorgabeAngebote.VORGABE180:
                            fillOutput(outputBAVDir2, output.getOutputAngebot()); break;
                        case VorgabeAngebote.VORGABE240:
                            fillOutput(outputBAVDir3, output.getOutputAngebot()); break;
                    }
                }
                if (sparleistung != 0)
                    output.getOutputAngebot().setProduktbeitrag(sparleistung);
                calculateSingleVorschlag(input, rententyp, partsurrenderGNB, output.getOutputAngebot(),wertentwicklungGNB, offerParameter);               
            }

            // Events are detached only after every calculation on the customer has finished.
            Tool_Core.VALNENO.Model.Szenariodaten.VALNENOSzenario.deregisterEvents(kunde);

            return output;
        }

        /// <summary>
        /// Employer and employee contributions come from the after-conversion part of the BAV
        /// result, while the other figures come from its top level.
        /// </summary>
        private void fillOutput(IOutputBAV outputBav, IOutputVALNENODatenVALBEREL outputValneno)
        {
            outputValneno.setBAVBeitragAG(outputBav.getOutputBAV_NachUmwandlung().getBAVBeitragAG());
            outputValneno.getBAVBeitragAN(outputBav.getOutputBAV_NachUmwandlung().getBAVBeitragAN());
            outputValneno.setNettoaufwand(outputBav.getNettoaufwand());
            outputValneno.setSVErsparnis(outputBav.getSVErsparnis());
            outputValneno.setProduktbeitrag(outputBav.getProduktbeitrag());
            outputValneno.setSteuerersparnis(outputBav.getSteuerErsparnis());
            outputValneno.setVLUmwandlungBeitragAN(outputBav.getVLUmwandlungBeitragAN());
            outputValneno.setWirkungsgradBAV(outputBav.getWirkungsgradBAV());
        }

        private void calculateSingleVorschlag(MitarbeiterVALBEREL input, Rententyp rententyp, Partsurrender partsurrenderGNB, IOutputVALNENODatenVALBEREL outputValneno, double wertentwicklungGNB, BriroBex.Common.OfferParameter offerParameter)
        {
            // The output's current product contribution becomes the contribution for GNB, and
            // results are written back into the same output.
            ErmittleGNB.Calculate(input, rententyp, outputValneno.getProduktbeitrag(), partsurrenderGNB, outputValneno, wertentwicklungGNB, offerParameter);
        }

        /// <summary>
        /// Returns true only when the value is GARANTIE_ZINS_PLUS_2_0, and a null value gives
        /// false.
        /// </summary>
        protected bool isGRP(ProduktVariante? produktVariante)
        {
            if (produktVariante == ProduktVariante.GARANTIE_ZINS_PLUS_2_0 && produktVariante != null)
                return true;
            return false;
        }
    }
}
