/*
 * Immutable yearly record of a need amount and of how far existing provision covers it, exceeds it
 * or falls short of it. All four amounts are stored as passed, and none of them is computed here.
 */
namespace Common_Base.Types.Finance
{
	public class VersorgungsLueckeImAlter
	{
		private readonly int jahr;
		private readonly decimal altersDeckungBestehendeVersorgung;
		private readonly decimal altersUeberversorgungBestehendeVersorgung;
		private readonly decimal altersVersorgungsluecke;
		private readonly decimal rentenbedarf;

		/// <summary>
		/// rentenbedarf is the second parameter, although its field is declared last. All four
		/// amounts are decimals, so a positional caller must follow this parameter order, not the
		/// field order.
		/// </summary>
		public VersorgungsLueckeImAlter(int jahr1, decimal rentenbedarf1, decimal altersDeckungBestehendeVersorgung1,
										decimal altersUeberversorgungBestehendeVersorgung1,decimal altersVersorgungsluecke1)
		{
			this.jahr = jahr1;
			this.rentenbedarf = rentenbedarf1;
			this.altersDeckungBestehendeVersorgung = altersDeckungBestehendeVersorgung1;
			this.altersUeberversorgungBestehendeVersorgung = altersUeberversorgungBestehendeVersorgung1;
			this.altersVersorgungsluecke = altersVersorgungsluecke1;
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

		public decimal getAltersVersorgungsluecke()
		{
			return altersVersorgungsluecke;
		}

		public decimal getAltersUeberversorgungBestehendeVersorgung()
		{
			return altersUeberversorgungBestehendeVersorgung;
		}
	}
}
