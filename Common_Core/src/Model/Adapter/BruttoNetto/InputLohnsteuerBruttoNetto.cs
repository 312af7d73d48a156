/*
 * Adapts the inputs of a gross-to-net run to the ILohnsteuerInput interface of the wage-tax
 * calculation. The constructor stores the values and sets a period factor from the Zahlungsweise.
 * Most getters pass values through, while getKRV, getPKV, getPKPV, getPVZ and
 * getZahlKinderfreibetraege derive codes from Berufsgruppe, Pflichtversorgung, health-insurance
 * status, children and age. Gross income and the deductible private KV/PV contribution can change
 * after construction, so callers set them through setBruttoeinkommen and setPKPV before the tax
 * calculation reads them. Year-dependent values come from KernparameterSV for the calculation
 * year.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
namespace Common_Core.Model.Adapter.BruttoNetto
{
	using Bundesland = Common_Base_Calc.Types.Enums.Bundesland;
	using Berufsgruppe = Common_Base_Calc.Types.Enums.Berufsgruppe;
	using Krankenversicherung = Common_Base_Calc.Types.Enums.Krankenversicherung;
	using Lohnsteuerklasse = Common_Base_Calc.Types.Enums.Lohnsteuerklasse;
	using Pflichtversorgung = Common_Base_Calc.Types.Enums.Pflichtversorgung;
	using CommonUtils = Common_Base_Calc.Util.CommonUtils;
	using Zahlungsweise = Common_Base_Calc.Types.Enums.Zahlungsweise;
	using ILohnsteuerInput = ZaldeNor.Lohnsteuer.Input.ILohnsteuerInput;
	using KernparameterSV = ZaldeNor.Sozialversicherung.Input.Base.KernparameterSV;


	public class InputLohnsteuerBruttoNetto : ILohnsteuerInput
	{
		private readonly DateTimeJN berechnungsdatum;
		private readonly Berufsgruppe berufsgruppe;
		private readonly Bundesland bundesland;
		private readonly decimal faktorF;
		private readonly decimal freibetrag;
		private readonly DateTimeJN geburtsDatum;
		private readonly decimal hinzu;
		private readonly bool isKinder;
		private readonly bool isKirchensteuer;
		private readonly decimal kinderfreiBetrag;
		private readonly Pflichtversorgung pflichtversorgung;
		private readonly Krankenversicherung statusKrankenversicherung;
		private readonly Lohnsteuerklasse steuerklasse;
		private readonly Zahlungsweise zahlungsweise;
		/// <summary>
		/// Stays 0 until setPKPV is called, and is only read for privately insured people.
		/// </summary>
		private decimal absetzbarerBeitragKPV;
		private decimal bruttoeinkommen;
		/// <summary>
		/// Multiplies the monthly Minijobgrenze in getKRV: it is 1 by default and 12 when the gross
		/// is given per year.
		/// </summary>
		private readonly int faktor = 1;

		public InputLohnsteuerBruttoNetto(DateTimeJN berechnungsdatum1, Zahlungsweise zahlungsweise1, decimal brutto, Bundesland bundesland1, decimal faktorF1, bool isKirchensteuer1, decimal kinderfreiBetrag1, Lohnsteuerklasse steuerklasse1, decimal freibetrag1, decimal hinzu1, DateTimeJN geburtsDatum1, Krankenversicherung statusKrankenversicherung1, Berufsgruppe berufsgruppe1, Pflichtversorgung pflichtversorgung1, bool isKinder1)
		{
			this.berechnungsdatum = berechnungsdatum1;
			this.zahlungsweise = zahlungsweise1;
			this.bruttoeinkommen = brutto;
			this.bundesland = bundesland1;
			this.faktorF = faktorF1;
			this.isKirchensteuer = isKirchensteuer1;
			this.kinderfreiBetrag = kinderfreiBetrag1;
			this.steuerklasse = steuerklasse1;
			this.freibetrag = freibetrag1;
			this.hinzu = hinzu1;
			this.geburtsDatum = geburtsDatum1;
			this.statusKrankenversicherung = statusKrankenversicherung1;
			this.berufsgruppe = berufsgruppe1;
			this.pflichtversorgung = pflichtversorgung1;
			this.isKinder = isKinder1;
			// Only Jahr sets 12; every other Zahlungsweise keeps the factor 1.
			if (zahlungsweise == Zahlungsweise.Jahr)
			{
				faktor = 12;
			}
		}

		public DateTimeJN getGeburtsdatum()
		{
			return geburtsDatum;
		}

		public DateTimeJN getBerechnungsDatum()
		{
			return berechnungsdatum;
		}
		public decimal getFaktorF()
		{
			return faktorF;
		}

		public Lohnsteuerklasse getLohnsteuerklasse()
		{
			return steuerklasse;
		}

		public decimal getLohnsteuerfreibetrag()
		{
			return freibetrag;
		}

		public Zahlungsweise getZahlungsweise()
		{
			return zahlungsweise;
		}

		public decimal getLohnsteuerhinzurechnungsbetrag()
		{
			return hinzu;
		}

		/// <summary>
		/// Returns a pension-insurance code 0, 1 or 2 from the calculation year, Berufsgruppe,
		/// Pflichtversorgung and Bundesland. The checks run in order and the first match wins.
		/// </summary>
		public int getKRV()
		{
			// For 2009 only the Berufsgruppe counts: BEAMTE gives 1,
			// BUEHNEN_UND_ORCHESTERMITGLIEDER gives 2, and every other group gives 0.
			if (berechnungsdatum.getYear() == 2009)
			{
				switch (berufsgruppe)
				{
					case Berufsgruppe.BEAMTE:
						return 1;
					case Berufsgruppe.BUEHNEN_UND_ORCHESTERMITGLIEDER:
						return 2;
					default:
						return 0;

				}
			}
			// When these two groups have any other Pflichtversorgung, they fall through to the
			// general check below.
			if (berufsgruppe == Berufsgruppe.ARBEITSFOERDERUNGSKOSTENERSATZ || berufsgruppe == Berufsgruppe.UNSTEUERBARE_LEISTUNGEN)
			{
				if (pflichtversorgung == Pflichtversorgung.GESETZLICH_UEBER_SPITZENAUSGLEICH)
				{
					// Compares the current gross with the year's Minijobgrenze times faktor. Say
					// the limit were 500 and the gross given per year: a gross of 6000 gives 2,
					// while 6000.01 goes on to the Bundesland test.
					if (getBruttoeinkommen() <= KernparameterSV.getKernparameter(getBerechnungsDatum().getYear()).getMinijobgrenze() * faktor)
					{
						return 2;
					}
					else if (CommonUtils.isNeuesBundesland(bundesland))
					{
						return 1;
					}
					else
					{
						return 0;
					}
				}
			}
			// A new federal state gives 1 and any other gives 0; every remaining Pflichtversorgung
			// reaches the final 2.
			if (pflichtversorgung == Pflichtversorgung.GESETZLICH_OHNE_SPITZENAUSGLEICH || pflichtversorgung == Pflichtversorgung.GESETZLICH_PFLICHTVERSICHERT)
			{
				if (CommonUtils.isNeuesBundesland(bundesland))
				{
					return 1;
				}
				else
				{
					return 0;
				}
			}
			return 2;
		}

		public void setPKPV(decimal absetzbarerBeitragKPV1)
		{
			this.absetzbarerBeitragKPV = absetzbarerBeitragKPV1;
		}

		/// <summary>
		/// Anyone who is not PRIVAT gets 0, even if setPKPV stored a value.
		/// </summary>
		public decimal getPKPV()
		{
			if (statusKrankenversicherung == Krankenversicherung.PRIVAT)
			{
				return absetzbarerBeitragKPV;
			}
			else
			{
				return new decimal(0);
			}
		}

		/// <summary>
		/// GESETZLICH gives 0. Any other status gives 1 for BEAMTE, BUEHNEN_UND_ORCHESTERMITGLIEDER
		/// and BERGLEUTE, and 2 for all other groups.
		/// </summary>
		public int getPKV()
		{
			if (statusKrankenversicherung == Krankenversicherung.GESETZLICH)
			{
				return 0;
			}
			else
			{
				if (berufsgruppe == Berufsgruppe.BEAMTE || berufsgruppe == Berufsgruppe.BUEHNEN_UND_ORCHESTERMITGLIEDER || berufsgruppe == Berufsgruppe.BERGLEUTE)
				{
					return 1;
				}
				else
				{
					return 2;
				}
			}
		}

		/// <summary>
		/// Wraps a non-null field, so the result always has a value.
		/// </summary>
		public Bundesland? getBundesland()
		{
			return bundesland;
		}

		public bool isKirchensteuerpflichtig()
		{
			return isKirchensteuer;
		}

		/// <summary>
		/// Replaces the gross used by getKRV and the tax calculation; the constructor's value is
		/// overwritten.
		/// </summary>
		public void setBruttoeinkommen(decimal bruttoeinkommen1)
		{
			this.bruttoeinkommen = bruttoeinkommen1;
		}

		public decimal getBruttoeinkommen()
		{
			return this.bruttoeinkommen;
		}

		public decimal getZahlKinderfreibetraege()
		{
			// Tax classes V and VI get no child allowances, as in InputLohnsteuer.
			if (steuerklasse == Lohnsteuerklasse.V || steuerklasse == Lohnsteuerklasse.VI)
				return 0;
			return kinderfreiBetrag;

		}

		/// <summary>
		/// Returns 1 for a childless person older than 23 according to getAlter, otherwise 0. At an
		/// age of exactly 23 the result is 0.
		/// </summary>
		public int getPVZ()
		{
			if (!isKinder && getAlter() > 23)
			{
				return 1;
			}
			else
			{
				return 0;
			}
		}

		public decimal getZusatzbeitragssatzGKV()
		{
			return KernparameterSV.getKernparameter(berechnungsdatum.getYear()).getZusatzBeitragGKV();
		}

		/// <summary>
		/// Subtracts the birth year from the calculation year and ignores month and day. Born
		/// December 2000 and calculated January 2024 gives 24.
		/// </summary>
		private int getAlter()
		{
			return berechnungsdatum.getYear() - getGeburtsdatum().getYear();
		}

	}

}
