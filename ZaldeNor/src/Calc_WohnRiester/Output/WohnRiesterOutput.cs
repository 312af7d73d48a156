using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using ZaldeNor.Calc_Financial.Types;
using ZaldeNor.Calc_WohnRiester.Input;

namespace ZaldeNor.Calc_WohnRiester.Output
{
	/// <summary> Diese Klasse ist ein Javabean, welche den Output
	/// der Wohn-Riester-Rechner-Klasse kapselt
	/// </summary>
	
	
	public sealed class WohnRiesterOutput
	{
		/// <summary>
		/// Set once by the constructor, and the setter can replace it. It is the same input object
		/// the calculator validated, including any pension end date that validation filled in.
		/// </summary>
		private WohnRiesterInput input;
		/// <summary>
		/// The three contract objects are created with each output and are readonly. Callers fill
		/// them in place through the getters, so there are no setters and the references never
		/// change.
		/// </summary>
		private readonly Vertrag bausparvertragOhneRiester = new Vertrag();
		private readonly Vertrag bausparvertragMitRiester = new Vertrag();
		private readonly Vertrag riesterRentenVertrag = new Vertrag();
		/// <summary>
		/// Has no initializer, so it stays null until the setter is called. Every other series
		/// field starts as an empty list.
		/// </summary>
		private OutputEndKapitalwertEinerZahlungsreihe eigenkapitalwertWiederanlageSteuerersparnisAlleJahre;
		/// <summary>
		/// All decimal totals start at 0, so a total that no phase writes reads as 0, not as
		/// missing.
		/// </summary>
		private decimal eigenkapitalwertWiederanlageSteuerersparnisAnsparEndjahr = 0;
		private decimal summeRiesterFoerderungDarlehensphase = 0;
		private decimal summeRiesterFoerderungAnsparphase = 0;
		/// <summary>
		/// Provisional average for the loan phase. It is kept apart from the final sum of the loan
		/// phase.
		/// </summary>
		private decimal vorlaeufigerSchnittRiesterFoerderungDarlehensphase = 0;
		private decimal vorlaeufigeSummeRiesterFoerderungDarlehensphase = 0;
		
		/// <summary>
		/// The two provisional series are readonly and have no setter. They can only be filled in
		/// place through their getters, and they are never replaced.
		/// </summary>
		private readonly IListJN<BetragDatum> vorlaeufigeSteuerersparnisAlleJahre = new ListJN<BetragDatum>();
		private readonly IListJN<BetragDatum> vorlaeufigeZulagen = new ListJN<BetragDatum>();
		private decimal summeZulagenAnsparphase = 0;
		private decimal summeSteuerersparnisAnsparphase = 0;
		private decimal summeEigenbeitragAnsparphase = 0;
		private decimal summeNettobeitragAnsparphase = 0;
		private decimal summeZinsenWiederanlageSteuerersparnis = 0;
		
		/// <summary>
		/// The combined-loan contracts follow the same rule as the contracts above: they are
		/// created here, are readonly and are filled through their getters.
		/// </summary>
		private readonly Vertrag kombiDarlehenOhneRiester = new Vertrag();
		private readonly Vertrag kombiDarlehenMitRiester = new Vertrag();
		
