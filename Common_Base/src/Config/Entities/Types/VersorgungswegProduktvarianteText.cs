/*
 * Holds the text settings of one row: a pension type, a flag about hiding variants in a report,
 * three parallel groups of six strings (variant text, print text and product short name) and one
 * default product name. Each value can be read and written in two ways, through Java-style
 * get/set/is methods or through C# properties. Both ways use the same private field, so a value
 * written one way is seen the other way at once. No member checks or changes a value, and null
 * passes straight through. The class is marked serializable, so its private fields are what
 * runtime serialization stores.
 */
using System;

using Common_Base_Calc.Types.Enums;


namespace Common_Base.Config.Entities.Types
{
	/// <summary>
	/// Entity class for table VERSORGUNGSWEG_PRODUKTVARIANTE_TEXT
	/// </summary>
	[Serializable()]
	public class VersorgungswegProduktvarianteText
	{
		// ***********************
		// *** Attribute       ***
		// ***********************

		private Rententyp rententyp = Rententyp.ALTERSRENTE;
		/// <summary>
		/// Starts false; the class itself never reads this flag, it only stores it for
		/// isHideVarianteInReport and HideVarianteInReport.
		/// </summary>
		private bool hideVarianteInReport = false;
		/// <summary>
		/// Variant texts 1 to 6 start as String.Empty rather than null, so a row built with the
		/// parameterless constructor returns a non-null string from each of these getters.
		/// </summary>
		private string textVariante1 = String.Empty;
		private string textVariante2 = String.Empty;
		private string textVariante3 = String.Empty;
		private string textVariante4 = String.Empty;
		private string textVariante5 = String.Empty;
		private string textVariante6 = String.Empty;

		/// <summary>
		/// Print texts share the numbering 1 to 6 with the variant texts and short names, but the
		/// class keeps no link between slots with the same number; each is set and read on its own.
		/// </summary>
		private string textfuerDruckVariante1 = String.Empty;
		private string textfuerDruckVariante2 = String.Empty;
		private string textfuerDruckVariante3 = String.Empty;
		private string textfuerDruckVariante4 = String.Empty;
		private string textfuerDruckVariante5 = String.Empty;
		private string textfuerDruckVariante6 = String.Empty;

		/// <summary>
		/// Short names also start as String.Empty, so on a fresh instance each of them is non-null,
		/// like the two groups above.
		/// </summary>
		private string produktShortNameV1 = String.Empty;
		private string produktShortNameV2 = String.Empty;
		private string produktShortNameV3 = String.Empty;
		private string produktShortNameV4 = String.Empty;
		private string produktShortNameV5 = String.Empty;
		private string produktShortNameV6 = String.Empty;
		/// <summary>
		/// This is the only string field with no initializer, so it stays null until the long
		/// constructor or a setter assigns it.
		/// </summary>
		private string produktDefaultName;

		// ******************************
		// *** Constructor              *
		// ******************************
		public VersorgungswegProduktvarianteText()
		{
		}

		/// <summary>
		/// The argument order does not follow the field order: after texts 1 to 3 and print texts 1
		/// to 3 come texts 4 and 5, print texts 4 and 5, short names 1 to 5 and the default name,
		/// and only then the three sixth-slot values. Because nearly all parameters are strings,
		/// swapped arguments still compile. For example, the 18th argument is produktDefaultName
		/// and the 19th is textVariante6.
		/// </summary>
		public VersorgungswegProduktvarianteText(Rententyp rententyp, bool hideVarianteInReport, string textVariante1, string textVariante2, string textVariante3,
			string textfuerDruckVariante1, string textfuerDruckVariante2, string textfuerDruckVariante3, string textVariante4, string textVariante5, string textfuerDruckVariante4,
			string textfuerDruckVariante5, string produktShortNameV1, string produktShortNameV2, string produktShortNameV3, string produktShortNameV4, string produktShortNameV5, 
			string produktDefaultName, string textVariante6, string textfuerDruckVariante6, 	string produktShortNameV6) : this()
		{
			// The field initializers have already set the defaults before this body runs; each
			// assignment here replaces a default, with null if null was passed.
			this.rententyp = rententyp;
			this.hideVarianteInReport = hideVarianteInReport;
			this.textVariante1 = textVariante1;
			this.textVariante2 = textVariante2;
			this.textVariante3 = textVariante3;
			this.textVariante4 = textVariante4;
			this.textVariante5 = textVariante5;
			this.textfuerDruckVariante1 = textfuerDruckVariante1;
			this.textfuerDruckVariante2 = textfuerDruckVariante2;
			this.textfuerDruckVariante3 = textfuerDruckVariante3;
			this.textfuerDruckVariante4 = textfuerDruckVariante4;
			this.textfuerDruckVariante5 = textfuerDruckVariante5;
			this.textVariante6 = textVariante6;
			this.textfuerDruckVariante6 = textfuerDruckVariante6;
			// Short names and the default name go through their setters, while the other fields
			// are assigned directly; because these setters only assign, the result is the same.
			setProduktShortNameV1(produktShortNameV1);
			setProduktShortNameV2(produktShortNameV2);
			setProduktShortNameV3(produktShortNameV3);
			setProduktShortNameV4(produktShortNameV4);
			setProduktShortNameV5(produktShortNameV5);
			setProduktShortNameV6(produktShortNameV6);
			setProduktDefaultName(produktDefaultName);
		}

