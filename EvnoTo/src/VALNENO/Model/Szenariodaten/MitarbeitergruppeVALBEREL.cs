using EvnoTo.Common;
using Tool_Core.VALNENO.Model.Szenariodaten;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace EvnoTo.VALNENO.Model.Szenariodaten
{
	/// <summary>
	/// Group of VALBEREL employees with its growth rate and calculation system, which are copied to each
	/// employee's tariff in createKundeVALBEREL.
	/// </summary>
	public class MitarbeitergruppeVALBEREL : Mitarbeitergruppe
	{
		private IListJN<MitarbeiterVALBEREL> mitarbeiter;
		private Partsurrender berechnungssystemGNB;
		/// <summary>
		/// Kept in percent, e.g. 6 means 6%. createKundeVALBEREL divides it by 100.
		/// </summary>
		private double wertentwicklungGNB = 6; //%

		
		public MitarbeitergruppeVALBEREL(): base()
		{
			mitarbeiter = new ListJN<MitarbeiterVALBEREL>();
			// Every group starts with VALBEREL-specific employee defaults.
			setMitarbeitervorgaben(new MitarbeitervorgabenVALBEREL());
		}

		/**********************************************/
		/* Getter und setter */
		/**********************************************/

		public void setMitarbeiter(IListJN<MitarbeiterVALBEREL> value)
		{
			mitarbeiter = value;
		}

		public IListJN<MitarbeiterVALBEREL> getMitarbeiter()
		{
			return mitarbeiter;
		}

		public void setBerechnungssystemGNB(Partsurrender value)
		{
			berechnungssystemGNB = value;
		}

		public Partsurrender getBerechnungssystemGNB()
		{
			return berechnungssystemGNB;
		}
		
		public void setWertentwicklungGNB(double value)
		{
			wertentwicklungGNB = value;
		}
		
		public double getWertentwicklungGNB()
		{
		 	return wertentwicklungGNB;
		}
		
		public ListJN<MitarbeiterVALBEREL> MitarbeiterVALBEREL
		{
			get
			{
				// The cast throws if setMitarbeiter was given an IListJN that is not a ListJN.
				return (ListJN<MitarbeiterVALBEREL>) getMitarbeiter();
			}
			set
			{
				setMitarbeiter(value);
			}
		}
		
		public Partsurrender BerechnungssystemGNB
		{
			get
			{
				return berechnungssystemGNB;
			}
			set
			{
				berechnungssystemGNB = value;
			}
		}
		
		public double WertentwicklungGNB
		{
			get
			{
				return getWertentwicklungGNB();
			}
			set
			{
				setWertentwicklungGNB(value);
			}
		}
	}
}