		/// <summary>
		/// The date fields start as fresh DateTimeJN instances, not null. Each setter replaces the
		/// instance, and the previous one is no longer referenced here.
		/// </summary>
		private DateTimeJN ansparEndjahr = new DateTimeJN();
		/// <summary>
		/// The list fields below can be swapped by their setters, and passing null makes the getter
		/// return null. The getter hands out the stored list itself, so changes a caller makes show
		/// up in this output.
		/// </summary>
		private IListJN<BetragDatum> sparleistungMaximalFoerderbarAlleJahre = new ListJN<BetragDatum>();
		private DateTimeJN darlehensStartjahr = new DateTimeJN();
		private DateTimeJN darlehensEndjahr = new DateTimeJN();
		private DateTimeJN bauspardarlehensEndjahr = new DateTimeJN();
		private DateTimeJN besteuerungsStartJahr = new DateTimeJN();
		private DateTimeJN besteuerungsEndJahr = new DateTimeJN();
		private IListJN<BetragDatum> zulagenAnsparphaseAlleJahre = new ListJN<BetragDatum>();
		private IListJN<BetragDatum> steuerersparnisAnsparphaseAlleJahre = new ListJN<BetragDatum>();
		private IListJN<BetragDatum> vorlaeufigerEigenbeitragAlleJahre = new ListJN<BetragDatum>();
		private IListJN<BetragDatum> eigenbeitragAnsparphaseAlleJahre = new ListJN<BetragDatum>();
		private IListJN<BetragDatum> vorlaeufigerNettobeitragAlleJahre = new ListJN<BetragDatum>();
		private IListJN<BetragDatum> nettobeitragAnsparphaseAlleJahre = new ListJN<BetragDatum>();
		private DateTimeJN finanzierungsbausparDarlehensStartjahr = new DateTimeJN();
		/// <summary>
		/// "Effektiv" is kept as a separate field from the start year. Callers must set it
		/// themselves, because nothing here derives it.
		/// </summary>
		private DateTimeJN finanzierungsbausparDarlehensEndjahrEffektiv = new DateTimeJN();
		
		/// <summary> Constructor of Class <code>WohnRiesterOutput</code>.
		/// 
		/// * @param input
		/// * The associated WohnRiesterInput
		/// </summary>
		
		public WohnRiesterOutput(WohnRiesterInput input)
		{
			// Goes through the setter, so the constructor and later calls to setInput store the
			// field the same way.
			setInput(input);
		}
		
