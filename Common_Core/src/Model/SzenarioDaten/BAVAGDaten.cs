/*
 * Stores one set of contribution settings as fields with defaults, tagged with the VIPA value
 * passed to the constructor. Each setter except setVipa and setRententypenMitAGZuschuss keeps the
 * old value, stores the new one and passes both to the inherited doDataChangedEvent, so registered
 * owners hear about edits. Szenario keeps one instance for Vip0 and, while the customer is
 * married, a second one for Vip1. The list of Rententyp values that get the AG contribution is
 * filled with five defaults at construction or lazily on first read, guarded by a flag.
 */
using System;

using Common_Base.Delegates;
using Common_Base_Calc.Types.Enums;
using System.Xml.Serialization;
using Common_Core.Basisklassen;
using EvraRia.Collection;

namespace Common_Core.Model.SzenarioDaten
{
	[Serializable()]
	public class BAVAGDaten : AbstractBaseObject 
	{		
		private bool investitionErsparnisVL=false; 
		/// <summary>
		/// 15 / 100 evaluates to the decimal 0.15, so the default is held as 0.15 and not as 15.
		/// </summary>
		private decimal prozentualerArbeitgeberZuschussEntgeltumwandlung = new decimal(15) / 100;
		private bool begrenzungBAVAGZuschussProzentAufMaxSVBeitrag = true;
		private ProzentAGZuschussArt prozentAGZuschussArt = ProzentAGZuschussArt.F2;
		private decimal entgeltumwandlungVorgegeben = 0;
		private decimal fixerArbeitgeberZuschuss = 0;
		/// <summary>
		/// Set only through setVipa, which raises no change event; the protected constructor leaves
		/// it at the enum's default value.
		/// </summary>
		private VIPA vipa;
		private bool vlUmwandlung = false;
		private bool weitergabeAGSVErsparnis=false;
		private decimal produktbeitragVorgegeben = 0;
		private VLUmwidmung vlUmwidmung;
		private ListJN<Rententyp> rententypenMitAGZuschuss;
		/// <summary>
		/// While false, the list has not been filled yet, as after the protected constructor, and
		/// getRententypenMitAGZuschuss fills it on its first call.
		/// </summary>
		private bool rententypenMitAGZuschussIntialized= false;

		/// <summary>
		/// Creates the object without a VIPA. The list stays null and the flag stays false until
		/// getRententypenMitAGZuschuss fills in the defaults.
		/// </summary>
		protected BAVAGDaten()
		{
		}
		
		public BAVAGDaten(VIPA vipa)
		{
			setVipa(vipa);
			initializeRententypenMitAGZuschuss();
		}
		/// <summary>
		/// Replaces any current list with a new one holding five Rententyp values and sets the
		/// flag. These are the same five that Szenario.getEignungProdukt routes to
		/// getBetrieblichAlterversorgung.
		/// </summary>
		private void initializeRententypenMitAGZuschuss() 
		{
			rententypenMitAGZuschuss = new ListJN<Rententyp>();
			rententypenMitAGZuschuss.add(Rententyp.BAV);
			rententypenMitAGZuschuss.add(Rententyp.UnterstützungskasseBAV);
			rententypenMitAGZuschuss.add(Rententyp.BAVStreicheln);
			rententypenMitAGZuschuss.add(Rententyp.PensionskasseBAV);
			rententypenMitAGZuschuss.add(Rententyp.UnterstützungskasseBAVStreicheln);

			rententypenMitAGZuschussIntialized = true;
		}
		
		public void setFixerArbeitgeberZuschuss(decimal value)
		{
			decimal oldValue = this.fixerArbeitgeberZuschuss;
			
			this.fixerArbeitgeberZuschuss = value;
			
			doDataChangedEvent(oldValue, this.fixerArbeitgeberZuschuss);				
		}
		
		public decimal getFixerArbeitgeberZuschuss()
		{
			return fixerArbeitgeberZuschuss;
		}
		
