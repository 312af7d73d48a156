/*
 * Supplies one person's data to a wage tax calculation through ILohnsteuerInput, with the person
 * picked from the customer by vipa on every call. Yearly figures (tax allowance, addition amount,
 * derived gross) are divided by 12, and the payment frequency is fixed to monthly, so all amounts
 * handed out are monthly. The caller fills in two values through setters: the deductible private
 * KV/PV contribution, and the gross income used when useDefaultBrutto is false. Either one reads
 * as 0 until it is set. getKRV reads getBruttoeinkommen, so the gross mode also affects the
 * pension code.
 */
#region Imports


using ZaldeNor.Lohnsteuer.Input;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;
using EvraRia.Util;

#endregion

namespace Tool_Core.BAVGR2.Adapter.Lohnsteuer
{
	public class InputLohnsteuerBAVGR : ILohnsteuerInput
	{
		private readonly Kunde kunde;

		private readonly VIPA vipa;

		private readonly DateTimeJN berechnungsdatum;
		/// <summary>
		/// When true, getBruttoeinkommen derives the gross from customer data and ignores
		/// setBruttoeinkommen. When false, it returns the stored value.
		/// </summary>
		private readonly bool useDefaultBrutto;
		/// <summary>
		/// Filled only by setPKPV. getPKPV hands it out only for privately insured persons.
		/// </summary>
		private decimal absetzbarerBeitragKPV;


		private decimal bruttoeinkommen;


		public InputLohnsteuerBAVGR(Kunde kunde1, VIPA vipa1, DateTimeJN berechnungsdatum1, bool useDefaultBrutto1)
		{
			kunde = kunde1;
			vipa = vipa1;
			berechnungsdatum = berechnungsdatum1;
			useDefaultBrutto = useDefaultBrutto1;
		}

		public DateTimeJN getGeburtsdatum() { return kunde.getPerson(vipa).getGeburtsdatum(); }

		public DateTimeJN getBerechnungsDatum() { return berechnungsdatum; }

		public decimal getFaktorF() { return kunde.getFaktorF(); }

		public Lohnsteuerklasse getLohnsteuerklasse() { return kunde.getPerson(vipa).getLohnsteuerklasse(); }

		public decimal getLohnsteuerfreibetrag()
		{
			// Converts the yearly allowance to a monthly one to match MONATLICH, e.g. 2400 becomes
			// 200.
			return kunde.getPerson(vipa).getLohnsteuerfreibetrag() / 12;
		}

		public Zahlungsweise getZahlungsweise() { return Zahlungsweise.MONATLICH; }

		public decimal getLohnsteuerhinzurechnungsbetrag()
		{
			return kunde.getPerson(vipa).getLohnsteuerhinzurechnungsbetrag() / 12;
		}

		/// <summary>
		/// Returns a code of 0, 1 or 2 chosen from occupation, Pflichtversorgung, gross and federal
		/// state, checked in the order below.
		/// </summary>
		public int getKRV()
		{
			decimal faktor;
			// In calculation year 2009 only the occupation counts: SELBSTAENDIG gives 1, BEAMTER
			// gives 2, and everyone else gives 0.
			if (berechnungsdatum.getYear() == 2009)
			{
				switch (kunde.getPerson(vipa).getBerufsgruppe())
				{
					case Berufsgruppe.SELBSTAENDIG:
						faktor = 1;
						break;
					case Berufsgruppe.BEAMTER:
						faktor = 2;
						break;
					default:
						faktor = 0;
						break;
				}
				return (int) faktor;
			}

			// Workers and employees with RVPFLICHT get 2 when the monthly gross is at or below the
			// Minijob limit of the calculation year (equality counts as below). Above the limit
			// they get 1 in a new federal state, otherwise 0.
			if ((kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.ARBEITER
			     || kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.ANGESTELLTER)
			    && kunde.getPerson(vipa).getPflichtversorgung() == Pflichtversorgung.RVPFLICHT)
			{
				if (getBruttoeinkommen()
				    <= ZaldeNor.Sozialversicherung.Input.Base.KernparameterSV
				                   .getKernparameter(getBerechnungsDatum().getYear()).getMinijobgrenze())
				{
					return 2;
				}

				if (Common_Base_Calc.Util.CommonUtils.isNeuesBundesland(kunde.getBundesland()))
				{
					return 1;
				}

				return 0;
			}

			// All other persons whose Pflichtversorgung is neither KEINE nor AVPFLICHT get 2,
			// without any gross check.
			if (kunde.getPerson(vipa).getPflichtversorgung() != Pflichtversorgung.KEINE
			    && kunde.getPerson(vipa).getPflichtversorgung() != Pflichtversorgung.AVPFLICHT)
			{
				return 2;
			}

			// Persons with KEINE or AVPFLICHT fall through to this federal state test.
			if (Common_Base_Calc.Util.CommonUtils.isNeuesBundesland(kunde.getBundesland()))
			{
				return 1;
			}

			return 0;
		}