		/// <param name="DateTimeJN">
		/// value to set to attribute ansparEndjahr
		/// </summary>
		public void  setAnsparEndjahr(DateTimeJN value)
		{
			// Stores the reference that is passed in. A later change to that DateTimeJN object
			// also changes this output.
			this.ansparEndjahr = value;
		}
		/// 
		/// <returns> Returns the attribute <code>ansparEndjahr</code>
		/// </returns>
		public DateTimeJN getAnsparEndjahr()
		{
			return this.ansparEndjahr;
		}
		/// <param name="IListJN">
		/// value to set to attribute sparleistungMaximalFoerderbarAlleJahre
		/// </summary>
		public void  setSparleistungMaximalFoerderbarAlleJahre(IListJN<BetragDatum> value)
		{
			// Replaces the whole list reference. The previous list is not merged into the new one.
			this.sparleistungMaximalFoerderbarAlleJahre = value;
		}
		/// 
		/// <returns> Returns the attribute <code>sparleistungMaximalFoerderbarAlleJahre</code>
		/// </returns>
		public IListJN<BetragDatum> getSparleistungMaximalFoerderbarAlleJahre()
		{
			return this.sparleistungMaximalFoerderbarAlleJahre;
		}
		/// <param name="IListJN">
		/// value to set to attribute steuerersparnisAnsparphaseAlleJahre
		/// </summary>
		public void  setSteuerersparnisAnsparphaseAlleJahre(IListJN<BetragDatum> value)
		{
			this.steuerersparnisAnsparphaseAlleJahre = value;
		}
		/// 
		/// <returns> Returns the attribute <code>steuerersparnisAnsparphaseAlleJahre</code>
		/// </returns>
		public IListJN<BetragDatum> getSteuerersparnisAnsparphaseAlleJahre()
		{
			return this.steuerersparnisAnsparphaseAlleJahre;
		}
		/// <param name="IListJN">
		/// value to set to attribute zulagenAnsparphaseAlleJahre
		/// </summary>
		public void  setZulagenAnsparphaseAlleJahre(IListJN<BetragDatum> value)
		{
			this.zulagenAnsparphaseAlleJahre = value;
		}
		/// 
		/// <returns> Returns the attribute <code>zulagenAnsparphaseAlleJahre</code>
		/// </returns>
		public IListJN<BetragDatum> getZulagenAnsparphaseAlleJahre()
		{
			return this.zulagenAnsparphaseAlleJahre;
		}
		/// <param name="IListJN">
		/// value to set to attribute eigenbeitragAnsparphaseAlleJahre
		/// </summary>
		public void  setEigenbeitragAnsparphaseAlleJahre(IListJN<BetragDatum> value)
		{
			this.eigenbeitragAnsparphaseAlleJahre = value;
		}
		/// 
		/// <returns> Returns the attribute <code>eigenbeitragAnsparphaseAlleJahre</code>
		/// </returns>
		public IListJN<BetragDatum> getEigenbeitragAnsparphaseAlleJahre()
		{
			return this.eigenbeitragAnsparphaseAlleJahre;
		}
		/// <param name="IListJN">
		/// value to set to attribute nettobeitragAnsparphaseAlleJahre
		/// </summary>
		public void  setNettobeitragAnsparphaseAlleJahre(IListJN<BetragDatum> value)
		{
			this.nettobeitragAnsparphaseAlleJahre = value;
		}
		/// 
		/// <returns> Returns the attribute <code>nettobeitragAnsparphaseAlleJahre</code>
		/// </returns>
		public IListJN<BetragDatum> getNettobeitragAnsparphaseAlleJahre()
		{
			return this.nettobeitragAnsparphaseAlleJahre;
		}
		/// <param name="OutputEndKapitalwertEinerZahlungsreihe">
		/// value to set to attribute eigenkapitalwertWiederanlageSteuerersparnisAlleJahre
		/// </summary>
		public void  setEigenkapitalwertWiederanlageSteuerersparnisAlleJahre(OutputEndKapitalwertEinerZahlungsreihe value)
		{
			// Accepts null, and the getter then returns null again.
			this.eigenkapitalwertWiederanlageSteuerersparnisAlleJahre = value;
		}
		/// 
		/// <returns> Returns the attribute <code>eigenkapitalwertWiederanlageSteuerersparnisAlleJahre</code>
		/// </returns>
		public OutputEndKapitalwertEinerZahlungsreihe getEigenkapitalwertWiederanlageSteuerersparnisAlleJahre()
		{
			return this.eigenkapitalwertWiederanlageSteuerersparnisAlleJahre;
		}
		/// <param name="decimal">
		/// value to set to attribute eigenkapitalwertWiederanlageSteuerersparnisAnsparEndjahr
		/// </summary>
		public void  setEigenkapitalwertWiederanlageSteuerersparnisAnsparEndjahr(decimal value)
		{
			this.eigenkapitalwertWiederanlageSteuerersparnisAnsparEndjahr = value;
		}
		/// 
		/// <returns> Returns the attribute <code>eigenkapitalwertWiederanlageSteuerersparnisAnsparEndjahr</code>
		/// </returns>
		public decimal getEigenkapitalwertWiederanlageSteuerersparnisAnsparEndjahr()
		{
			return this.eigenkapitalwertWiederanlageSteuerersparnisAnsparEndjahr;
		}
		/// <param name="decimal">
		/// value to set to attribute summeZulagenAnsparphase
		/// </summary>
		public void  setSummeZulagenAnsparphase(decimal value)
		{
			this.summeZulagenAnsparphase = value;
		}
		/// 
		/// <returns> Returns the attribute <code>summeZulagenAnsparphase</code>
		/// </returns>
		public decimal getSummeZulagenAnsparphase()
		{
			return this.summeZulagenAnsparphase;
		}
		/// <param name="decimal">
		/// value to set to attribute summeEigenbeitragAnsparphase
		/// </summary>
		public void  setSummeEigenbeitragAnsparphase(decimal value)
		{
			this.summeEigenbeitragAnsparphase = value;
		}
		/// 
		/// <returns> Returns the attribute <code>summeEigenbeitragAnsparphase</code>
		/// </returns>
		public decimal getSummeEigenbeitragAnsparphase()
		{
			return this.summeEigenbeitragAnsparphase;
		}
		/// <param name="decimal">
		/// value to set to attribute summeSteuerersparnisAnsparphase
		/// </summary>
		public void  setSummeSteuerersparnisAnsparphase(decimal value)
		{
			this.summeSteuerersparnisAnsparphase = value;
		}
		/// 
		/// <returns> Returns the attribute <code>summeSteuerersparnisAnsparphase</code>
		/// </returns>
		public decimal getSummeSteuerersparnisAnsparphase()
		{
			return this.summeSteuerersparnisAnsparphase;
		}
		/// <param name="decimal">
		/// value to set to attribute summeNettobeitragAnsparphase
		/// </summary>
		public void  setSummeNettobeitragAnsparphase(decimal value)
		{
			this.summeNettobeitragAnsparphase = value;
		}
		/// 
		/// <returns> Returns the attribute <code>summeNettobeitragAnsparphase</code>
		/// </returns>
		public decimal getSummeNettobeitragAnsparphase()
		{
			return this.summeNettobeitragAnsparphase;
		}
		/// <param name="DateTimeJN">
		/// value to set to attribute besteuerungsStartJahr
		/// </summary>
		public void  setBesteuerungsStartJahr(DateTimeJN value)
		{
			this.besteuerungsStartJahr = value;
		}
		/// 
		/// <returns> Returns the attribute <code>besteuerungsStartJahr</code>
		/// </returns>
		public DateTimeJN getBesteuerungsStartJahr()
		{
			return this.besteuerungsStartJahr;
		}
		/// <param name="DateTimeJN">
		/// value to set to attribute besteuerungsEndJahr
		/// </summary>
		public void  setBesteuerungsEndJahr(DateTimeJN value)
		{
			this.besteuerungsEndJahr = value;
		}
		/// 
		/// <returns> Returns the attribute <code>besteuerungsEndJahr</code>
		/// </returns>
		public DateTimeJN getBesteuerungsEndJahr()
		{
			return this.besteuerungsEndJahr;
		}
		/// <param name="DateTimeJN">
		/// value to set to attribute darlehensStartjahr
		/// </summary>
		public void  setDarlehensStartjahr(DateTimeJN value)
		{
			this.darlehensStartjahr = value;
		}
		/// 
		/// <returns> Returns the attribute <code>darlehensStartjahr</code>
		/// </returns>
		public DateTimeJN getDarlehensStartjahr()
		{
			return this.darlehensStartjahr;
		}
		/// <param name="DateTimeJN">
		/// value to set to attribute darlehensEndjahr
		/// </summary>
		public void  setDarlehensEndjahr(DateTimeJN value)
		{
			this.darlehensEndjahr = value;
		}
		/// 
		/// <returns> Returns the attribute <code>darlehensEndjahr</code>
		/// </returns>
		public DateTimeJN getDarlehensEndjahr()
		{
			return this.darlehensEndjahr;
		}
		/// <param name="DateTimeJN">
		/// value to set to attribute bauspardarlehensEndjahr
		/// </summary>
		public void  setBauspardarlehensEndjahr(DateTimeJN value)
		{
			this.bauspardarlehensEndjahr = value;
		}
		/// 
		/// <returns> Returns the attribute <code>bauspardarlehensEndjahr</code>
		/// </returns>
		public DateTimeJN getBauspardarlehensEndjahr()
		{
			return this.bauspardarlehensEndjahr;
		}
		/// <param name="decimal">
		/// value to set to attribute summeRiesterFoerderungAnsparphase
		/// </summary>
		public void  setSummeRiesterFoerderungAnsparphase(decimal value)
		{
			this.summeRiesterFoerderungAnsparphase = value;
		}
		/// 
		/// <returns> Returns the attribute <code>summeRiesterFoerderungAnsparphase</code>
		/// </returns>
		public decimal getSummeRiesterFoerderungAnsparphase()
		{
			return this.summeRiesterFoerderungAnsparphase;
		}
		/// <param name="WohnRiesterInput">
		/// value to set to attribute input
		/// </summary>
		public void  setInput(WohnRiesterInput value)
		{
			// Replaces only the reference. Values already derived from the old input stay in this
			// output unchanged.
			this.input = value;
		}
		/// 
		/// <returns> Returns the attribute <code>input</code>
		/// </returns>
		public WohnRiesterInput getInput()
		{
			return this.input;
		}
		/// 
		/// <returns> Returns the attribute <code>bausparvertragOhneRiester</code></returns>
		public Vertrag getBausparvertragOhneRiester()
		{
			// Returns the live contract object. Writing to it fills this output directly.
			return this.bausparvertragOhneRiester;
		}
		/// 
		/// <returns> Returns the attribute <code>bausparvertragMitRiester</code></returns>
		public Vertrag getBausparvertragMitRiester()
		{
			return this.bausparvertragMitRiester;
		}
		/// 
		/// <returns> Returns the attribute <code>riesterRentenVertrag</code></returns>
		public Vertrag getRiesterRentenVertrag()
		{
			return this.riesterRentenVertrag;
		}
		/// <param name="decimal">
		/// value to set to attribute vorlaeufigerSchnittRiesterFoerderungDarlehensphase
		/// </summary>
		public void  setVorlaeufigerSchnittRiesterFoerderungDarlehensphase(decimal value)
		{
			this.vorlaeufigerSchnittRiesterFoerderungDarlehensphase = value;
		}
		/// 
		/// <returns> Returns the attribute <code>vorlaeufigerSchnittRiesterFoerderungDarlehensphase</code>
		/// </returns>
		public decimal getVorlaeufigerSchnittRiesterFoerderungDarlehensphase()
		{
			return this.vorlaeufigerSchnittRiesterFoerderungDarlehensphase;
		}
		/// <param name="decimal">
		/// value to set to attribute vorlaeufigeSummeRiesterFoerderungDarlehensphase
		/// </summary>
		public void  setVorlaeufigeSummeRiesterFoerderungDarlehensphase(decimal value)
		{
			this.vorlaeufigeSummeRiesterFoerderungDarlehensphase = value;
		}
		/// 
		/// <returns> Returns the attribute <code>vorlaeufigeSummeRiesterFoerderungDarlehensphase</code>
		/// </returns>
		public decimal getVorlaeufigeSummeRiesterFoerderungDarlehensphase()
		{
			return this.vorlaeufigeSummeRiesterFoerderungDarlehensphase;
		}
		/// 
		/// <returns> Returns the attribute <code>vorlaeufigeZulagen</code></returns>
		public IListJN<BetragDatum> getVorlaeufigeZulagen()
		{
			// Returns the live provisional list. Adding entries to it is the only way this series
			// gets filled.
			return this.vorlaeufigeZulagen;
		}
		/// 
		/// <returns> Returns the attribute <code>vorlaeufigeSteuerersparnisAlleJahre</code></returns>
		public IListJN<BetragDatum> getVorlaeufigeSteuerersparnisAlleJahre()
		{
			return this.vorlaeufigeSteuerersparnisAlleJahre;
		}
		/// <param name="decimal">
		/// value to set to attribute summeRiesterFoerderungDarlehensphase
		/// </summary>
		public void  setSummeRiesterFoerderungDarlehensphase(decimal value)
		{
			this.summeRiesterFoerderungDarlehensphase = value;
		}
		/// 
		/// <returns> Returns the attribute <code>summeRiesterFoerderungDarlehensphase</code>
		/// </returns>
		public decimal getSummeRiesterFoerderungDarlehensphase()
		{
			return this.summeRiesterFoerderungDarlehensphase;
		}
		/// <param name="IListJN">
		/// value to set to attribute vorlaeufigerEigenbeitragAlleJahre</param>
		public void  setVorlaeufigerEigenbeitragAlleJahre(IListJN<BetragDatum> value)
		{
			// Unlike the two readonly provisional series, this one can be replaced completely.
			this.vorlaeufigerEigenbeitragAlleJahre = value;
		}
		/// 
		/// <returns> Returns the attribute <code>vorlaeufigerEigenbeitragAlleJahre</code>
		/// </returns>
		public IListJN<BetragDatum> getVorlaeufigerEigenbeitragAlleJahre()
		{
			return this.vorlaeufigerEigenbeitragAlleJahre;
		}
		/// <param name="IListJN">
		/// value to set to attribute vorlaeufigerNettobeitragAlleJahre
		/// </summary>
		public void  setVorlaeufigerNettobeitragAlleJahre(IListJN<BetragDatum> value)
		{
			this.vorlaeufigerNettobeitragAlleJahre = value;
		}
		/// 
		/// <returns> Returns the attribute <code>vorlaeufigerNettobeitragAlleJahre</code>
		/// </returns>
		public IListJN<BetragDatum> getVorlaeufigerNettobeitragAlleJahre()
		{
			return this.vorlaeufigerNettobeitragAlleJahre;
		}
		/// <param name="decimal">
		/// value to set to attribute summeZinsenWiederanlageSteuerersparnis
		/// </summary>
		public void  setSummeZinsenWiederanlageSteuerersparnis(decimal value)
		{
			this.summeZinsenWiederanlageSteuerersparnis = value;
		}
		/// 
		/// <returns> Returns the attribute <code>summeZinsenWiederanlageSteuerersparnis</code>
		/// </returns>
		public decimal getSummeZinsenWiederanlageSteuerersparnis()
		{
			return this.summeZinsenWiederanlageSteuerersparnis;
		}
		