		/// <summary>
		/// The get/set methods here and the properties further down are two routes to the same
		/// fields, so a check added to one route is not applied to values written through the
		/// other.
		/// </summary>
		public void setRententyp(Rententyp value)
		{
			this.rententyp = value;
		}

		public Rententyp getRententyp()
		{
			return this.rententyp;
		}

		public void setHideVarianteInReport(bool value)
		{
			this.hideVarianteInReport = value;
		}

		/// <summary>
		/// Uses the is prefix because it returns a bool; it reads the same field as the
		/// HideVarianteInReport property.
		/// </summary>
		public bool isHideVarianteInReport()
		{
			return this.hideVarianteInReport;
		}

		/// <summary>
		/// Stores the value as given, null or empty included; the matching getter returns exactly
		/// this reference.
		/// </summary>
		public void setTextVariante1(string value)
		{
			textVariante1 = value;
		}

		public string getTextVariante1()
		{
			return textVariante1;
		}

		public void setTextVariante2(string value)
		{
			textVariante2 = value;
		}

		public string getTextVariante2()
		{
			return textVariante2;
		}

		public void setTextVariante3(string value)
		{
			textVariante3 = value;
		}

		public string getTextVariante3()
		{
			return textVariante3;
		}

		public void setTextVariante4(string value)
		{
			textVariante4 = value;
		}

		public string getTextVariante4()
		{
			return textVariante4;
		}

		public void setTextVariante5(string value)
		{
			textVariante5 = value;
		}

		public string getTextVariante5()
		{
			return textVariante5;
		}

		public void setTextVariante6(string value)
		{
			this.textVariante6 = value;
		}

		public string getTextVariante6()
		{
			return textVariante6;
		}

		/// <summary>
		/// Print-text setters do no checks either; whatever is stored here is what
		/// getTextfuerDruckVariante1 and TextfuerDruckVariante1 return.
		/// </summary>
		public void setTextfuerDruckVariante1(string value)
		{
			textfuerDruckVariante1 = value;
		}

		public string getTextfuerDruckVariante1()
		{
			return textfuerDruckVariante1;
		}

		public void setTextfuerDruckVariante2(string value)
		{
			textfuerDruckVariante2 = value;
		}

		public string getTextfuerDruckVariante2()
		{
			return textfuerDruckVariante2;
		}

		public void setTextfuerDruckVariante3(string value)
		{
			textfuerDruckVariante3 = value;
		}

		public string getTextfuerDruckVariante3()
		{
			return textfuerDruckVariante3;
		}

		public void setTextfuerDruckVariante4(string value)
		{
			textfuerDruckVariante4 = value;
		}

		public string getTextfuerDruckVariante4()
		{
			return textfuerDruckVariante4;
		}

		public void setTextfuerDruckVariante5(string value)
		{
			textfuerDruckVariante5 = value;
		}

		public string getTextfuerDruckVariante5()
		{
			return textfuerDruckVariante5;
		}

		public void setTextfuerDruckVariante6(string value)
		{
			textfuerDruckVariante6 = value;
		}

		public string getTextfuerDruckVariante6()
		{
			return textfuerDruckVariante6;
		}

		/// <summary>
		/// Also called by the long constructor, so any logic added here would run during
		/// construction as well.
		/// </summary>
		public void setProduktShortNameV1(string value)
		{
			produktShortNameV1 = value;
		}

		public string getProduktShortNameV1()
		{
			return produktShortNameV1;
		}

		public void setProduktShortNameV2(string value)
		{
			produktShortNameV2 = value;
		}

		public string getProduktShortNameV2()
		{
			return produktShortNameV2;
		}

		public void setProduktShortNameV3(string value)
		{
			produktShortNameV3 = value;
		}

