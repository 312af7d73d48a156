/*
 * Holds one income item: a gross annual amount, the costs deducted from it, the number of monthly
 * salaries (default 12), a salary increase and a taxable share. Each setter keeps the old value,
 * stores the new one and passes both to the inherited doDataChangedEvent. The properties only
 * forward to the get/set methods, so either route raises the same event.
 */
using System;
using Common_Core.Basisklassen;

using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Util;

namespace Common_Core.Model.Personendaten{

	[Serializable]
	public class Einnahme: AbstractBaseObject, IEinnahme, ICloneable
	{
		private  decimal werbungskosten;

		/// <summary>
		/// Gross annual amount; Einnahmen's monthly setters store monthly amount times salary count
		/// here.
		/// </summary>
		private  decimal betragswert; //Betrag j (brutto), d.h. vor Werbungskosten
	
		/// <summary>
		/// Multiplier Einnahmen uses when turning a monthly amount into betragswert, e.g. 3000 x 12
		/// = 36000.
		/// </summary>
		private  decimal anzahlMonatsGehaelter = 12;

		private  decimal gehaltssteigerung;
	
		private  decimal steuerpflichtigerAnteil;

		/// <summary>
		/// Leaves the taxable share at 0; the public constructor sets it explicitly.
		/// </summary>
		protected Einnahme(){

		}

		/// <summary>
		/// Einnahmen.init passes 1 for gross salary, rent and further income, and 0 for mini job,
		/// self-employment and interest.
		/// </summary>
		public Einnahme(decimal steuerpflichtigerAnteil) {
			this.steuerpflichtigerAnteil = steuerpflichtigerAnteil;
		}

		public void setAnzahlMonatsGehaelter(decimal value) {
			decimal old = this.anzahlMonatsGehaelter;
			this.anzahlMonatsGehaelter = value;
			this.doDataChangedEvent(old, this.anzahlMonatsGehaelter);
		}

		public decimal getAnzahlMonatsGehaelter() {
			return this.anzahlMonatsGehaelter;
		}

		public void setWerbungskosten(decimal value) {
			decimal old = this.werbungskosten;
			this.werbungskosten = value;
			this.doDataChangedEvent(old, this.werbungskosten);
		}

		public decimal getWerbungskosten() {
			return this.werbungskosten;
		}

		public void setBetragswert(decimal value) {
			decimal old = this.betragswert;
			this.betragswert = value;
			this.doDataChangedEvent(old, this.betragswert);
		}

		public decimal getBetragswert() {
			return this.betragswert;
		}

		public void setGehaltssteigerung(decimal value) {
			decimal old = this.gehaltssteigerung;
			this.gehaltssteigerung = value;
			this.doDataChangedEvent(old, this.gehaltssteigerung);
		}

		public decimal getGehaltssteigerung() {
			return this.gehaltssteigerung;
		}

		public void setSteuerpflichtigerAnteil(decimal value) {
			decimal old = this.steuerpflichtigerAnteil;
			this.steuerpflichtigerAnteil = value;
			this.doDataChangedEvent(old, this.steuerpflichtigerAnteil);
		}

		public decimal getSteuerpflichtigerAnteil() {
			return this.steuerpflichtigerAnteil;
		}

		protected override void cleanUp() {
		}

       
        /// <summary>
        /// The copy comes from ObjectUtilsJN.shallowCopy, so any reference-type fields in the base
        /// class are copied as references.
        /// </summary>
        public object Clone()
        {
            return ObjectUtilsJN.shallowCopy(this);
        }


		public decimal AnzahlMonatsGehaelter {
			get {
				return this.getAnzahlMonatsGehaelter();
			}
			set {
				this.setAnzahlMonatsGehaelter(value);
			}
		}

		public decimal Werbungskosten {
			get {
				return this.getWerbungskosten();
			}
			set {
				this.setWerbungskosten(value);
			}
		}

		public decimal Betragswert {
			get {
				return this.getBetragswert();
			}
			set {
				this.setBetragswert(value);
			}
		}

		public decimal Gehaltssteigerung {
			get {
				return this.getGehaltssteigerung();
			}
			set {
				this.setGehaltssteigerung(value);
			}
		}	

		public decimal SteuerpflichtigerAnteil {
			get {
				return this.getSteuerpflichtigerAnteil();
			}
			set {
				this.setSteuerpflichtigerAnteil(value);
			}
		}	
	
	
	}
}
