using System;
using ZaldeNor.Calc_SteuerpflichtLV.Input;
using ZaldeNor.Calc_SteuerpflichtLV.Output;
using EvraRia.Util;

namespace ZaldeNor.Calc_SteuerpflichtLV
{
	/**
	 * Dieser Rechner dient der Berechnung der Steuerfaktoren für steuerpflichtige LVUs.
	 * 
	 * Voraussetzungen: Leistungsfall zum erwarteten Ablaufdatum. Es muss mindestens ein Beitrag vorliegen.
	 * Der Output enthält die Laufzeit bis zur Auszahlung, steuerpflichtiges und steuerfreies Kapital, den
	 * relevanten Steuersatz und die Ablaufleistung nach Steuern.
	 */
	public class RechnerSteuerpflichtLV
	{
		/** Input */
		[ThreadStatic]
		private static InputSteuerpflichtLV input;
		/** Output */
		[ThreadStatic]
		private static OutputSteuerpflichtLV output;

		/** 
		 * Erstellt einen neuen @c OutputSteuerpflichtLV anhand des angegebenen @c InputSteuerpflichtLV.
		 * @param input1 @c InputSteuerpflichtLV als Input
		 * @return @c OutputSteuerpflichtLV mit Outputs
		 */
		public static OutputSteuerpflichtLV berechneSteuerpflichtLV(InputSteuerpflichtLV input1)
		{
			// Input and output are held in thread-static fields, so each thread works on its own
			// pair.
			input = input1;
			output = new OutputSteuerpflichtLV();
			// The order matters: each later step reads values already stored in the output, e.g.
			// the taxable share needs age and term.
			output.setAlterBeiAuszahlung(getAlterBeiAuszahlung());
			output.setLaufzeitBisAuszahlung(getLaufzeitBisAuszahlung());
			output.setSteuerpflichtigerAnteil(getSteuerpflichtigerAnteil());
			output.setRelevanterSteuersatz(getRelevanterSteuersatz());
			output.setRelevanterSteuersatzEntsprichtAbgeltungsteuersatz(isRelevanterSteuersatzEntsprichtAbgeltungsteuersatz());
			output.setSummeBeitraege(getSummeBeitraege());
			output.setSummeErtraege(getSummeErtraege());
			output.setTeilfreistellung(getTeilfreistellung());
			output.setSteuerpflichtigerErtrag(getSteuerpflichtigerErtrag());
			output.setSteuerfreierErtrag(getSteuerfreierErtrag());
			output.setSteuerfreierErtragNachTeilfreistellung(getSteuerfreierErtragNachTeilfreistellung());
			output.setSteuerHoehe(getSteuerHoehe());
			output.setSteuerAbschlag(getSteuerAbschlag());
			output.setAblaufleistungNachSteuern(getAblaufleistungNachSteuern());
			return output;
		}

		/** 
		 * Bestimmt das Alter bei Auszahlung für den kapitalleistungsrelevanten Steuersatz.
		 * @return Das Alter bei Auszahlung als @c int.
		 */
		private static int getAlterBeiAuszahlung()
		{
			// Example: payout 2030, birth 1968 gives 62, even if the birthday falls late in 2030.
			return input.getAuszahlungsJahr().getYear() - input.getGeburtsdatum().getYear();
		}

		/** 
		 * Bestimmt die Laufzeit bis zur Kapitalauszahlung für den kapitalleistungsrelevanten Steuersatz.
		 * @return Die Laufzeit bis zur Kapitalauszahlung als @c int.
		 */
		private static int getLaufzeitBisAuszahlung()
		{
			return input.getAuszahlungsJahr().getYear() - input.getStartJahr().getYear();
		}

		/** 
		 * Bestimmt den Anteil der Ablaufleistung, der dem steuerlichen Satz unterliegt.
		 * @return Der steuerpflichtige Anteil als @c decimal.
		 */
		private static decimal getSteuerpflichtigerAnteil()
		{
			//LVs vor 2005
			if (input.getStartJahr().getYear() < 2005)
			{
				// Contracts started before 2005 with at least 12 years of term are fully exempt;
				// otherwise fully taxable.
				if (output.getLaufzeitBisAuszahlung() >= 12)
				{
					return 0;
				}
				return 1.0m;
			}

			//LVs ab 2005
			if (output.getAlterBeiAuszahlung() >= 62 && output.getLaufzeitBisAuszahlung() >= 12)
			{
				return 0.5m;
			}
			return 1.0m;
		}

		/** 
		 * Bestimmt den für den kapitalleistungsanteil relevanten Steuersatz.
		 * @return Der relevante Steuersatz als @c decimal.
		 */
		private static decimal getRelevanterSteuersatz()
		{
			if (output.getSteuerpflichtigerAnteil() == 0)
			{
				return 0;
			}
			if (output.getSteuerpflichtigerAnteil() == 0.5m)
			{
				return input.getSteuersatz();
			}
			return input.getAbschlagSteuersatz();
		}

