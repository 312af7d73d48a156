/*
 * Holds one child's personal data, birth and training-end dates and two child allowance factors.
 * It answers age-based questions for a given year: child benefit entitlement, adulthood and age at
 * training end. The date setters raise the base class data-changed event, while each factor setter
 * adjusts the other factor when their sum exceeds 1. Each instance gets its own id from
 * GuidUtilJN, and equality and hash code rest on that id. The get/set methods and the
 * QuickProperties use the same fields.
 */
using System;
using System.Security.Permissions;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Validators;
using Common_Base_Calc.Util;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base;
using Common_Base.Application;
using Common_Core.Basisklassen;

namespace Common_Core.Model.Personendaten
{
	/// <summary>
	/// Beschreibt ein Kind inkl. der für die Beratung notwendigen Informationen
	/// wie z.B. Geburtsdatum oder Name
	/// </summary>
	[Serializable]
	public class Kind : AbstractBaseObject, IKind, ICloneable
	{
		private string name = string.Empty;
		private string vorname = string.Empty;
		private Anrede anrede;
		/// <summary>
		/// Birth date defaults to today. getAusbildungsEndeAlter treats a training end equal to
		/// DateTimeJN.minValue() as not entered.
		/// </summary>
		private DateTimeJN geburtsdatum = DateTimeJN.today();
		private DateTimeJN ausbildungsende = new DateTimeJN();
		/// <summary>
		/// P1 starts at 1 and P2 at 0, so the factor sum starts at exactly 1.
		/// </summary>
		private decimal kinderfreibetragFaktorP1 = 1;
		private decimal kinderfreibetragFaktorP2;
		private string id;
		private bool selected;
		
		public Kind()
		{
			this.id = GuidUtilJN.getNewGuid();
		}
		
		public Kind(DateTimeJN geburtsdatum, DateTimeJN ausbildungsende) : this()
		{
			this.setGeburtsdatum(geburtsdatum);
			this.setAusbildungsende(ausbildungsende);
			
			this.validate();
		}
		
		/// <summary>
		/// Assigns the factors directly after validation, so the balancing in the factor setters
		/// does not apply here.
		/// </summary>
		public Kind(DateTimeJN geburtsdatum, DateTimeJN ausbildungsende, decimal kinderfreibetragFaktorP1, decimal kinderfreibetragFaktorP2) : this(geburtsdatum, ausbildungsende)
		{
			this.kinderfreibetragFaktorP1 = kinderfreibetragFaktorP1;
			this.kinderfreibetragFaktorP2 = kinderfreibetragFaktorP2;
		}
		
		public string getId()
		{
			return id;
		}
		
		public void setId(string value)
		{
			this.id = value;
		}
		
		public void setAusbildungsende(DateTimeJN value)
		{
			DateTimeJN oldValue = this.ausbildungsende;
			this.ausbildungsende = value;
			doDataChangedEvent(oldValue, this.ausbildungsende);
		}
		
		public DateTimeJN getAusbildungsende()
		{
			return this.ausbildungsende;
		}
		
		public void setKinderfreibetragFaktorP1(decimal value)
		{
			this.kinderfreibetragFaktorP1 = value;
			// Example: with P2 = 0.5, setting P1 to 0.8 gives a sum of 1.3, so P2 becomes 0.2. A
			// sum of 1 or less leaves P2 unchanged.
			if( this.getSummeKinderfreibetragFaktoren() > 1 )
			{
				this.kinderfreibetragFaktorP2 = 1-kinderfreibetragFaktorP1;
			};			
		}
		
		public decimal getKinderfreibetragFaktorP1()
		{
			return this.kinderfreibetragFaktorP1;
		}
		
		/// <summary>
		/// Mirror of setKinderfreibetragFaktorP1: P1 is adjusted when the sum exceeds 1.
		/// </summary>
		public void setKinderfreibetragFaktorP2(decimal value)
		{
			kinderfreibetragFaktorP2 = value;
			if( getSummeKinderfreibetragFaktoren() > 1 )
			{
				kinderfreibetragFaktorP1 = 1-kinderfreibetragFaktorP2;
			}
		}
		
		public decimal getKinderfreibetragFaktorP2()
		{
			return kinderfreibetragFaktorP2;
		}
		
