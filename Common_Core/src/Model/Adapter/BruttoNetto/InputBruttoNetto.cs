using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
namespace Common_Core.Model.Adapter.BruttoNetto
{
	using Bundesland = Common_Base_Calc.Types.Enums.Bundesland;
	using Berufsgruppe = Common_Base_Calc.Types.Enums.Berufsgruppe;
	using Krankenversicherung = Common_Base_Calc.Types.Enums.Krankenversicherung;
	using Lohnsteuerklasse = Common_Base_Calc.Types.Enums.Lohnsteuerklasse;
	using Pflichtversorgung = Common_Base_Calc.Types.Enums.Pflichtversorgung;
	using Zahlungsweise = Common_Base_Calc.Types.Enums.Zahlungsweise;


	/// <summary>
	/// Immutable bundle of the user's inputs for one gross-to-net run. Every field except faktor is
	/// set once in the constructor and only read afterwards.
	/// </summary>
	public class InputBruttoNetto : IInputBruttoNetto
	{
		private readonly decimal beitragKVPV;
		private readonly DateTimeJN berechnungsdatum;
		private readonly BerechnungsOptionBruttoNetto berechnungsOptionBruttoNetto;
		private readonly Berufsgruppe berufsgruppe;
		private readonly decimal bruttoeinkommen;
		private readonly Bundesland bundesland;
		private readonly decimal faktorF;
		private readonly decimal freibetrag;
		private readonly DateTimeJN geburtsDatum;
		private readonly bool hatKinder;
		private readonly decimal hinzu;
		private readonly decimal kinderfreiBetrag;
		private readonly bool kirchensteuer;
		private readonly Pflichtversorgung pflichtversorgung;
		private readonly Krankenversicherung statusKrankenversicherung;
		private readonly Lohnsteuerklasse steuerklasse;
		private readonly Zahlungsweise zahlungsweise;
		/// <summary>
		/// Always 1 in this class: nothing here reads or changes it, and it does not follow
		/// zahlungsweise the way the lohnsteuer input does.
		/// </summary>
		private int faktor = 1;
		/// <summary>
		/// Konstruktor
		/// </summary>
		/// <param name="berechnungsdatum">Datum der Berechnung</param>
		/// <param name="zahlungsweise">Brutto in Monat, Quartal, Halbjahr, Jahr</param>
		/// <param name="brutto">Das Brutto nach Quartal, Halbjahr,.. bezogen</param>
		/// <param name="bundesland">Bundesland des Mitarbeiters (West/Ost)</param>
		/// <param name="faktorF">Ost/West-Faktor</param>
		/// <param name="kirchensteuer">Besteht Kirchensteuerpflicht?</param>
		/// <param name="kinderfreiBetrag">Kinderfreibetrag</param>
		/// <param name="steuerklasse">Steuerklasse</param>
		/// <param name="freibetrag">Freibetrag</param>
		/// <param name="geburtsDatum">Geburtsdatum des Mitarbeiters</param>
		/// <param name="statusKrankenversicherung">Status der Krankenversicherung</param>
		/// <param name="berufsgruppe">Berufsgruppe</param>
		/// <param name="pflichtversorgung">Pflichtversorgung</param>
		/// <param name="isKinder">Hat der Mitarbeiter Kinder</param>
		/// <param name="berechnungsOptionBruttoNetto">Berechnungsmodus für den KV/PV-Beitrag</param>
		/// <param name="beitragKVPV">KV/PV-Beitrag</param>
		public InputBruttoNetto(DateTimeJN berechnungsdatum1, Zahlungsweise zahlungsweise1, decimal brutto, Bundesland bundesland1, decimal faktorF1, bool isKirchensteuer1, decimal kinderfreiBetrag1, Lohnsteuerklasse steuerklasse1, decimal freibetrag1, decimal hinzu1, DateTimeJN geburtsDatum1, Krankenversicherung statusKrankenversicherung1, Berufsgruppe berufsgruppe1, Pflichtversorgung pflichtversorgung1, bool isKinder1, BerechnungsOptionBruttoNetto berechnungsOptionBruttoNetto1, decimal beitragKVPV1)
		{
			this.berechnungsdatum = berechnungsdatum1;
			this.zahlungsweise = zahlungsweise1;
			this.bruttoeinkommen = brutto;
			this.bundesland = bundesland1;
			this.faktorF = faktorF1;
			this.kirchensteuer = isKirchensteuer1;
			this.kinderfreiBetrag = kinderfreiBetrag1;
			this.steuerklasse = steuerklasse1;
			this.freibetrag = freibetrag1;
			this.hinzu = hinzu1;
			this.geburtsDatum = geburtsDatum1;
			this.statusKrankenversicherung = statusKrankenversicherung1;
			this.berufsgruppe = berufsgruppe1;
			this.pflichtversorgung = pflichtversorgung1;
			this.hatKinder = isKinder1;
			this.berechnungsOptionBruttoNetto = berechnungsOptionBruttoNetto1;
			this.beitragKVPV = beitragKVPV1;
		}