		/** 
		 * Stellt fest, ob der relevante Steuersatz dem Steuersatz mit Abschlag (Abgeltungsteuersatz) entspricht.
		 * 
		 * @return True, falls der gesamte Ertrag steuerpflichtig ist, ansonsten false.
		 */
		private static bool isRelevanterSteuersatzEntsprichtAbgeltungsteuersatz()
		{
			if (output.getSteuerpflichtigerAnteil() == 0)
			{
				return false;
			}
			if (output.getSteuerpflichtigerAnteil() == 0.5m)
			{
				return false;
			}
			return true;
		}

		/** 
		 * Bestimmt die Summe aller Beiträge über alle Beitragszeiten.
		 * @return Die Summe aller Beiträge über alle Beitragszeiten als @c decimal.
		 */
		private static decimal getSummeBeitraege()
		{
			decimal summeBeitraege = 0;
			foreach (var beitrag in input.getBeitrag())
			{
				summeBeitraege += beitrag.getBetragswert();
			}
			return summeBeitraege;
		}

		/** 
		 * Bestimmt alle Erträge eines LVUs als Differenz aus Ablaufleistung und Summe der Beiträge.
		 * 
		 * @return Die Summe aller Erträge als @c decimal.
		 */
		private static decimal getSummeErtraege()
		{
			return input.getAblaufleistung() - output.getSummeBeitraege();
		}

		/** 
		 * Bestimmt die Teilfreistellung des LV.
		 * 
		 * @return Die Teilfreistellung als @c decimal.
		 */
		private static decimal getTeilfreistellung()
		{
			return MathUtilsJN.round(output.getSummeErtraege() * input.getSatzTeilfreistellung(), 2);
		}

		/** 
		 * Bestimmt den Ertrag des steuerpflichtigen Anteils.
		 * 
		 * @return Der steuerpflichtige Ertrag als @c decimal.
		 */
		private static decimal getSteuerpflichtigerErtrag()
		{
			// Negative earnings are clamped to zero before applying the share, so no negative tax
			// arises.
			var ertrag = Math.Max(output.getSummeErtraege() - output.getTeilfreistellung(), 0);
			// Example: earnings 10,000, exemption 1,500, share 0.5 gives 4,250.
			return Math.Floor(ertrag * output.getSteuerpflichtigerAnteil());
		}

		/** 
		 * Bestimmt den Ertrag des steuerfreien Anteils.
		 * 
		 * @return Der steuerfreie Ertrag als @c decimal.
		 */
		private static decimal getSteuerfreierErtrag()
		{
			return output.getSummeErtraege() - output.getSteuerpflichtigerErtrag();
		}

		/** 
		 * Bestimmt den Ertrag nach Teilfreistellung, anteilig gemaess steuerpflichtigem Anteil.
		 * 
		 * @return Den Ertrag nach Teilfreistellung als @c decimal.
		 */
		private static decimal getSteuerfreierErtragNachTeilfreistellung()
		{
			var ertrag = Math.Max(output.getSummeErtraege() - output.getTeilfreistellung(), 0);
			return ertrag * output.getSteuerpflichtigerAnteil();
		}

		/** 
		 * Bestimmt die Steuerhöhe der Kapitalauszahlung.
		 * 
		 * @return Die Steuerhöhe als @c decimal.
		 */
		private static decimal getSteuerHoehe()
		{
			if (output.isRelevanterSteuersatzEntsprichtAbgeltungsteuersatz())
			{
				// Full taxation uses default rounding; the half-share case below floors to whole
				// units.
				return MathUtilsJN.roundDefault(Math.Max(output.getSteuerpflichtigerErtrag() * output.getRelevanterSteuersatz(), 0));
			}
			return Math.Floor(Math.Max(output.getSteuerpflichtigerErtrag() * output.getRelevanterSteuersatz(), 0));
		}

		/** 
		 * Bestimmt den Steuerabschlag als Steuerhöhe geteilt durch Ablaufleistung, gerundet.
		 * 
		 * @return Der Steuerabschlag als @c decimal.
		 */
		private static decimal getSteuerAbschlag()
		{
			if (input.getAblaufleistung() > 0)
			{
				// Example: tax 1,000 on payout 40,000 gives 0.0250.
				return MathUtilsJN.round(output.getSteuerHoehe() / input.getAblaufleistung(), 4);
			}

			return 0;
		}

		/** 
		 * Bestimmt die Ablaufleistung nach Steuern.
		 * 
		 * @return Die Ablaufleistung nach Steuern als @c decimal.
		 */
		private static decimal getAblaufleistungNachSteuern()
		{
			// Tax is never negative, so the net payout never exceeds the gross payout.
			return input.getAblaufleistung() - output.getSteuerHoehe();
		}
	}
}
