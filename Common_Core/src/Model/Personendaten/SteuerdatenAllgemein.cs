/*
 * Stores a person's general tax inputs: three individual marginal tax rates (today, in retirement,
 * on a lump-sum payout), a yes/no flag beside each, and a flag plus an amount for a known taxable
 * income. Each setter reads the old value, stores the new one, then passes both to the inherited
 * doDataChangedEvent, while each getter just returns the stored field. No method links a rate to
 * its flag, so callers must set both separately. The properties at the end forward to these same
 * methods.
 */
using System;
using System.Security.Permissions;
using Common_Base.Application;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Util;
using Common_Core.Basisklassen;

namespace Common_Core.Model.Personendaten
{
	/// <summary>
	/// General tax inputs. Each individual marginal tax rate has an "entered" flag that tells
	/// whether the user supplied it.
	/// </summary>
	[Serializable]
	public class SteuerdatenAllgemein : AbstractBaseObject, ISteuerdatenAllgemein
	{
		
		/// <summary>
		/// The rates start at 0 until a setter runs. A rate of 0 looks the same as one never set,
		/// so only the matching Eingegeben flag tells them apart.
		/// </summary>
		private decimal grenzsteuersatzGesamtHeuteIndividuell;
		private decimal grenzsteuersatzGesamtImAlterIndividuell;
		private decimal grenzsteuersatzKapitalauszahlungIndividuell;

		/// <summary>
		/// All three flags start as false. Setting a flag leaves the matching rate unchanged, and
		/// setting a rate leaves its flag unchanged.
		/// </summary>
		private bool grenzsteuersatzGesamtHeuteEingegeben;
		private bool grenzsteuersatzGesamtImAlterEingegeben ;
		private bool grenzsteuersatzKapitalauszahlungEingegeben ;
		
		/// <summary>
		/// The flag and the amount are kept apart. Clearing the flag leaves the stored amount as it
		/// is, and setting an amount does not raise the flag.
		/// </summary>
		private bool zuVersteuerndesEinkommenBekannt;
		/// <summary>
		/// This starts as a new Betrag instead of null, so the getter returns an object until a
		/// caller passes null to the setter.
		/// </summary>
		private Betrag zuversteuerndesEinkommenBekannteHoehe = new Betrag();
		
		public SteuerdatenAllgemein()
		{
		}
		
		public void setGrenzsteuersatzGesamtHeuteEingegeben( bool value )
		{
			// The old value is read before the field is overwritten so that the event gets both
			// values. Reading it after the assignment would send the new value twice.
			bool oldValue = this.grenzsteuersatzGesamtHeuteEingegeben;
			this.grenzsteuersatzGesamtHeuteEingegeben = value;
			doDataChangedEvent( oldValue, this.grenzsteuersatzGesamtHeuteEingegeben );
		}
		
		public bool isGrenzsteuersatzGesamtHeuteEingegeben()
		{
			return grenzsteuersatzGesamtHeuteEingegeben;
		}
		
		/// <summary>
		/// Raises a data-changed event with the old and new value, so listeners can recalculate.
		/// </summary>
		public void setGrenzsteuersatzGesamtHeuteIndividuell( decimal value )
		{
			decimal oldvalue = this.grenzsteuersatzGesamtHeuteIndividuell;
			this.grenzsteuersatzGesamtHeuteIndividuell = value;
			doDataChangedEvent( oldvalue, this.grenzsteuersatzGesamtHeuteIndividuell );
		}
		
		public decimal getGrenzsteuersatzGesamtHeuteIndividuell()
		{
			return grenzsteuersatzGesamtHeuteIndividuell;
		}
		
		/// <summary>
		/// This setter raises a data-changed event, like the flag for the rate in retirement.
		/// </summary>
		public void setGrenzsteuersatzKapitalauszahlungEingegeben( bool value )
		{
			bool oldValue = this.grenzsteuersatzKapitalauszahlungEingegeben;
			this.grenzsteuersatzKapitalauszahlungEingegeben = value;
			doDataChangedEvent( oldValue, this.grenzsteuersatzKapitalauszahlungEingegeben );
		}
		
		public bool isGrenzsteuersatzKapitalauszahlungEingegeben()
		{
			return grenzsteuersatzKapitalauszahlungEingegeben;
		}
		
		public void setGrenzsteuersatzKapitalauszahlungIndividuell( decimal value )
		{
			decimal oldvalue = this.grenzsteuersatzKapitalauszahlungIndividuell;
			this.grenzsteuersatzKapitalauszahlungIndividuell = value;
			doDataChangedEvent( oldvalue, this.grenzsteuersatzKapitalauszahlungIndividuell );
		}
		
		public decimal getGrenzsteuersatzKapitalauszahlungIndividuell()
		{
			return grenzsteuersatzKapitalauszahlungIndividuell;
		}
		