		public string getProduktShortNameV3()
		{
			return produktShortNameV3;
		}

		public void setProduktShortNameV4(string value)
		{
			produktShortNameV4 = value;
		}

		public string getProduktShortNameV4()
		{
			return produktShortNameV4;
		}

		public void setProduktShortNameV5(string value)
		{
			produktShortNameV5 = value;
		}

		public string getProduktShortNameV5()
		{
			return produktShortNameV5;
		}

		public void setProduktShortNameV6(string value)
		{
			produktShortNameV6 = value;
		}

		public string getProduktShortNameV6()
		{
			return produktShortNameV6;
		}

		/// <summary>
		/// A null stored here stays null; getProduktDefaultName does not replace it with an empty
		/// string.
		/// </summary>
		public void setProduktDefaultName(string value)
		{
			produktDefaultName = value;
		}
		
		/// <summary>
		/// On a fresh instance this returns null, unlike every other string getter in the class.
		/// </summary>
		public string getProduktDefaultName()
		{
			return produktDefaultName;
		}

		/// <summary>
		/// The property has the same name as its enum type; C# allows this and picks the type or
		/// the property from context, so Rententyp.ALTERSRENTE in the field initializer still names
		/// the enum member.
		/// </summary>
		public Rententyp Rententyp
		{
			get {return rententyp;}
			set {rententyp = value;}
		}
		public bool HideVarianteInReport
		{
			get {return hideVarianteInReport;}
			set {hideVarianteInReport = value;}
		}
		/// <summary>
		/// Each property from here on reads and writes the same field as the matching get/set pair
		/// above, so either route can be used.
		/// </summary>
		public string TextVariante1
		{
			get {return textVariante1;}
			set {textVariante1 = value;}
		}
		public string TextVariante2
		{
			get {return textVariante2;}
			set {textVariante2 = value;}
		}
		public string TextVariante3
		{
			get {return textVariante3;}
			set {textVariante3 = value;}
		}
		public string TextVariante4
		{
			get {return textVariante4;}
			set {textVariante4 = value;}
		}
		public string TextVariante5
		{
			get {return textVariante5;}
			set {textVariante5 = value;}
		}
		/// <summary>
		/// Sixth-slot properties sit next to slots 1 to 5 here, but in the long constructor they
		/// come last.
		/// </summary>
		public string TextVariante6 {
			get { return textVariante6; }
			set { textVariante6 = value; }
		}
		public string TextfuerDruckVariante1
		{
			get {return textfuerDruckVariante1;}
			set {textfuerDruckVariante1 = value;}
		}
		public string TextfuerDruckVariante2
		{
			get {return textfuerDruckVariante2;}
			set {textfuerDruckVariante2 = value;}
		}
		public string TextfuerDruckVariante3
		{
			get {return textfuerDruckVariante3;}
			set {textfuerDruckVariante3 = value;}
		}
		public string TextfuerDruckVariante4
		{
			get {return textfuerDruckVariante4;}
			set {textfuerDruckVariante4 = value;}
		}
		public string TextfuerDruckVariante5
		{
			get {return textfuerDruckVariante5;}
			set {textfuerDruckVariante5 = value;}
		}
		public string TextfuerDruckVariante6 {
			get { return textfuerDruckVariante6; }
			set { textfuerDruckVariante6 = value; }
		}
		/// <summary>
		/// Short-name properties write the field directly, bypassing setProduktShortNameV1 and the
		/// other setters, which matters only if those setters ever do more than assign.
		/// </summary>
		public string ProduktShortNameV1
		{
			get {return produktShortNameV1;}
			set {produktShortNameV1 = value;}
		}
		public string ProduktShortNameV2
		{
			get {return produktShortNameV2;}
			set {produktShortNameV2 = value;}
		}
		public string ProduktShortNameV3
		{
			get {return produktShortNameV3;}
			set {produktShortNameV3 = value;}
		}
		public string ProduktShortNameV4
		{
			get {return produktShortNameV4;}
			set {produktShortNameV4 = value;}
		}
		public string ProduktShortNameV5
		{
			get {return produktShortNameV5;}
			set {produktShortNameV5 = value;}
		}
		public string ProduktShortNameV6 {
			get { return produktShortNameV6; }
			set { produktShortNameV6 = value; }
		}
		/// <summary>
		/// As with getProduktDefaultName, this returns null on an instance made with the
		/// parameterless constructor, because its backing field has no initializer.
		/// </summary>
		public string ProduktDefaultName
		{
			get {return produktDefaultName;}
			set {produktDefaultName = value;}
		}

	}
}