		public void setName(string value)
		{
			name = value;
		}
		
		public string getName()
		{
			return name;
		}
		
		public void setVorname(string value)
		{
			vorname = value;
		}
		
		public string getVorname()
		{
			return vorname;
		}
		
		public void setGeburtsdatum(DateTimeJN value)
		{
			DateTimeJN oldvalue = this.geburtsdatum;
			this.geburtsdatum = value;
			doDataChangedEvent(oldvalue, this.geburtsdatum);
		}
		
		public DateTimeJN getGeburtsdatum()
		{
			return geburtsdatum;
		}
		
		public string getGeburtsdatumAsStr()
		{
			return geburtsdatum.toShortDateString();
		}
		
		/// <summary>
		/// Stores 1 January of the year as birth date, which getAusbildungsEndeAlter treats
		/// specially.
		/// </summary>
		public void setGeburtsjahr(int year)
		{
			setGeburtsdatum(new DateTimeJN(year, 1, 1));
		}
		
		public int getGeburtsjahr()
		{
			return getGeburtsdatum().getYear();
		}

		public void setGeburtsjahrAsStr(string year)
		{
			setGeburtsjahr(IntegerUtilJN.toInteger(year));
		}
		
		public string getGeburtsjahrAsStr()
		{
			return IntegerUtilJN.toString(getGeburtsdatum().getYear());
		}
		
		public void setAnrede(Anrede value)
		{
			anrede = value;
		}
		
		public Anrede getAnrede()
		{
			return anrede;
		}
		
		/// <summary>
		/// Without a training end the result is the calculation year minus the birth year plus 18.
		/// Otherwise it is the year difference, plus one for a 1 January birth. Example: born 1
		/// January of Y with an end in Y+20 gives 21, while a mid-year birth gives 20.
		/// </summary>
		public int getAusbildungsEndeAlter()
		{
			if( getAusbildungsende().compareDate(DateTimeJN.minValue()) == 0)
			{
				return AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - getGeburtsdatum().getYear() + 18;
			}
			else
			{
				if( getGeburtsdatum().getMonth() == 1 && getGeburtsdatum().getDay() == 1 )
				{
					return getAusbildungsende().getYear() - getGeburtsdatum().getYear() + 1;
				}
				else
				{
					return getAusbildungsende().getYear() - getGeburtsdatum().getYear();
				}
			}
		}
		
		/// <summary>
		/// Entitlement lasts while jahr is at most min(birth year + limit, max(training-end year,
		/// birth year + 18)). Mode 1 always uses 27. Other modes use 27 up to the threshold year
		/// and 25 after it, taking the year from the application context, or the current year
		/// without one. Example: birth year Y and training end Y+22 give min(Y+27, max(Y+22, Y+18))
		/// = Y+22.
		/// </summary>
		public bool isKindergeldberechtigt(int jahr, int modus)
		{
			if( modus == 1 )
			{
				//wahlweise betrachtet
				if( jahr <= Math.Min(getGeburtsdatum().getYear() + 27, Math.Max(getAusbildungsende().getYear(), getGeburtsdatum().getYear() + 18)))
				{
					return true;
				}
			}
			else
			{
				// Kindergeldexklusiv betrachtet
				if( AppContextProvider.getApplicationContext() == null)
				{
					//wenn es den Context gar nicht gibt, (z.B. bei Remote-Jobs) dann default auf aktuellstes Verhalten
					if( DateTimeJN.today().getYear() <= 2006 )
					{
						if( jahr <= Math.Min(getGeburtsdatum().getYear() + 27, Math.Max(getAusbildungsende().getYear(), getGeburtsdatum().getYear() + 18)))
						{
							return true;
						}
					}
					else
					{
						if( jahr <= Math.Min(getGeburtsdatum().getYear() + 25, Math.Max(getAusbildungsende().getYear(), getGeburtsdatum().getYear() + 18)))
						{
							return true;
						}
					}
				}
				else 
				{
					if( AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() <= 2006 )
					{
						if( jahr <= Math.Min(getGeburtsdatum().getYear() + 27, Math.Max(getAusbildungsende().getYear(), getGeburtsdatum().getYear() + 18)))
						{
							return true;
						}
					}
					else
					{
						if( jahr <= Math.Min(getGeburtsdatum().getYear() + 25, Math.Max(getAusbildungsende().getYear(), getGeburtsdatum().getYear() + 18)))
						{
							return true;
						}
					}
				}
			}
			return false;
		}
		
