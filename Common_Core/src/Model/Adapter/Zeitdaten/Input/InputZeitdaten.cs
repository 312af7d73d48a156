/*
 * Immutable holder for the inputs of the time-data calculation: contribution start, payout start,
 * savings-year setting and payment frequency. The getters return these values unchanged.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.Zeitdaten.Input
{
	public class InputZeitdaten : ZaldeNor.Zeitdaten.Input.IInputZeitdaten
	{
		private readonly DateTimeJN auszahlungsBeginndatum;
		private readonly DateTimeJN beitragsbeginn;
		private readonly SetzungAnsparjahre setzungAnsparjahre;
		private readonly Zahlungsweise zahlungsweise;

		/// <summary>
		/// Contribution start comes first and payout start second; both are DateTimeJN, so swapped
		/// arguments compile without error.
		/// </summary>
		public InputZeitdaten(DateTimeJN beitragsbeginn, DateTimeJN auszahlungsBeginndatum,
			SetzungAnsparjahre setzungAnsparjahre, Zahlungsweise zahlungsweise)
		{
			this.beitragsbeginn = beitragsbeginn;
			this.auszahlungsBeginndatum = auszahlungsBeginndatum;
			this.setzungAnsparjahre = setzungAnsparjahre;
			this.zahlungsweise = zahlungsweise;
		}

		public SetzungAnsparjahre getSetzungAnsparjahre()
		{
			return setzungAnsparjahre;
		}

		public DateTimeJN getAuszahlungsBeginndatum()
		{
			return auszahlungsBeginndatum;
		}

		public DateTimeJN getBeitragsBeginndatum()
		{
			return beitragsbeginn;
		}

		public Zahlungsweise getZahlungsweise()
		{
			return zahlungsweise;
		}
	}
}
