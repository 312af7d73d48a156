using EvraRia.Util;

namespace Common_Base_Calc.Types.Finance {
	/// <summary>
	/// Repräsentiert ein Datum mit einem Betragswert in einer gewünschten Währung.
	/// </summary>
	public class BetragDatum : ValueDatum {
		/// <summary> Default-Konstruktor </summary>
		public BetragDatum() {
		}
		
		/// <param name="betragswert">Betragswert</param>
		/// <param name="datum">Datum</param>
		public BetragDatum(decimal betragswert, DateTimeJN datum) 
			: base(betragswert, datum) {
		}
		
		/// <param name="betragswert">Betragswert</param>
		/// <param name="jahr">Jahr</param>
		public BetragDatum(decimal betragswert, int jahr) 
			: base(betragswert, new DateTimeJN(jahr, 1, 1)) {
		}
		
		/// <param name="betragswert">Betragswert</param>
		/// <param name="jahr">Jahr</param>
		/// <param name="monat">Monat</param>
		/// <param name="tag">Tag</param>
		public BetragDatum(decimal betragswert, int jahr, int monat, int tag) 
			: base(betragswert, new DateTimeJN(jahr, monat, tag)) {
		}
		
		/// <returns> Betragswert </returns>
		public decimal getBetragswert() {
			return getValue();
		}

		/// <param name="value">Betragswert</param>
		public void setBetragswert(decimal value) {
			setValue(value);
		}
		
		/// <param name="o">zu vergleichendes Objekt</param>
		/// <returns>-1, wenn Betragswert kleiner, 0 wenn gleich und 1 wenn groesser als uebergeben</returns>
		public int compareTo(BetragDatum o) {
			
			// Compares only the amount, so entries with different dates and the same amount give
			// 0.
			if(getBetragswert() < o.getBetragswert())
			{
				return -1;
			}
			if(getBetragswert() == o.getBetragswert())
			{
				return 0;			
			}
			else
			{
				return 1;
			}
		}
	}
}