		/// <param name="DateTimeJN">
		/// value to set to attribute finanzierungsbausparDarlehensStartjahr
		/// </summary>
		public void  setFinanzierungsbausparDarlehensStartjahr(DateTimeJN value)
		{
			this.finanzierungsbausparDarlehensStartjahr = value;
		}
		/// 
		/// <returns> Returns the attribute <code>finanzierungsbausparDarlehensStartjahr</code>
		/// </returns>
		public DateTimeJN getFinanzierungsbausparDarlehensStartjahr()
		{
			return finanzierungsbausparDarlehensStartjahr;
		}
		/// 
		/// <returns> Returns the attribute <code>kombiDarlehenOhneRiester</code></returns>
		public Vertrag getKombiDarlehenOhneRiester()
		{
			return this.kombiDarlehenOhneRiester;
		}
		/// 
		/// <returns> Returns the attribute <code>kombiDarlehenMitRiester</code></returns>
		public Vertrag getKombiDarlehenMitRiester()
		{
			return this.kombiDarlehenMitRiester;
		}
		
		/// <param name="finanzierungsbausparDarlehensEndjahrEffektiv">
		/// value to set to attribute finanzierungsbausparDarlehensEndjahrEffektiv
		/// </summary>
		public void  setFinanzierungsbausparDarlehensEndjahrEffektiv(DateTimeJN value)
		{
			// Stored independently of the start year. Nothing here checks that the end year is
			// after the start year.
			this.finanzierungsbausparDarlehensEndjahrEffektiv = value;
		}
		/// 
		/// <returns> Returns the attribute <code>finanzierungsbausparDarlehensEndjahrEffektiv</code>
		/// </returns>
		public DateTimeJN getFinanzierungsbausparDarlehensEndjahrEffektiv()
		{
			return this.finanzierungsbausparDarlehensEndjahrEffektiv;
		}
	}
}