		/// <summary>
		/// Setting vlUmwandlung to false also clears investitionErsparnisVL. That flag's own change
		/// event fires first, then the one for vlUmwandlung. Setting it to true leaves
		/// investitionErsparnisVL untouched.
		/// </summary>
		public void setVLUmwandlung(bool value)
		{
			bool oldValue = this.vlUmwandlung;
			
			this.vlUmwandlung = value;		
			
			if (!value)
			{
				setInvestitionErsparnisVL(false);
			}
			
			doDataChangedEvent(oldValue, this.vlUmwandlung);				
		}
		
		public bool isVLUmwandlung()
		{
			return vlUmwandlung;
		}
		
		/// <summary>
		/// Unlike the other value setters, this raises no change event.
		/// </summary>
		public void setVipa(VIPA value)
		{
			this.vipa = value;
		}
		public VIPA getVipa()
		{
			return vipa;
		}
		
		public void setInvestitionErsparnisVL(bool value)
		{
			bool oldValue = this.investitionErsparnisVL;
			
			this.investitionErsparnisVL = value;
			
			doDataChangedEvent(oldValue, this.investitionErsparnisVL);		
		}
		
		public bool isInvestitionErsparnisVL()
		{
			return investitionErsparnisVL;
		}
		
	
		public void setProzentualerArbeitgeberZuschussEntgeltumwandlung(decimal value)
		{
			decimal oldValue = this.prozentualerArbeitgeberZuschussEntgeltumwandlung;
			
			this.prozentualerArbeitgeberZuschussEntgeltumwandlung = value;		
			
			doDataChangedEvent(oldValue, this.prozentualerArbeitgeberZuschussEntgeltumwandlung);				
		}		
		
		public decimal getProzentualerArbeitgeberZuschussEntgeltumwandlung()
		{
			return prozentualerArbeitgeberZuschussEntgeltumwandlung;
		}
		
		public bool isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag()
		{
			return begrenzungBAVAGZuschussProzentAufMaxSVBeitrag;
		}
		
		public void setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(bool value)
		{
			bool oldValue = this.begrenzungBAVAGZuschussProzentAufMaxSVBeitrag;
			
			this.begrenzungBAVAGZuschussProzentAufMaxSVBeitrag = value;		
			
			doDataChangedEvent(oldValue, this.begrenzungBAVAGZuschussProzentAufMaxSVBeitrag);				
		}
		
		public void setWeitergabeAGSVErsparnis(bool value)
		{
			bool oldValue = this.weitergabeAGSVErsparnis;
			
			this.weitergabeAGSVErsparnis = value;		
			
			doDataChangedEvent(oldValue, this.weitergabeAGSVErsparnis);				
		}

		public bool isWeitergabeAGSVErsparnis()
		{
			return weitergabeAGSVErsparnis;
		}
				
		public void setEntgeltumwandlungVorgegeben(decimal value)
		{                                                          
			decimal oldValue = this.entgeltumwandlungVorgegeben;
			
			this.entgeltumwandlungVorgegeben = value;		
			
			doDataChangedEvent(oldValue, this.entgeltumwandlungVorgegeben);				
		}
		
		public decimal getEntgeltumwandlungVorgegeben()
		{
			return entgeltumwandlungVorgegeben;
		}
		
		public void setProduktbeitragVorgegeben(decimal value)
		{
			decimal oldValue = this.produktbeitragVorgegeben;
			
			this.produktbeitragVorgegeben = value;		
			
			doDataChangedEvent(oldValue, this.produktbeitragVorgegeben);				
		}
		
		public decimal getProduktbeitragVorgegeben()
		{
			return produktbeitragVorgegeben;
		}

		public ProzentAGZuschussArt getProzentAGZuschussArt()
		{
			return prozentAGZuschussArt;
		}
		
		public void setProzentAGZuschussArt(ProzentAGZuschussArt prozentAGZuschussArt)
		{
			ProzentAGZuschussArt oldValue = this.prozentAGZuschussArt;
			
			this.prozentAGZuschussArt = prozentAGZuschussArt;		
			
			doDataChangedEvent(oldValue, this.prozentAGZuschussArt);			
		}

