using EvraRia.Util;

namespace Common_Base_Calc.Types.Finance
{
	/// <summary>
	/// Repraesentiert ein Datum mit einem boolschen Wert. 
	/// <br>Example: [true,2003]
	/// </summary>
	public class BoolDatum
	{
    	/// <summary>boolscher Ausgang des zu Jahr-Wertes.</summary>
		private bool boolValue;
		
		/// <summary>Datum mit Jahr den ersten Tag des Jahres (01.01.2003).</summary>
		private DateTimeJN dateValue;
		
		/// <summary>Default-Konstruktor</summary>
		public BoolDatum() {
			// Starts as false with a default DateTimeJN, not the start of a year.
			boolValue = false;
			dateValue = new DateTimeJN();
		}
		
		/// <param name="boolValue">boolschen Ausgang des zu Jahr-Wertes</param>
		/// <param name="dateValue">Datum mit Jahr</param>
		public BoolDatum(bool boolValue, DateTimeJN dateValue) { 
			this.boolValue = boolValue;
			// Stores the date as given; only the constructor taking a year guarantees 1 January.
			this.dateValue = dateValue;
		}
	
		/// <param name="value">boolschen Ausgang des zu Jahr-Wertes</param>
		/// <param name="jahr">Jahr</param>
		public BoolDatum(bool value, int jahr)
		: this(value, new DateTimeJN(jahr, 1, 1)) {
		}
	
		/// <param name="value">boolschen Ausgang des zu Jahr-Wertes</param>
		public void setBool(bool value) {
			boolValue = value;
		}
	
		/// <returns>boolschen Ausgang des zu Jahr-Wertes</returns>
		public  bool isBool() {
			return boolValue;
		}
	
		/// <param name="value">Datum</param>
		public void setDatum(DateTimeJN value) {
			dateValue = value;
		}
	
		/// <returns>Datum</returns>
		public DateTimeJN getDatum() {
			return dateValue;
		}
		
		/// <returns>Jahr</returns>
		public int getJahr() {
			// Only the year is read, so any month and day in dateValue are ignored here.
			return dateValue.getYear();
		}
		
		public void validate(){
		}

		public bool Bool {
			get {
				return isBool();
			}
			set {
				setBool(value);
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
