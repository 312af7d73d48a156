/*
 * Calculates the three preset BAV variants for one employee and copies selected figures into an
 * OutputVALNENO. Calculate builds a Kunde from the employee and runs variants 1 to 3 through its
 * BAVGRSzenario2. It then fills either all three variant slots or, when printing, only the offer
 * slot chosen by the employee's VorgabeAngebote, and finally deregisters the Kunde's events.
 * fillOutput does the copying field by field.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Kundendaten;
using System;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Types;
using Tool_Core.VALNENO.Service.Input;
using Tool_Core.VALNENO.Service.Output;

namespace Tool_Core.VALNENO.Service
{
	public class VALNENOService
	{
		public IOutputVALNENO Calculate(Mitarbeiter input, Rententyp rententyp, Boolean printAngebot)
		{
			OutputVALNENO output = new OutputVALNENO();

			Kunde kunde = VALNENOSzenario.createKunde(input, rententyp, false);
			// The cast throws InvalidCastException if the Kunde's scenario is not a
			// BAVGRSzenario2.
			BAVGRSzenario2 szenario = (BAVGRSzenario2)kunde.getSzenario();

			// All three variants are calculated even when printAngebot is set and only one of them
			// is used.
			IOutputBAV outputV1 = szenario.berechneBAV(kunde, VIPA.VORGABE, 1, null, false);
			IOutputBAV outputV2 = szenario.berechneBAV(kunde, VIPA.VORGABE, 2, null, false);
			IOutputBAV outputV3 = szenario.berechneBAV(kunde, VIPA.VORGABE, 3, null, false);

			if (!printAngebot)
			{
				fillOutput(outputV1, output.getOutputV1());
				fillOutput(outputV2, output.getOutputV2());
				fillOutput(outputV3, output.getOutputV3());
			}
			else
			{
				// There is no default case, so a VorgabeAngebote value other than the three
				// proposals leaves the offer slot unfilled.
				switch (input.getVorgabeAngebot()) 
				{
					case VorgabeAngebote.VORSCHLAG1:
						this.fillOutput(outputV1, output.getOutputAngebot());
						break;
					case VorgabeAngebote.VORSCHLAG2:
						this.fillOutput(outputV2, output.getOutputAngebot());
						break;
					case VorgabeAngebote.VORSCHLAG3:
						this.fillOutput(outputV3, output.getOutputAngebot());
						break;
				}
			}

			// Called on the same Kunde that createKunde returned, once every result has been
			// copied out.
			VALNENOSzenario.deregisterEvents(kunde);
			return output;
		}

		private void fillOutput(IOutputBAV outputBav, IOutputVALNENODaten outputValneno)
		{
			// The employer and employee contribution amounts come from the sub-output after
			// conversion, while the remaining figures are read from outputBav itself.
			outputValneno.setBAVBeitragAG(outputBav.getOutputBAV_NachUmwandlung().getBAVBeitragAG());
			outputValneno.getBAVBeitragAN(outputBav.getOutputBAV_NachUmwandlung().getBAVBeitragAN());
			outputValneno.setNettoaufwand(outputBav.getNettoaufwand());
			outputValneno.setSVErsparnis(outputBav.getSVErsparnis());
			outputValneno.setProduktbeitrag(outputBav.getProduktbeitrag());
			outputValneno.setSteuerersparnis(outputBav.getSteuerErsparnis());			
			outputValneno.setVLUmwandlungBeitragAN(outputBav.getVLUmwandlungBeitragAN());
			outputValneno.setWirkungsgradBAV(outputBav.getWirkungsgradBAV());
		}

	}
}
