/*
 * Pairs a decimal value with a DateTimeJN date; the year-based constructor and setJahr store 1
 * January of that year. Equals requires both the value and the date to match.
 */
using System;

using EvraRia.Util;

namespace Common_Base_Calc.Types.Finance {
	
	[Serializable]
	public class ValueDatum : ICloneable {

		/// <summary>
		/// By default the value is 0 and the date comes from the parameterless DateTimeJN
		/// constructor.
		/// </summary>
		private decimal value = 0;
		private DateTimeJN datum = new DateTimeJN();

		public ValueDatum() {
		}

		public ValueDatum(decimal value, int jahr) {
			setValue(value);
			setDatum(new DateTimeJN(jahr, 1, 1));
		}

		public ValueDatum(decimal value, DateTimeJN datum) {
			setValue(value);
			setDatum(datum);
		}
		
		public object Clone() {
			return EvraRia.Util.ObjectUtilsJN.shallowCopy(this);
			
		}
		
		public decimal getValue() {
			return value;
		}

		public void setValue(decimal value) {
			this.value = value;
		}

		public DateTimeJN getDatum() {
			return datum;
		}

		public void setDatum(DateTimeJN value) {
			datum = value;
		}
		
		public int getJahr() {
			return (getDatum()).getYear();
		}
		
		/// <summary>
		/// Replaces the whole date, so any month and day set earlier are lost.
		/// </summary>
		public void setJahr(int value) {
			setDatum(new DateTimeJN(value, 1, 1));
		}

		public void validate() {
		}
		
		public override bool Equals(object o) {
			if (o == null)
				return false;
				
			ValueDatum value2 = (ValueDatum) o;
			// Decimal equality ignores trailing zeros, so 1.0 and 1.00 count as equal.
			if ((value == value2.value) && getDatum().Equals(value2.getDatum())) {
				return true;
			}
			return false;
		}
		
		public override int GetHashCode() {
			// Built from the same fields that Equals compares, so equal instances share a hash.
			return value.GetHashCode() ^ (datum == null ? 0 : datum.GetHashCode());
		}

		public decimal Value {
			get {
				return getValue();
			}
			set {
				setValue(value);
			}
		}

		public DateTimeJN Datum {
			get {
				return getDatum();
			}
			set {
				setDatum(value);
			}
		}
	}
}
