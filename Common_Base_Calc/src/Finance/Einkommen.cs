using EvraRia.Util;

using Common_Base_Calc.Types.Enums;

namespace Common_Base_Calc.Types.Finance {
	/// <summary>
	/// Alle nach §2 EStG steuerbare Einkommensarten.
	/// </summary>
	public class Einkommen : Betrag {
    	/// <summary> Einkommensart</summary>
		private Einkommensart einkommensart;  
		
		/// <summary>Werbungskosten, die das Einkommen des Berufstaetigen mindern, 
		/// ohne dass ihm eigenes Einkommen oder eine familiaere Bedarfsdeckung daraus erwaechst</summary>
		private decimal beruflicheWerbungskosten;
		
		/// <summary>
		/// Defaults to 1, so the whole income is taxable until set otherwise.
		/// </summary>
		private decimal steuerpflichtigerAnteil = 1;

		public Einkommen() {
		}
		/// <param name="betragswert">Betragswert</param>
		/// <param name="steigerung">Steigerung des Betragswerts pro Jahr</param>
		/// <param name="startJahr">Starts Jahr des Zeitrahmens</param>
		/// <param name="endeJahr">Endjahr des Zeitrahmens</param>
		/// <param name="einkommensart">Einkommensart</param>
		public Einkommen(decimal betragswert, decimal steigerung, int startJahr, int endeJahr, Einkommensart einkommensart) 
		: base(betragswert, steigerung, startJahr, endeJahr) {
			setEinkommensart(einkommensart);
		}
		
		/// <param name="betragswert">Betragswert</param>
		/// <param name="steigerung">Steigerung des Betragswerts pro Jahr</param>
		/// <param name="startJahr">Starts Jahr des Zeitrahmens</param>
		/// <param name="endeJahr">Endjahr des Zeitrahmens</param>
		/// <param name="einkommensart">Einkommensart</param>
		/// <param name="beruflicheWerbungskosten">Werbungskosten des Berufstaetigen</param>
		/// <param name="steuerpflichtigerAnteil">Steuerpflichtiger Anteil des Einkommens</param>
		public Einkommen(decimal betragswert, decimal steigerung, int startJahr, int endeJahr, Einkommensart einkommensart,
			decimal beruflicheWerbungskosten, decimal steuerpflichtigerAnteil) 
		: this(betragswert, steigerung, startJahr, endeJahr, einkommensart) {
		
			setBeruflicheWerbungskosten(beruflicheWerbungskosten);
			setSteuerpflichtigerAnteil(steuerpflichtigerAnteil);
		}

		/// <param name="value">Werbungskosten des Berufstaetigen</param>
		public void setBeruflicheWerbungskosten(decimal value) {
			beruflicheWerbungskosten = value;
		}

		/// <returns>Werbungskosten des Berufstaetigen</returns>
		public decimal getBeruflicheWerbungskosten() {
			return beruflicheWerbungskosten;
		}
		
		/// <param name="value">Steuerpflichtiger Anteil</param>
		public void setSteuerpflichtigerAnteil(decimal value) {
			steuerpflichtigerAnteil = value;
		}
		
		/// <returns>Steuerpflichtiger Anteil</returns>
		public decimal getSteuerpflichtigerAnteil() {
			return steuerpflichtigerAnteil;
		}

		/// <param name="value">Einkommensart</param>
		public void setEinkommensart(Einkommensart value) {
			einkommensart = value;
		}
		
		/// <returns>Einkommensart</returns>
		public Einkommensart getEinkommensart() {
			return einkommensart;
		}

		/// <param name="jahr">Gesuchtes Jahr</param>
		/// <returns>Werbungskosten für das gesuchte Jahr</returns>
		public decimal getBeruflicheWerbungskostenJahrI(int jahr) {
			// Werbungskosten are a fixed yearly amount across the whole range. They ignore
			// Steigerung, the payment term and a partial last year, which getBetragJahrI does
			// apply.
			if(jahr >= getStartJahr() && jahr <= getEndeJahr()) {
				return getBeruflicheWerbungskosten();
			}
			return 0.0m;
		}

		/// <param name="jahr">Gesuchtes Jahr</param>
		/// <returns>Steuerpflichtiges Einkommen im gewünschten Jahr</returns>
		public decimal getBetragSteuerpflichtigerAnteilJahrI(int jahr) {
			// Example: 40000 in a year with a taxable share of 0.5 gives 20000. Any single payment
			// in the start year is included before the share is applied.
			return getBetragJahrI(jahr) * getSteuerpflichtigerAnteil();
		}

	}
}
