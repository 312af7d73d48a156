/*
 * Holds timing results as setter and getter pairs: one DateTimeJN date and five int counts or
 * years. The calculation writes them and callers read them back.
 */
using EvraRia.Util;

namespace ZaldeNor.Zeitdaten.Output
{

	public interface IOutputZeitdaten
    {
		void setStartdatumAnsparphaseEndjahr(DateTimeJN startdatumAnsparphaseEndjahr1);

		DateTimeJN getStartdatumAnsparphaseEndjahr();

		void setAnzahlJahreAnsparphase(int anzahlJahreAnsparphase1);

		int getAnzahlJahreAnsparphase();

		/// <summary>
		/// This has the same name as an int input getter in IInputVersorgungsluecke.
		/// </summary>
		void setAnzahlZahlungenEndjahr(int anzahlZahlungenEndjahr1);

		int getAnzahlZahlungenEndjahr();

		void setAnzahlGanzeJahreAnsparphase(int anzahlGanzeJahreAnsparphase1);

		int getAnzahlGanzeJahreAnsparphase();

		void setErstesVollesJahreAnsparphase(int erstesVollesJahreAnsparphase);

		int getErstesVollesJahreAnsparphase();

		void setAnzahlZahlungenStartjahr(int anzahlZahlungenStartjahr);

		int getAnzahlZahlungenStartjahr();
	}
}
