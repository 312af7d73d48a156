/*
 * Obtains figures for the retirement provision gap from a VersorgungslueckeService. Each full
 * overload either builds the service from a new InputVersorgungsluecke over customer, pension
 * type, dynamisation and product variant, or reuses a service passed in. The shorter overloads
 * forward null for the optional arguments. All methods are virtual, so subclasses can replace the
 * lookup.
 */
using Common_Core.Model.Adapter.Versorgungsluecke;
using Common_Core.Model.Adapter.Versorgungsluecke.Input;
using Common_Core.Model.Kundendaten;
using ZaldeNor.Versorgungsluecke.Input;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Util;
namespace Common_Core.Util
{
	public class NoetigeSparrateUtil
	{
		/// <summary>
		/// Ermittelt den nötigen Kapitalbedarf der Altersversorgungslücke.
		/// </summary>
		/// <param name="rententyp">Rententyp</param>
		/// <param name="kunde">der zu verwendende Kunde</param>
		/// <param name="dynamisierung">die Dynamisierung</param>
		/// <param name="produktVariante">die ProduktVariante</param>
		/// <returns>Die zusammengesetzten Informationen als KeyValuePairJN</returns>
		public virtual KeyValuePairJN<decimal, object> getNoetigerKapitalbedarfAltersversorgungsLuecke(Rententyp rententyp, Kunde kunde, decimal dynamisierung, ProduktVariante produktVariante)
		{
			return getNoetigerKapitalbedarfAltersversorgungsLuecke(rententyp, kunde, dynamisierung, produktVariante, null);
		}
		/// <summary>
		/// Ermittelt den nötigen Kapitalbedarf der Altersversorgungslücke.
		/// </summary>
		/// <param name="rententyp">Rententyp</param>
		/// <param name="kunde">der zu verwendende Kunde</param>
		/// <param name="dynamisierung">die Dynamisierung</param>
		/// <param name="produktVariante">die ProduktVariante</param>
		/// <param name="versorgungslueckeService1">der ggfs. bereits initialsierte Versorgungslueckeservice</param>
		/// <returns>Die zusammengesetzten Informationen als KeyValuePairJN</returns>
		public virtual KeyValuePairJN<decimal, object> getNoetigerKapitalbedarfAltersversorgungsLuecke(Rententyp rententyp, Kunde kunde, decimal dynamisierung, ProduktVariante produktVariante, VersorgungslueckeService versorgungslueckeService1)
		{
			VersorgungslueckeService versorgungslueckeService = null;
			// When a service is passed in, rententyp, kunde, dynamisierung and produktVariante are
			// not used, and the result comes wholly from that service.
			if (versorgungslueckeService1 == null)
			{
				IInputVersorgungsluecke input = new InputVersorgungsluecke(kunde, rententyp, dynamisierung, produktVariante);
				versorgungslueckeService = new VersorgungslueckeService(input);
			}
			else
			{
				versorgungslueckeService = versorgungslueckeService1;
			}
			// Only the key carries the capital requirement; the value is always null, and the
			// amount is returned unrounded.
			return (new KeyValuePairJN<decimal, object>(versorgungslueckeService.getOutputVersorgungsluecke().getNoetigerKapitalbedarfAltersversorgungsLuecke(), null));
		}

		public virtual decimal getNoetigeSparrate(Rententyp rententyp, Kunde kunde, decimal dynamisierung, ProduktVariante produktVariante)
		{
			// Passes null for both the service and the extra parameter, so a new service is built
			// from the arguments.
			return getNoetigeSparrate(rententyp, kunde, dynamisierung, produktVariante, null, null);
		}

		public virtual decimal getNoetigeSparrate(Rententyp rententyp, Kunde kunde, decimal dynamisierung, ProduktVariante produktVariante, VersorgungslueckeService versorgungslueckeService)
		{
			return getNoetigeSparrate(rententyp, kunde, dynamisierung, produktVariante, versorgungslueckeService, null);
		}
		public virtual decimal getNoetigeSparrate(Rententyp rententyp, Kunde kunde, decimal dynamisierung, ProduktVariante produktVariante, VersorgungslueckeService versorgungslueckeService1, object variableParameter)
		{
			VersorgungslueckeService versorgungslueckeService = null;
			// Same choice as in the capital-requirement method: a service that is passed in takes
			// precedence over the other arguments.
			if (versorgungslueckeService1 == null)
			{
				IInputVersorgungsluecke input = new InputVersorgungsluecke(kunde, rententyp, dynamisierung, produktVariante);
				versorgungslueckeService = new VersorgungslueckeService(input);
			}
			else
			{
				versorgungslueckeService = versorgungslueckeService1;
			}
            // Unlike the capital requirement, the savings rate is rounded with
            // MathUtilsJN.roundDefault.
            return MathUtilsJN.roundDefault(versorgungslueckeService.getOutputVersorgungsluecke().getNoetigeSparrateAltersversorgungsLuecke());
		}
	}
}