		public void setPKPV(decimal absetzbarerBeitragKPV1) { absetzbarerBeitragKPV = absetzbarerBeitragKPV1; }

		public decimal getPKPV()
		{
			return kunde.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung()
				   == Krankenversicherung.PRIVAT
				? absetzbarerBeitragKPV
				: 0;
		}

		/// <summary>
		/// Returns 0 for statutory insurance. For any other status it returns 1 for SELBSTAENDIG,
		/// BEAMTER or STUDENT, and 2 for every other occupation.
		/// </summary>
		public int getPKV()
		{
			if (kunde.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung()
			    == Krankenversicherung.GESETZLICH)
			{
				return 0;
			}

			if (kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.SELBSTAENDIG
			    || kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.BEAMTER
			    || kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.STUDENT
			)
			{
				return 1;
			}

			return 2;
		}

		public Bundesland? getBundesland() { return kunde.getBundesland(); }

		public bool isKirchensteuerpflichtig()
		{
			return kunde.getPerson(vipa).isKirchensteuerpflichtig();
		}

		public void setBruttoeinkommen(decimal bruttoeinkommen1) { bruttoeinkommen = bruttoeinkommen1; }


		/// <summary>
		/// In default mode a manually adjusted tax gross is returned as stored, without dividing by
		/// 12. Otherwise the yearly taxable gross for the calculation year is divided by 12, e.g.
		/// 36000 becomes 3000.
		/// </summary>
		public decimal getBruttoeinkommen()
		{
			if (useDefaultBrutto)
			{
				if (kunde.getPerson(vipa).getLohndaten().isSteuerBruttoAnpassen())
				{
					return kunde.getPerson(vipa).getLohndaten().getSteuerBrutto();
				}

				return ModulEinkommen.getLohnsteuerflichtigesBrutto(kunde, vipa, berechnungsdatum.getYear())
				       / 12;
			}

			return bruttoeinkommen;
		}

		public decimal getZahlKinderfreibetraege()
		{
			// Child allowances are passed on only outside tax classes V and VI; for those two
			// classes the result is always 0.
			if (kunde.getPerson(vipa).getLohnsteuerklasse() != Lohnsteuerklasse.VI
			    && kunde.getPerson(vipa).getLohnsteuerklasse() != Lohnsteuerklasse.KLASSE_V)
			{
				return kunde.getPerson(vipa).getLohndaten().getKinderfreibetrag();
			}

			return 0;
		}

		/// <summary>
		/// Returns 1 only when the person's wage data has the Pflegezuschlag flag set.
		/// </summary>
		public int getPVZ() { return kunde.getPerson(vipa).getLohndaten().isPflegezuschlag() ? 1 : 0; }

		public decimal getZusatzbeitragssatzGKV()
		{
			return kunde.getPerson(vipa).getSozialversicherungsdaten().getZusatzBeitragGKV();
		}
	}
}
