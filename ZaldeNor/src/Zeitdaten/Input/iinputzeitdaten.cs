/*
 * Read-only timing inputs: two DateTimeJN start dates, plus SetzungAnsparjahre and Zahlungsweise
 * settings.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Zeitdaten.Input
{

    public interface IInputZeitdaten{

		SetzungAnsparjahre getSetzungAnsparjahre();

		DateTimeJN getAuszahlungsBeginndatum();

		DateTimeJN getBeitragsBeginndatum();

		Zahlungsweise getZahlungsweise();
	}
}
