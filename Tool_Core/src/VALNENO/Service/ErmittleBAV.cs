/*
 * Static helpers for the employee BAV calculation: one runs a full BAVService on an InputVALNENO
 * built from the employee, and the others derive an exact age and a pension start date aligned to
 * the first of a month.
 */
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.BAV;
using Common_Core.Model.Adapter.BAV.Output;
using EvraRia.Util;
using Tool_Core.VALNENO.Model.Interfaces;
using Tool_Core.VALNENO.Service.Input;

namespace Tool_Core.VALNENO.Service
{
	public class ErmittleBAV
	{
		public static IOutputBAV CalculateBAV(IMitarbeiter mitarbeiter, BerechnungsTarget berechnungsTarget, Common_Base_Calc.Types.Enums.Rententyp rententyp)
		{
			InputVALNENO inputValneno = new InputVALNENO(mitarbeiter, rententyp, berechnungsTarget);

			// A new InputVALNENO and BAVService are built on every call, and the result is read
			// straight from that service.
			BAVService sut = new BAVService(inputValneno, false);
			return sut.getOutputBAV();
		}

		public static int getAlterExakt(IMitarbeiter inputValneno)
		{
			// Versicherungsbeginn is passed first and Geburtsdatum second, so this order must
			// match determineAlterExakt.
			return DateUtil.determineAlterExakt(
					inputValneno.getVersicherungsbeginn(),
					inputValneno.getGeburtsdatum());
		}

		public static DateTimeJN getRentenbeginnDatum(DateTimeJN geburtsdatum, int rentenbeginnAlter)
		{
			DateTimeJN rentenbeginn = geburtsdatum.addYears(rentenbeginnAlter);
			DateTimeJN rentenbeginnDatum = new DateTimeJN(rentenbeginn.getYear(), rentenbeginn.getMonth(), 1);

			// Any day after the first moves the start to the next month: a birthday on the 15th
			// with age 67 gives the 1st of the following month 67 years later, while a birthday on
			// the 1st keeps that month.
			if (rentenbeginn.getDay() > 1)
				rentenbeginnDatum = rentenbeginnDatum.addMonths(1);

			return rentenbeginnDatum;
		}
	}
}