		/// <summary>
		/// Tells the caller how the KV/PV contribution is to be found; beitragKVPV is the matching
		/// amount.
		/// </summary>
		public BerechnungsOptionBruttoNetto getBerechnungsOption()
		{
			return berechnungsOptionBruttoNetto;
		}

		/// <summary>
		/// Brutto-Betrag mit dem alle sozialversicherungsmäßigen Berechnungen durchgeführt werden </summary>
		/// <returns>bruttoeinkommen</returns>
		public decimal getBrutto()
		{
			// Returned in the period chosen by zahlungsweise, exactly as given and not converted
			// to a monthly figure.
			return bruttoeinkommen;
		}

		/// <summary>
		/// Berechnungsdatum für die Berechnung.
		/// @return DateTimeJN
		/// </summary>
		public DateTimeJN getBerechnungsdatum()
		{
			return berechnungsdatum;
		}

		/// <summary>
		/// @return Zahlungsweise
		/// </summary>
		public Zahlungsweise getZahlungsweise()
		{
			return zahlungsweise;
		}

		/// <summary>
		/// Bundesland für SV-Berechung, Sachsen für Einkommensteuer-Berechnung.
		/// @return Bundesland
		/// </summary>
		public Bundesland getBundesland()
		{
			return bundesland;
		}

		/// <summary>
		/// @return Pauschale Anpassung des Einkommensteuerwertes an das Ende des Betrachtungszeitraumes.
		/// </summary>
		public decimal getFaktorF()
		{
			// Passed through unchanged, with no range check here.
			return faktorF;
		}

		public bool isKirchensteuer()
		{
			return kirchensteuer;
		}

		public decimal getKinderfreibetrag()
		{
			return kinderfreiBetrag;
		}

		/// <summary>
		/// @return Lohnsteuerklasse
		/// </summary>
		public Lohnsteuerklasse getSteuerklasse()
		{
			return steuerklasse;
		}

		public decimal getFreibetrag()
		{
			return freibetrag;
		}

		public decimal getHinzu()
		{
			return hinzu;
		}

		public DateTimeJN getGeburtsdatum()
		{
			return geburtsDatum;
		}

		/// <summary>
		/// @return Status der Krankenversicherung.
		/// </summary>
		public Krankenversicherung getStatusKrankenversicherung()
		{
			return statusKrankenversicherung;
		}

		/// <summary>
		/// @return Berufsgruppe
		/// </summary>
		public Berufsgruppe getBerufsgruppe()
		{
			return berufsgruppe;
		}

		/// <summary>
		/// @return Pflichtversorgung
		/// </summary>
		public Pflichtversorgung getPflichtversorgung()
		{
			return pflichtversorgung;
		}

		/// <summary>
		/// Used together with the birth date to decide the care insurance surcharge for people
		/// without children.
		/// </summary>
		public bool isKinder()
		{
			return hatKinder;
		}

		/// <summary>
		/// @return Beitrag für KV/PV
		/// </summary>
		public decimal getBeitragKVPV()
		{
			return beitragKVPV;
		}

	}

}