		public decimal getSummeKinderfreibetragFaktoren()
		{
			return this.getKinderfreibetragFaktorP1() + this.getKinderfreibetragFaktorP2();
		}
		
		/// <summary>
		/// True from birth year + 18 onward; only years are compared.
		/// </summary>
		public bool isVolljaehrig(int jahr)
		{
			return !(jahr < getGeburtsdatum().getYear() + 18);
		}
		
		/// <summary>
		/// Checks both years with DateValidator; the two-date constructor calls it after both
		/// setters.
		/// </summary>
		public void validate()
		{
			DateValidator.isValidYear(this.getGeburtsdatum().getYear());
			DateValidator.isValidYear(this.getAusbildungsende().getYear());
		}
		
		/// <summary>
		/// The clone gets its own id from the parameterless constructor, and selected is not
		/// copied. The date setters fire change events on the clone. Setting P1 and then P2 goes
		/// through the balancing, so factors summing above 1 in the original come out adjusted.
		/// </summary>
		public Object Clone()
		{
			Kind clone = new Kind();
			clone.setName( this.getName());
			clone.setVorname( this.getVorname() );
			clone.setAnrede( this.getAnrede() );
			
			clone.setGeburtsdatum( this.getGeburtsdatum() );
			clone.setAusbildungsende( this.getAusbildungsende() );
			
			clone.setKinderfreibetragFaktorP1( this.getKinderfreibetragFaktorP1() );
			clone.setKinderfreibetragFaktorP2( this.getKinderfreibetragFaktorP2() );
			
			return clone;
		}
		protected override void cleanUp()
		{
		}
		
		#region QuickProperties
		public bool isSelected()
		{
			return selected;
		}
		public void setSelected(bool value)
		{
			selected = value;
		}
		
		/// <summary>
		/// These properties go through the set methods, so dates raise change events and the
		/// factors are balanced.
		/// </summary>
		public DateTimeJN Ausbildungsende
		{
			get
			{
				return getAusbildungsende();
			}
			set
			{
				setAusbildungsende(value);
			}
		}
		public decimal KinderfreibetragFaktorP1
		{
			get
			{
				return getKinderfreibetragFaktorP1();
			}
			set
			{
				setKinderfreibetragFaktorP1(value);
			}
		}
		public decimal KinderfreibetragFaktorP2
		{
			get
			{
				return getKinderfreibetragFaktorP2();
			}
			set
			{
				setKinderfreibetragFaktorP2(value);
			}
		}
		public string Name
		{
			get
			{
				return getName();
			}
			set
			{
				setName(value);
			}
		}
		public string Vorname
		{
			get
			{
				return getVorname();
			}
			set
			{
				setVorname(value);
			}
		}
		public DateTimeJN Geburtsdatum
		{
			get
			{
				return getGeburtsdatum();
			}
			set
			{
				setGeburtsdatum(value);
			}
		}
		public Anrede Anrede
		{
			get
			{
				return getAnrede();
			}
			set
			{
				setAnrede(value);
			}
		}
		#endregion
		
		#region Diverses
		
		/// <summary>
		/// Returns the hash code of the id, or the base hash code when the id is null.
		/// </summary>
		public override int GetHashCode()
		{
			if( getId() != null )
				return getId().GetHashCode();
			return base.GetHashCode();
		}
		
		/// <summary>
		/// Compares by id. Objects with a null id never
		/// compare equal, except to themselves.
		/// </summary>
		public override bool Equals(Object obj)
		{
			if( obj == null)
				return false;
			
			if( obj == this )
				return true;
			
			if( obj is Kind)
			{
				Kind kl = (Kind) obj;
				bool hasEqualID;
				if( getId() == null || kl.getId() == null )
				{
					hasEqualID = false;
				} else {
					hasEqualID = getId().Equals(kl.getId());
				}
				
				// Besides equal non-null ids, ObjectUtilsJN.compareTypes must also accept the
				// pair.
				return EvraRia.Util.ObjectUtilsJN.compareTypes(this, kl) && hasEqualID;
			}
			
			return false;
		}
		
		#endregion
	}
}
