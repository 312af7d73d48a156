/*
 * Immutable yearly record that holds a need amount next to pairs of coverage and surplus values
 * for existing provision, annuity products and capital products, plus a remaining gap. It follows
 * the same pattern as VersorgungsLueckeImAlter but adds the two product groups. Every value is
 * stored as passed, with no calculation.
 */
namespace Common_Base.Types.Finance
{
	public class VersorgungsLueckeNachUmsetzung
	{
		private readonly int jahr;
		private readonly decimal rentenbedarf;
		private readonly decimal altersDeckungBestehendeVersorgung;
		private readonly decimal altersUeberversorgungBestehendeVersorgung;
		private readonly decimal altersDeckungRentenprodukte;
		private readonly decimal altersUeberversorgungRentenprodukte;
		private readonly decimal altersDeckungKapitalprodukte;
		private readonly decimal altersUeberversorgungKapitalprodukte;
		/// <summary>
		/// The gap is taken as given: nothing here subtracts the coverage values from the need. A
		/// caller that changes any coverage or surplus value must therefore pass a matching gap
		/// itself.
		/// </summary>
		private readonly decimal versorgungsluecke;

		/// <summary>
		/// The order is fixed: year, need, then a coverage and surplus pair for existing provision,
		/// for annuity products and for capital products, and finally the gap. With eight decimals
		/// in a row, a swapped pair compiles without error, so named arguments at the call site
		/// keep each value in place.
		/// </summary>
		public VersorgungsLueckeNachUmsetzung(int jahr1, decimal rentenbedarf1, decimal altersDeckungBestehendeVersorgung1,
											  decimal altersUeberversorgungBestehendeVersorgung1, decimal altersDeckungRentenprodukte1,
											  decimal altersUeberversorgungRentenprodukte1, decimal altersDeckungKapitalprodukte1,
											  decimal altersUeberversorgungKapitalprodukte1, decimal versorgungsluecke1)
		{
			this.jahr = jahr1;
			this.rentenbedarf = rentenbedarf1;
			this.altersDeckungBestehendeVersorgung = altersDeckungBestehendeVersorgung1;
			this.altersUeberversorgungBestehendeVersorgung = altersUeberversorgungBestehendeVersorgung1;
			this.altersDeckungRentenprodukte = altersDeckungRentenprodukte1;
			this.altersUeberversorgungRentenprodukte = altersUeberversorgungRentenprodukte1;
			this.altersDeckungKapitalprodukte = altersDeckungKapitalprodukte1;
			this.altersUeberversorgungKapitalprodukte = altersUeberversorgungKapitalprodukte1;
			this.versorgungsluecke = versorgungsluecke1;
		}

		public int getJahr()
		{
			return jahr;
		}

		public decimal getRentenbedarf()
		{
			return rentenbedarf;
		}

		public decimal getAltersDeckungBestehendeVersorgung()
		{
			return altersDeckungBestehendeVersorgung;
		}

		public decimal getAltersUeberversorgungBestehendeVersorgung()
		{
			return altersUeberversorgungBestehendeVersorgung;
		}

		public decimal getAltersDeckungRentenprodukte()
		{
			return altersDeckungRentenprodukte;
		}

		public decimal getAltersUeberversorgungRentenprodukte()
		{
			return altersUeberversorgungRentenprodukte;
		}

		public decimal getAltersDeckungKapitalprodukte()
		{
			return altersDeckungKapitalprodukte;
		}

		public decimal getAltersUeberversorgungKapitalprodukte()
		{
			return altersUeberversorgungKapitalprodukte;
		}

		public decimal getVersorgungsluecke()
		{
			return versorgungsluecke;
		}

	}
}
