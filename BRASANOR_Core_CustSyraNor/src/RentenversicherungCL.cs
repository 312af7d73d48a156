/*
 * Extends the base pension-insurance model with a growth rate, an applicant and a fund code. Each
 * of their setters reports the old and new value through doDataChangedEvent. setTarif resets the
 * growth rate when switching into or out of VALBEREL_BSP. Needed contributions drop to zero past
 * age 75, and single payments have a minimum of 7000. The tax deduction comes from a yearly
 * contribution list passed to RechnerSteuerpflichtLV.
 */
using ZaldeNor.Calc_SteuerpflichtLV.Input;
using ZaldeNor.Calc_SteuerpflichtLV.Output;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using System;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Common_Base_Calc.Types;
using ZaldeNor.Calc_SteuerpflichtLV;
using Tarif = Tool_Core.BRASANOR.Types.Enums.Tarif;
using Antragsteller = Common_Core.Model.SzenarioDaten.Antragsteller;

namespace BRASANOR_Core_CustSyraNor.Model.SzenarioDaten {
	public class RentenversicherungCL : Rentenversicherung {
		/// <summary>
		/// The default growth rate is 6/100 (scale 2, so 0.06). VALBEREL_BSP uses 45/1000 (0.045)
		/// instead.
		/// </summary>
		private decimal wertentwicklung = new decimal(6, 0, 0, false, 2);
		/// <summary>
		/// The applicant receives the customer whenever setKunde runs.
		/// </summary>
		private Antragsteller antragsteller = new Antragsteller(VIPA.False, Rententyp.Hinterbliebene);
		
		/// <summary>
		/// calcGNP reads this code to choose between APM and other funds.
		/// </summary>
		private string fendeDorsCode = "XSEIE";

		public override void setTarif(Tarif value) {
			Tarif old = tarif;
			tarif = value;
			// The rate is reset only when the tariff actually changes. A rate set by hand survives
			// setting the same tariff again, and it also survives a switch between two tariffs
			// other than VALBEREL_BSP.
			if(old != value) {
				if(tarif == Tarif.VALBEREL_BSP) {
					wertentwicklung = new decimal(45, 0, 0, false, 3);
				}
				else if(old == Tarif.VALBEREL_BSP) {
					wertentwicklung = new decimal(6, 0, 0, false, 2);
				}
			}
			// The change notification is sent even when the tariff is unchanged.
			doDataChangedEvent(old, tarif);
		}

		public override Tarif getTarif() {
			// cleanUp runs on every read of the tariff.
			cleanUp();
			return tarif;
		}

		public void setWertentwicklung(decimal value) {
			decimal old = wertentwicklung;
			wertentwicklung = value;
			doDataChangedEvent(old, wertentwicklung);
		}

		public decimal getWertentwicklung() {
			return wertentwicklung;
		}

		public void setAntragsteller(Antragsteller value) {
			antragsteller = value;
		}

		public Antragsteller getAntragsteller() {
			return antragsteller;
		}

		public string getFendeDorsCode() {
			return fendeDorsCode;
		}

		public void setFendeDorsCode(string value) {
			string old = fendeDorsCode;
			fendeDorsCode = value;
			doDataChangedEvent(old, value);
		}

		/// <summary>
		/// These properties use new to hide base members. They route through the getters and
		/// setters, so property writes also raise the change event.
		/// </summary>
		public new decimal Wertentwicklung {
			get { return getWertentwicklung(); }
			set { setWertentwicklung(value); }
		}

		public new Antragsteller Antragsteller {
			get { return getAntragsteller(); }
			set { setAntragsteller(value); }
		}

		public new string FendeDorsCode {
			get { return getFendeDorsCode(); }
			set { setFendeDorsCode(value); }
		}

		public override void setKunde(Kunde k) {
			base.setKunde(k);
			antragsteller.setKunde(k);
		}

		public override decimal getNoetigeBeitraegeJahrVersicherung(int laufzeitJahr) {
			//seit V2.2: Der maximale Vertragsendzeitpunkt muss also bei Darlehensende + 1 Jahr <= 75. Also Darlehensende <= 74.
			//Die Elemente der Darlehensphase haben die Laufzeitjahre 0...(Darlehensende - 1) --> bei laufzeitjahr = 73 ist schon ende exklusiv.
			if(getKunde().getInteressent().getAlterExakt(getBeginnRentenversicherung()) + laufzeitJahr + 1 > 75) {
				return new decimal(0);
			}
			return base.getNoetigeBeitraegeJahrVersicherung(laufzeitJahr);
		}

		static readonly decimal MINDESTBEITRAG_EINMALZAHLUNG = new decimal(7000);
		protected override decimal getValidBeitragMinMax(decimal noetigeBeitraegeJahrVersicherung, Zahlungsweise zahlungsw) {
			if(zahlungsw == Zahlungsweise.EINMALZAHLUNG) {
				// For single payments, a needed 5000 becomes 7000 and 9000 stays 9000. Other
				// payment modes use the base limits.
				return Math.Max(MINDESTBEITRAG_EINMALZAHLUNG, noetigeBeitraegeJahrVersicherung);
			}
			return base.getValidBeitragMinMax(noetigeBeitraegeJahrVersicherung, zahlungsw);
		}

		/// <summary>
		/// Builds the yearly contributions and payout data for the taxable-insurance calculation
		/// and stores the resulting deduction.
		/// </summary>
		protected override void berechneSteuerabschlagLV(decimal fiktiverBeitrag, decimal steuersatz, decimal abschlagsSteuersatzGesamt) {
			InputSteuerpflichtLV input = new InputSteuerpflichtLV();
			BRASANORSzenario s = (BRASANORSzenario)getKunde().getSzenario();
			input.setAblaufleistung(getIllustrierteKapitalabfindung());
			// The payout date is the insurance start plus the loan term in years.
			input.setAuszahlungsJahr(getBeginnRentenversicherung().addYears(s.getDarlehensangaben().getLaufzeit()));
			IListJN<BetragDatum> elemsBeitraege = new ListJN<BetragDatum>();
			if(getZahlungsweise() == Zahlungsweise.EINMALZAHLUNG) {
				// A single payment is one entry dated at the start year.
				elemsBeitraege.add(new BetragDatum(fiktiverBeitrag, getBeginnRentenversicherung().getYear()));
			}
			else {
				for(int i = 0; i < s.getDarlehensangaben().getLaufzeit(); i++) {
					decimal beitrag = fiktiverBeitrag;
					// This check uses getAlter, not the exact age. At age 50 with a 30-year term,
					// i = 24 gives 75 and keeps the contribution, while i = 25 to 29 give zero.
					if(getKunde().getInteressent().getAlter() + i + 1 > 75) {
						beitrag = new decimal(0);
					}

					// Every loan year gets an entry, even a zero one. Each entry is keyed by the
					// calendar year start + i.
					elemsBeitraege.add(new BetragDatum(beitrag, getBeginnRentenversicherung().getYear() + i));
				}
			}
			input.setBeitrag(elemsBeitraege);
			input.setGeburtsdatum(getKunde().getInteressent().getGeburtsdatum());
			input.setStartJahr(getBeginnRentenversicherung());
			input.setSteuersatz(steuersatz);
			input.setAbschlagSteuersatz(abschlagsSteuersatzGesamt);
			input.setSatzTeilfreistellung(new decimal(0, 0, 0, false, 1));


			OutputSteuerpflichtLV output = RechnerSteuerpflichtLV.berechneSteuerpflichtLV(input);
			// The computed deduction is stored through the base setter.
			setSteuerabschlagLV(output.getSteuerAbschlag());
		}
	}
}
