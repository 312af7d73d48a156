/*
 * Keeps seven yearly values as one immutable record, a year plus six decimal amounts. The
 * constructor copies its arguments into readonly fields, and the get methods return them
 * unchanged. Nothing is calculated, compared or checked here, so any link between the amounts is
 * up to the code that builds the object.
 */
namespace Common_Base.Types.Finance
{
	public class KrankenPflegeVersicherungGesetzlich
	{
		/// <summary>
		/// Every field is readonly, so an instance cannot change after construction; to alter one
		/// amount, create a new object.
		/// </summary>
		private readonly int jahr;
		private readonly decimal gesetzlicheAltersRente;
		private readonly decimal sozialversicherungsVersorgungsbezuege;
		private readonly decimal sonstigeBezuege;
		private readonly decimal beitragsbemessungsgrenzeKrankenversicherung;
		private readonly decimal beitragKrankenPflegeVersicherung;
		private readonly decimal landwirtschaftlicheAlterkasse;

		/// <summary>
		/// The parameter order differs from the field order: sonstigeBezuege comes last, after
		/// landwirtschaftlicheAlterkasse. All six amounts are decimals, so swapped arguments
		/// compile without any error and land in the wrong field.
		/// </summary>
		public KrankenPflegeVersicherungGesetzlich(int jahr, decimal gesetzlicheAltersRente, decimal sozialversicherungsVersorgungsbezuege, decimal beitragsbemessungsgrenzeKrankenversicherung, decimal beitragKrankenPflegeVersicherung, decimal landwirtschaftlicheAlterkasse, decimal sonstigeBezuege)
		{
			this.jahr = jahr;
			this.gesetzlicheAltersRente = gesetzlicheAltersRente;
			this.sozialversicherungsVersorgungsbezuege = sozialversicherungsVersorgungsbezuege;
			this.beitragsbemessungsgrenzeKrankenversicherung = beitragsbemessungsgrenzeKrankenversicherung;
			this.beitragKrankenPflegeVersicherung = beitragKrankenPflegeVersicherung;
			this.landwirtschaftlicheAlterkasse = landwirtschaftlicheAlterkasse;
			this.sonstigeBezuege = sonstigeBezuege;
		}

		public int getJahr()
		{
			return jahr;
		}

		public decimal getGesetzlicheAltersRente()
		{
			return gesetzlicheAltersRente;
		}

		public decimal getLandwirtschaftlicheAlterkasse()
		{
			return landwirtschaftlicheAlterkasse;
		}

		public decimal getSozialversicherungsVersorgungsbezuege()
		{
			return sozialversicherungsVersorgungsbezuege;
		}

		public decimal getSonstigeBezuege()
		{
			return sonstigeBezuege;
		}

		public decimal getBeitragsbemessungsgrenzeKrankenversicherung()
		{
			return beitragsbemessungsgrenzeKrankenversicherung;
		}

		public decimal getBeitragKrankenPflegeVersicherung()
		{
			return beitragKrankenPflegeVersicherung;
		}
	}
}