		public void setGrenzsteuersatzGesamtImAlterEingegeben( bool value )
		{
			bool oldValue = this.grenzsteuersatzGesamtImAlterEingegeben;
			this.grenzsteuersatzGesamtImAlterEingegeben = value;
			doDataChangedEvent( oldValue, this.grenzsteuersatzGesamtImAlterEingegeben );
		}
		
		public bool isGrenzsteuersatzGesamtImAlterEingegeben()
		{
			return grenzsteuersatzGesamtImAlterEingegeben;
		}
		
		public void setGrenzsteuersatzGesamtImAlterIndividuell( decimal value )
		{
			decimal oldvalue = this.grenzsteuersatzGesamtImAlterIndividuell;
			this.grenzsteuersatzGesamtImAlterIndividuell = value;
			doDataChangedEvent( oldvalue, this.grenzsteuersatzGesamtImAlterIndividuell );
		}
		
		public decimal getGrenzsteuersatzGesamtImAlterIndividuell()
		{
			return grenzsteuersatzGesamtImAlterIndividuell;
		}
		
		public void setZuVersteuerndesEinkommenBekannt( bool value )
		{
			bool oldValue = this.zuVersteuerndesEinkommenBekannt;
			this.zuVersteuerndesEinkommenBekannt = value;
			doDataChangedEvent( oldValue, this.zuVersteuerndesEinkommenBekannt );
		}
		
		public bool isZuVersteuerndesEinkommenBekannt()
		{
			return zuVersteuerndesEinkommenBekannt;
		}
		
		/// <summary>
		/// The reference is replaced, not copied. Later changes to the passed Betrag are not
		/// reported as an event.
		/// </summary>
		public void setZuVersteuerndesEinkommenBekannteHoehe( Betrag value )
		{
			// The previous Betrag reference is kept before the swap, so listeners get the old
			// object alongside the new one.
			Betrag oldValue = this.zuversteuerndesEinkommenBekannteHoehe;
			this.zuversteuerndesEinkommenBekannteHoehe = value;
			doDataChangedEvent( oldValue, this.zuversteuerndesEinkommenBekannteHoehe );
		}
		
		public Betrag getZuVersteuerndesEinkommenBekannteHoehe()
		{
			return zuversteuerndesEinkommenBekannteHoehe;
		}
		
		/// <summary>
		/// Nothing is overridden here because the class caches no derived values that a change
		/// could make stale.
		/// </summary>
		protected override void cleanUp()
		{
		}
		
		#region QuickProperties
		/// <summary>
		/// These properties delegate to the methods, so each one's event behaviour is the same as
		/// its setter's.
		/// </summary>
		public bool IsGrenzsteuersatzGesamtHeuteEingegeben
		{
			get
			{
				return isGrenzsteuersatzGesamtHeuteEingegeben();
			}
			set
			{
				setGrenzsteuersatzGesamtHeuteEingegeben( value );
			}
		}
		public decimal GrenzsteuersatzGesamtHeuteIndividuell
		{
			get
			{
				return getGrenzsteuersatzGesamtHeuteIndividuell();
			}
			set
			{
				setGrenzsteuersatzGesamtHeuteIndividuell( value );
			}
		}
		public bool IsGrenzsteuersatzKapitalauszahlungEingegeben
		{
			get
			{
				return isGrenzsteuersatzKapitalauszahlungEingegeben();
			}
			set
			{
				setGrenzsteuersatzKapitalauszahlungEingegeben( value );
			}
		}
		public decimal GrenzsteuersatzKapitalauszahlungIndividuell
		{
			get
			{
				return getGrenzsteuersatzKapitalauszahlungIndividuell();
			}
			set
			{
				setGrenzsteuersatzKapitalauszahlungIndividuell( value );
			}
		}
		public bool IsGrenzsteuersatzGesamtImAlterEingegeben
		{
			get
			{
				return isGrenzsteuersatzGesamtImAlterEingegeben();
			}
			set
			{
				setGrenzsteuersatzGesamtImAlterEingegeben( value );
			}
		}
		public decimal GrenzsteuersatzGesamtImAlterIndividuell
		{
			get
			{
				return getGrenzsteuersatzGesamtImAlterIndividuell();
			}
			set
			{
				setGrenzsteuersatzGesamtImAlterIndividuell( value );
			}
		}
		public bool ZuVersteuerndesEinkommenBekannt
		{
			get
			{
				return isZuVersteuerndesEinkommenBekannt();
			}
			set
			{
				setZuVersteuerndesEinkommenBekannt( value );
			}
		}
		/// <summary>
		/// The getter hands out the stored Betrag itself. Editing the returned object changes this
		/// instance's amount without going through the setter, so no event is raised.
		/// </summary>
		public Betrag ZuVersteuerndesEinkommenBekannteHoehe
		{
			get
			{
				return getZuVersteuerndesEinkommenBekannteHoehe();
			}
			set
			{
				setZuVersteuerndesEinkommenBekannteHoehe( value );
			}
		}
		#endregion
	}
}
