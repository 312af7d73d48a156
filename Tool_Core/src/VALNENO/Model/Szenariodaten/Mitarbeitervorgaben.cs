/*
 * Holds one employee's preset options for a scenario: a conversion flag, a percentage and a fixed
 * agZuschuss, a Beitragsdynamik rate, three proposal amounts with one Beitragsvorgabe each, the
 * chosen VorgabeAngebote, and three further switches. Each value lives in a private field with a
 * get/set (or is/set) method pair, and a C# property forwards to that pair, so both access styles
 * read and write the same field. No setter checks or converts what it is given.
 */
using System;

namespace Tool_Core.VALNENO.Model.Szenariodaten
{
	public class Mitarbeitervorgaben
	{
		// Voreinstellungen: 15%, 600, 1.200, 1.800
		private Boolean umwandlung;
		/// <summary>
		/// agZuschuss is kept as a fraction, so 0.15M stands for 15%; getAgZuschuss returns 0.15
		/// until setAgZuschuss or the AgZuschuss property replaces it.
		/// </summary>
		private Decimal agZuschuss = 0.15M;
		/// <summary>
		/// fixerAgZuschuss and beitragsdynamik have no initializer, so they read as 0 until a
		/// setter runs.
		/// </summary>
		private Decimal fixerAgZuschuss;
		private Decimal beitragsdynamik;
		/// <summary>
		/// The three proposals default to steps of 600 (600, 1200, 1800), but each is set on its
		/// own and nothing keeps them in order once callers change them.
		/// </summary>
		private Decimal vorschlag1 = 600;
		private Decimal vorschlag2 = 1200;
		private Decimal vorschlag3 = 1800;
		/// <summary>
		/// When no setter has run, vorgabeAngebot and the enum fields below hold their enum's zero
		/// value, and the two booleans hold false.
		/// </summary>
		private Types.VorgabeAngebote vorgabeAngebot;
		/// <summary>
		/// beitragsVorgabe1 to 3 are numbered like vorschlag1 to 3, and each is reached only
		/// through the method pair and property with the same digit in its V suffix.
		/// </summary>
		private Common_Base_Calc.Types.Enums.Beitragsvorgabe beitragsVorgabe1;
		private Common_Base_Calc.Types.Enums.Beitragsvorgabe beitragsVorgabe2;
		private Common_Base_Calc.Types.Enums.Beitragsvorgabe beitragsVorgabe3;
		private Boolean weitergabeSozialversicherungsersparnis;
		private Common_Base_Calc.Types.Enums.VLUmwidmung vlUmwidmung;
		private Common_Base_Calc.Types.Enums.ProzentAGZuschussArt prozentAGZuschussArt;

		public void setUmwandlung(bool value)
		{
			umwandlung = value;
		}

		public bool getUmwandlung()
		{
			return umwandlung;
		}

		public void setAgZuschuss(Decimal value) {
			agZuschuss = value;
		}
		public Decimal getAgZuschuss()
		{
			return agZuschuss;
		}
		public void setFixerAgZuschuss(Decimal value)
		{
			fixerAgZuschuss = value;
		}
		public Decimal getFixerAgZuschuss()
		{
			return fixerAgZuschuss;
		}
		public void setBeitragsdynamik(Decimal value)
		{
			beitragsdynamik = value;
		}
		public Decimal getBeitragsdynamik()
		{
			return beitragsdynamik;
		}
		public void setVorschlag1(Decimal value)
		{
			vorschlag1 = value;
		}
		public Decimal getVorschlag1()
		{
			return vorschlag1;
		}
		public void setVorschlag2(Decimal value)
		{
			vorschlag2 = value;
		}
		public Decimal getVorschlag2()
		{
			return vorschlag2;
		}
		public void setVorschlag3(Decimal value)
		{
			vorschlag3 = value;
		}
		public Decimal getVorschlag3()
		{
			return vorschlag3;
		}
		/// <summary>
		/// The method pair and property use the plural VorgabeAngebote, while the field they write
		/// is the singular vorgabeAngebot.
		/// </summary>
		public void setVorgabeAngebote(Types.VorgabeAngebote value)
		{
			vorgabeAngebot = value;
		}
		public Types.VorgabeAngebote getVorgabeAngebote()
		{
			return vorgabeAngebot;
		}
		/// <summary>
		/// For the three Beitragsvorgabe values the getters come before the setters, unlike the
		/// other pairs in this class.
		/// </summary>
		public Common_Base_Calc.Types.Enums.Beitragsvorgabe getBeitragsvorgabeV1()
		{
			return beitragsVorgabe1;
		}
		public Common_Base_Calc.Types.Enums.Beitragsvorgabe getBeitragsvorgabeV2()
		{
			return beitragsVorgabe2;
		}
		public Common_Base_Calc.Types.Enums.Beitragsvorgabe getBeitragsvorgabeV3()
		{
			return beitragsVorgabe3;
		}
		public void setBeitragsvorgabeV1(Common_Base_Calc.Types.Enums.Beitragsvorgabe beitragsvorgabe)
		{
			beitragsVorgabe1 = beitragsvorgabe;
		}
		public void setBeitragsvorgabeV2(Common_Base_Calc.Types.Enums.Beitragsvorgabe beitragsvorgabe)
		{
			beitragsVorgabe2 = beitragsvorgabe;
		}
		public void setBeitragsvorgabeV3(Common_Base_Calc.Types.Enums.Beitragsvorgabe beitragsvorgabe)
		{
			beitragsVorgabe3 = beitragsvorgabe;
		}
		/// <summary>
		/// This boolean getter uses an is prefix, unlike getUmwandlung, and the
		/// WeitergabeSozialversicherungsersparnis property forwards to it.
		/// </summary>
		public Boolean isWeitergabeSozialversicherungsersparnis()
		{
			return weitergabeSozialversicherungsersparnis;
		}
		public void setWeitergabeSozialversicherungsersparnis(Boolean value)
		{
			weitergabeSozialversicherungsersparnis = value;
		}
		public Common_Base_Calc.Types.Enums.VLUmwidmung getVLUmwidmung()
		{
			return vlUmwidmung;
		}
		public void setVLUmwidmung(Common_Base_Calc.Types.Enums.VLUmwidmung value) 
		{
			vlUmwidmung = value;
		}
		public Common_Base_Calc.Types.Enums.ProzentAGZuschussArt getProzentAGZuschussArt()
		{
			return this.prozentAGZuschussArt;
		}
		public void setProzentAGZuschussArt(Common_Base_Calc.Types.Enums.ProzentAGZuschussArt value)
		{
			this.prozentAGZuschussArt = value;
		}

