using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.Calc_SteuerpflichtLV.Input
{
	/**
	 * Input um Berechnungen im Zusammenhang mit steuerpflichtigen LVUs zu ermöglichen.
	 * 
	 * Der Output in Form von <code>OutputSteuerpflichtLV</code> enthält die Laufzeit bis zur Auszahlung, steuerpflichtiges und
	 * steuerfreies Kapital, den relevanten Steuersatz und die Ablaufleistung nach Steuern.
	 * 
	 * Eingaben:
	 * 	beitrag: Eine Liste von Holdern für Beiträge.
	 * 	ablaufleistung: Kapitalauszahlung
	 * 	geburtsdatum: Geburtsdatum als DateTimeJN
	 * 	startJahr: Startjahr als DateTimeJN
	 * 	auszahlungsJahr: Auszahlungsjahr als DateTimeJN
	 * 	steuersatz: Steuersatz
	 * 	abschlagSteuersatz: Steuersatz mit Abschlag
	 * 	satzTeilfreistellung: Satz der Teilfreistellung für den steuerpflichtigen Anteil des Ertrages.
	 * 
	 */
	public class InputSteuerpflichtLV
	{
		/// <summary>
		/// Never null after construction, since the constructor installs an empty list; an empty
		/// list yields contribution sum zero.
		/// </summary>
		private IListJN<BetragDatum> beitrag;
		/// <summary>
		/// Only the year part of these dates is used by the calculator, so day and month do not
		/// matter.
		/// </summary>
		private DateTimeJN startJahr = new DateTimeJN();
		private DateTimeJN auszahlungsJahr = new DateTimeJN();
		/// <summary>
		/// Compared with the contribution sum to get earnings; a value of zero or below disables
		/// the tax deduction ratio.
		/// </summary>
		private decimal ablaufleistung;
		private DateTimeJN geburtsdatum = new DateTimeJN();

		/// <summary>
		/// Applied when half of the earnings are taxable.
		/// </summary>
		private decimal steuersatz;
		/// <summary>
		/// Applied when the full earnings are taxable.
		/// </summary>
		private decimal abschlagSteuersatz;
		/// <summary>
		/// Fraction of the earnings exempt as partial exemption, e.g. 0.15; result is rounded to
		/// cents.
		/// </summary>
		private decimal satzTeilfreistellung;

		public InputSteuerpflichtLV()
		{
			// Setting null later makes the contribution sum throw.
			this.setBeitrag(new ListJN<BetragDatum>());
		}

		public void setBeitrag(IListJN<BetragDatum> value)
		{
			this.beitrag = value;
		}

		public IListJN<BetragDatum> getBeitrag()
		{
			return beitrag;
		}

		public void setStartJahr(DateTimeJN value)
		{
			this.startJahr = value;
		}

		public DateTimeJN getStartJahr()
		{
			return startJahr;
		}

		public void setAuszahlungsJahr(DateTimeJN value)
		{
			this.auszahlungsJahr = value;
		}

		public DateTimeJN getAuszahlungsJahr()
		{
			return auszahlungsJahr;
		}

		public void setAblaufleistung(decimal value)
		{
			this.ablaufleistung = value;
		}

		public decimal getAblaufleistung()
		{
			return ablaufleistung;
		}

		public void setGeburtsdatum(DateTimeJN value)
		{
			this.geburtsdatum = value;
		}

		public DateTimeJN getGeburtsdatum()
		{
			return geburtsdatum;
		}

		public void setSteuersatz(decimal value)
		{
			this.steuersatz = value;
		}

		public decimal getSteuersatz()
		{
			return steuersatz;
		}

		public void setAbschlagSteuersatz(decimal value)
		{
			this.abschlagSteuersatz = value;
		}

		public decimal getAbschlagSteuersatz()
		{
			return abschlagSteuersatz;
		}

		public void setSatzTeilfreistellung(decimal value)
		{
			this.satzTeilfreistellung = value;
		}

		public decimal getSatzTeilfreistellung()
		{
			return satzTeilfreistellung;
		}
	}
}