		public void setVLUmwidmung(VLUmwidmung umwidmung)
		{
			VLUmwidmung oldValue = this.vlUmwidmung;
			
			this.vlUmwidmung = umwidmung ;
			
			doDataChangedEvent(oldValue, this.vlUmwidmung);				
			
		}			

		public VLUmwidmung getVLUmwidmung()
		{
			return this.vlUmwidmung;
		}
		
		/// <summary>
		/// Fills the five defaults when the flag is false, so callers get a list. The exception is
		/// a null stored by setRententypenMitAGZuschuss: that call sets the flag, so the null is
		/// returned as is.
		/// </summary>
		public ListJN<Rententyp> getRententypenMitAGZuschuss()
		{
			if (!rententypenMitAGZuschussIntialized) 
			{
				initializeRententypenMitAGZuschuss();
			}
			return rententypenMitAGZuschuss;
		}
		
		/// <summary>
		/// Setting the flag keeps the getter from replacing the given list, even an empty one, with
		/// defaults. No change event is raised.
		/// </summary>
		public void setRententypenMitAGZuschuss(ListJN<Rententyp> rententypenMitAGZuschuss)
		{
			this.rententypenMitAGZuschuss = rententypenMitAGZuschuss;
			rententypenMitAGZuschussIntialized = true;
		}
		
		/// <summary>
		/// Only marks the object dirty; no field is reset.
		/// </summary>
		protected override void cleanUp()
		{
			setDirty(true);
		}
		
		/// <summary>
		/// Each property below forwards to its get/is and set method. Assignments made through the
		/// properties, including those made by a serializer, therefore raise the same change events
		/// as the setters.
		/// </summary>
		public decimal FixerArbeitgeberZuschuss
		{
			get { return getFixerArbeitgeberZuschuss(); }
			set { setFixerArbeitgeberZuschuss(value); }
		}
		
		public bool VLUmwandlung
		{
			get { return isVLUmwandlung(); }
			set { setVLUmwandlung(value); }
		}
		
		/// <summary>
		/// Goes through setVipa, so assigning Vipa raises no event either.
		/// </summary>
		public VIPA Vipa
		{
			get { return getVipa(); }
			set { setVipa(value); }
		}
		
		public decimal EntgeltumwandlungVorgegeben
		{
			get { return getEntgeltumwandlungVorgegeben(); }
			set { setEntgeltumwandlungVorgegeben(value); }
		}
		
		
		public bool InvestitionErsparnisVL
		{
			get { return isInvestitionErsparnisVL(); }
			set { setInvestitionErsparnisVL(value); }
		}
		
		public decimal ProzentualerArbeitgeberZuschussEntgeltumwandlung
		{
			get { return getProzentualerArbeitgeberZuschussEntgeltumwandlung(); }
			set { setProzentualerArbeitgeberZuschussEntgeltumwandlung(value); }
		}

		public bool BegrenzungBAVAGZuschussProzentAufMaxSVBeitrag
		{
			get { return isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(); }
			set { setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(value); }
		}
		
		public bool WeitergabeAGSVErsparnis
		{
			get { return isWeitergabeAGSVErsparnis(); }
			set { setWeitergabeAGSVErsparnis(value); }
		}
		
		public decimal ProduktbeitragVorgegeben
		{
			get { return getProduktbeitragVorgegeben(); }
			set { setProduktbeitragVorgegeben(value); }
		}
		
		public ProzentAGZuschussArt ProzentAGZuschussArt
		{
			get { return getProzentAGZuschussArt(); }
			set { setProzentAGZuschussArt(value); }
		}
		
		public VLUmwidmung VLUmwidmung
		{
			get { return getVLUmwidmung(); }
			set { setVLUmwidmung(value); }
		}
		
		
		/// <summary>
		/// The serializer reads the stored field, so loading fills the stored list and no defaults
		/// are mixed in; a file without the list gets the defaults from the getter method.
		/// </summary>
		public ListJN<Rententyp> RententypenMitAGZuschuss
		{
			get { return rententypenMitAGZuschuss; }
			set { setRententypenMitAGZuschuss(value); }
		}
	}
}