		/// <summary>
		/// Each property below only forwards to its method pair, so logic added to a set method
		/// also applies when callers assign the property, while code that writes the field directly
		/// bypasses both.
		/// </summary>
		public Boolean Umwandlung
		{
			get { return this.getUmwandlung(); }
			set { this.setUmwandlung(value); }
		}

		public Decimal AgZuschuss
		{
			get { return this.getAgZuschuss(); }
			set { this.setAgZuschuss(value); }
		}

		public Decimal FixerAgZuschuss
		{
			get { return this.getFixerAgZuschuss(); }
			set { this.setFixerAgZuschuss(value); }
		}

		public Decimal Beitragsdynamik
		{
			get { return this.getBeitragsdynamik(); }
			set { this.setBeitragsdynamik(value); }
		}

		public Decimal Vorschlag1
		{
			get { return this.getVorschlag1(); }
			set { this.setVorschlag1(value); }
		}

		public Decimal Vorschlag2
		{
			get { return this.getVorschlag2(); }
			set { this.setVorschlag2(value); }
		}

		public Decimal Vorschlag3
		{
			get { return this.getVorschlag3(); }
			set { this.setVorschlag3(value); }
		}

		public Types.VorgabeAngebote VorgabeAngebote
		{
			get { return this.getVorgabeAngebote(); }
			set { this.setVorgabeAngebote(value); }
		}

		public Common_Base_Calc.Types.Enums.Beitragsvorgabe BeitragsvorgabeV1
		{
			get { return this.getBeitragsvorgabeV1(); }
			set { this.setBeitragsvorgabeV1(value); }
		}

		public Common_Base_Calc.Types.Enums.Beitragsvorgabe BeitragsvorgabeV2
		{
			get { return this.getBeitragsvorgabeV2(); }
			set { this.setBeitragsvorgabeV2(value); }
		}

		public Common_Base_Calc.Types.Enums.Beitragsvorgabe BeitragsvorgabeV3
		{
			get { return this.getBeitragsvorgabeV3(); }
			set { this.setBeitragsvorgabeV3(value); }
		}

		public Boolean WeitergabeSozialversicherungsersparnis
		{
			get { return this.isWeitergabeSozialversicherungsersparnis(); }
			set { this.setWeitergabeSozialversicherungsersparnis(value); }
		}

		/// <summary>
		/// The property has the same name as its enum type, which C# allows.
		/// </summary>
		public Common_Base_Calc.Types.Enums.VLUmwidmung VLUmwidmung
		{
			get { return this.getVLUmwidmung(); }
			set { this.setVLUmwidmung(value); }
		}

		public Common_Base_Calc.Types.Enums.ProzentAGZuschussArt ProzentAGZuschussArt
		{
			get { return this.getProzentAGZuschussArt(); }
			set { this.setProzentAGZuschussArt(value); }
		}
	}
}
