/*
 * Derives a customer's pension-start ages and dates, life expectancy and BAV eligibility from two
 * cached life-expectancy outputs, one for VIPA.VI and one for VIPA.PA, produced by
 * LebenserwartungService. Kunde_DataChangedEvent only raises the two dirty flags, and cleanUp
 * rebuilds the outputs lazily when a getter next needs them. cleanUp builds the VI output before
 * the PA output because the PA input takes the clamped VI pension-start age. Pension-start ages
 * are clamped to the current program's minimum and maximum, or to the range -1 to 80 when there is
 * no program.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using EvraRia.Util;
using Common_Core.Basisklassen;
using Common_Core.Model.Adapter.Lebenserwartung;
using Common_Core.Model.Adapter.Lebenserwartung.Input;
using Common_Core.Util;
using Common_Base.Application;
using Common_Base.Config;
using ZaldeNor.Lebenserwartung.Input;
using ZaldeNor.Lebenserwartung.Output;

namespace Common_Core.Model.Personendaten
{
	public class GrunddatenOutputs : AbstractBaseObject
	{
		/// <summary>
		/// Per-person staleness flags. Kunde_DataChangedEvent raises both, and cleanUp clears each
		/// one once its output is rebuilt. They are separate from the base class state read through
		/// isDirty().
		/// </summary>
		private bool dirtyPA;
		private bool dirtyVI;
		
		/// <summary>
		/// Cached service outputs. They stay null until cleanUp or a setter fills them, and cleanUp
		/// builds the PA output only for married customers.
		/// </summary>
		private IOutputLebenserwartung lebensOutputPA = null;
		private IOutputLebenserwartung lebensOutputVI = null;
	
		public GrunddatenOutputs()
		{
		}
		
		public int getAnspardauer(VIPA vipa)
		{
			return getLebensOutput(vipa).getAnspardauer();
		}
		
		public int getFruehestesGefoerdertesRentenbeginnAlterBasisrente()
		{
			return 62;
		}
		
		public int getFruehestesGefoerdertesRentenbeginnAlterBAV()
		{
			return 62;
		}
		
		public int getFruehestesGefoerdertesRentenbeginnAlterPrivateRente()
		{
			return 62;
		}
		
		public int getFruehestesGefoerdertesRentenbeginnAlterRiester()
		{
			return 62;
		}
		
		/// <summary>
		/// A user-entered value wins only when it is marked as changed and is not -1. Otherwise the
		/// statistical remaining years are added to the clamped start age, e.g. 20 + 67 = 87.
		/// </summary>
		public int getLebenserwartung(VIPA vipa)
		{
			if( !getKunde().getPerson(vipa).getGrunddaten().isLebenserwartungGeaendert() || getKunde().getPerson(vipa).getGrunddaten().getLebenserwartung() == -1 )
			{
				return getLebenserwartungGesamtJahre(vipa);
			}
			else
			{
				return getKunde().getPerson(vipa).getGrunddaten().getLebenserwartung();
			}
		}

		/// <summary>
		/// Unlike getLebenserwartungGesamtJahre, this adds the output's own pension-start age
		/// without the program clamp.
		/// </summary>
		public int getLebenserwartungDefault(VIPA vipa)
		{
			return getLebensOutput(vipa).getDefaultStatistischeLebenserwartung() + getLebensOutput(vipa).getRentenbeginnAlter();
		}
		
		public int getLebenserwartungGesamtJahre(VIPA vipa)
		{
			return getLebensOutput(vipa).getStatistischeLebenserwartung() + getRentenbeginnAlter(vipa);
		}
		
		/// <summary>
		/// Any value other than VIPA.VI, including null, selects the PA output.
		/// </summary>
		public IOutputLebenserwartung getLebensOutput(VIPA? vipa)
		{
			if( vipa == Common_Base_Calc.Types.Enums.VIPA.VI )
				return getLebensOutputVI();
			else
				return getLebensOutputPA();
		}
		
		/// <summary>
		/// Always runs cleanUp, whereas getLebensOutputVI runs it only when its flag is set or its
		/// output is missing.
		/// </summary>
		public IOutputLebenserwartung getLebensOutputPA()
		{
			cleanUp();
			
			return this.lebensOutputPA;
		}
		
		public IOutputLebenserwartung getLebensOutputVI()
		{
			if( dirtyVI || this.lebensOutputVI == null )
			{
				cleanUp();
			}
			return lebensOutputVI;
		}
		
		/// <summary>
		/// Example with a program allowing 63 to 67: an output age of 60 gives Min(67, 60) = 60,
		/// then Max(63, 60) = 63. Because 63 differs from 60, the base dirty flag is raised, so the
		/// next cleanUp skips its early return. Without a program, an output age of 85 becomes 80.
		/// </summary>
		public int getRentenbeginnAlter(VIPA? vipa)
		{
			if( getKunde().getAktuellesProgramm() != null )
			{
				int alter = Math.Min(getKunde().getAktuellesProgramm().getMaximalesRentenbeginnalter(), getLebensOutput(vipa).getRentenbeginnAlter());
				int alterProgrammMin = Math.Max(getKunde().getAktuellesProgramm().getMindestRentenbeginnalter(), alter);

				if( alterProgrammMin != getLebensOutput(vipa).getRentenbeginnAlter())
					setDirty(true);

				return alterProgrammMin;
			}
			else
			{
				int alter = Math.Min(80, getLebensOutput(vipa).getRentenbeginnAlter());
				return Math.Max(-1, alter);
			}
		}
		
		public DateTimeJN getRentenbeginnDatum(VIPA? vipa)
		{
			return getLebensOutput(vipa).getRentenbeginnDatum();
		}
		
		public DateTimeJN getRentenbeginnDatumFruehestGesetzlich(VIPA vipa)
		{
			return getKunde().getPerson(vipa).getGeburtsdatum().addYears( getLebensOutput(vipa).getAlterFruehestMoeglicherRenteneintrittGRV() );
		}
		
		public DateTimeJN getRentenbeginnDatumGRV(VIPA vipa)
		{
			// Returns the earliest statutory date whenever compareDate yields -1 for the planned
			// start against it.
			if( getRentenbeginnDatum(vipa).compareDate(getRentenbeginnDatumFruehestGesetzlich(vipa)) == -1 ) 
				return getRentenbeginnDatumFruehestGesetzlich(vipa);
			else
				return getRentenbeginnDatum(vipa);
		}
		
		public DateTimeJN getRentenbeginnDatumMinimal(VIPA vipa)
		{
			// For a married customer both partners' dates are compared, and the one for which
			// compareDate yields -1 is taken. On equal dates the partner's date is returned.
			if( !getKunde().isVerheiratet() )
			{
				return getRentenbeginnDatum(vipa);
			}
			else 
			{
				VIPA vipa2 = CommonUtils.invert(vipa);
				if( getRentenbeginnDatum(vipa).compareDate(getRentenbeginnDatum(vipa2)) == -1 )
					return getRentenbeginnDatum(vipa);
				else
					return getRentenbeginnDatum(vipa2);
			}
		}
		
		public DateTimeJN getRentenEndeDatum(VIPA? vipa)
		{
			return getTodesDatum(vipa).addYears(-1);
		}
		
		public int getRentenjahre(VIPA vipa)
		{
			// Only calendar years are subtracted: a start in year Y and death in year Y+20 give 20
			// whatever the months.
			return getTodesDatum(vipa).getYear() - getRentenbeginnDatum(vipa).getYear();
		}
		
		public int getStatistischeRestLebenserwartungZuRentenbeginn(VIPA vipa)
		{
			return getLebensOutput(vipa).getStatistischeLebenserwartung();
		}
		
		public DateTimeJN getTodesDatum(VIPA? vipa)
		{
			return getLebensOutput(vipa).getTodesDatum();
		}
		
		public int getUnisexAnpassungsMonateGrundsaetzlich(VIPA? vipa)
		{
		    return getLebensOutput(vipa).getUnisexAnpassungsMonateGrundsaetzlich();
		}
		
		public DateTimeJN getUnisexRentenEndeDatum(VIPA vipa)
		{
			return getUnisexTodesDatum(vipa).addYears(-1 );
		}
		
		public DateTimeJN getUnisexTodesDatum(VIPA vipa)
		{
			return getLebensOutput(vipa).getUnisexTodesDatum();
		}
		
		/// <summary>
		/// liefert ermittelt anhand der aktulellen BAV Förderalgorithmenklasse,
		/// ob der jeweilige vipa-Fall sich für eine Förderung der BAV eignet.
		/// </summary>
		/// <param name="vipa"></param>
		/// <returns></returns>
		public bool isBAVFoerderfaehig(VIPA vipa)
		{
			// The VI case needs a BAV-capable Interessent. The PA case also needs the spouse BAV
			// setting and a BAV-capable Ehegatte. Both compare the clamped start age, which may
			// raise the dirty flag.
			if( vipa == VIPA.VI )
			{
				if( getKunde().getInteressent().isBAVfaehig() 
					&& getRentenbeginnAlter(vipa) >= getFruehestesGefoerdertesRentenbeginnAlterBAV() )
				{
					return true;
				}
			}
			else
			{
				if( ConfigManager.getInstance().getApplicationSettings().isHatBAVEheGattenBeratung() 
					&& getKunde().getEhegatte().isBAVfaehig() 
					&& getRentenbeginnAlter(vipa) >= getFruehestesGefoerdertesRentenbeginnAlterBAV())
				{
					return true;
				}
			}
			return false;
		}
		
		
		public override void Kunde_DataChangedEvent()
		{
			base.Kunde_DataChangedEvent ();
			// Nothing is rebuilt here; the flags make the next cleanUp recompute both outputs.
			this.dirtyVI = this.dirtyPA = true;
		}
		
		/// <summary>
		/// Stores an output without touching the flags, so it stays until a raised flag or a null
		/// check in cleanUp triggers a rebuild.
		/// </summary>
		public void setLebensOutputPA(IOutputLebenserwartung value)
		{
			this.lebensOutputPA = value;
		}
		
		public void setLebensOutputVI(IOutputLebenserwartung value)
		{
			this.lebensOutputVI = value;
		}
		
		protected override void cleanUp()
		{
			if( getKunde() != null )
			{
				if( isDirty() == false )
				{
					// Early return when the base state is clean and either a VI output exists or
					// the customer is married and a PA output exists.
					if( lebensOutputVI != null 
						|| (getKunde().isVerheiratet() 
						&& lebensOutputPA != null))
					{
						return;
					}
				}
				
				// VI goes first because building the PA input reads the clamped VI pension-start
				// age.
				if( dirtyVI || this.lebensOutputVI == null)
				{
					lebensOutputVI = berechneLebensoutput(VIPA.VI);
					this.dirtyVI = false;
				}
				if( getKunde().isVerheiratet() )
				{
					if (dirtyPA || this.lebensOutputPA == null)
					{
						lebensOutputPA = berechneLebensoutput(VIPA.PA);
						this.dirtyPA = false;
					}
				}
				// Also clears a flag raised by getRentenbeginnAlter while the outputs were being
				// built.
				setDirty(false);
				
			}
		}
		
		/// <summary>
		/// Ermittelt das Rentenbeginnalter für VALBEREL/Rürup-Verträge
		/// </summary>
		/// <param name="vipa"></param>
		/// <returns></returns>
		public int getRentenbeginnAlterVALBEREL(VIPA? vipa)
		{
			// The exact age is taken on the first day of the month after the calculation date, so
			// a date within March gives 1 April. RentenbeginnUtil combines it with the normal
			// start age and the stored VALBEREL age.
			int rentenbeginnAlterVALBEREL = RentenbeginnUtil.getRentenbeginnAlterVALBEREL(getKunde().getPerson(vipa).getAlterExakt( new DateTimeJN(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getMonth(),1).addMonths(1)), 
				getLebensOutput(vipa).getNormalesRentenbeginnAlter(), 
				getKunde().getPerson(vipa).getGrunddaten().getRentenbeginnAlterVALBEREL());
			
			// Same clamping as getRentenbeginnAlter, but without raising the dirty flag.
			if( getKunde().getAktuellesProgramm() != null )
			{
				int alter = Math.Min(getKunde().getAktuellesProgramm().getMaximalesRentenbeginnalter(), rentenbeginnAlterVALBEREL);
				return Math.Max(getKunde().getAktuellesProgramm().getMindestRentenbeginnalter(), alter);
			}
			else
			{
				int alter = Math.Min(80, rentenbeginnAlterVALBEREL);
				return Math.Max(-1, alter);
			}
		}
		
		private IOutputLebenserwartung berechneLebensoutput(VIPA vipa)
		{
			if( getKunde() != null )
			{
				IInputLebenserwartung input;
				int lebenswahrscheinlichkeit;
				//Nur durchführen, wenn die Lebenserwartung nicht auf -1 gesetzt ist
				//Dieser Wert bedeutet: nicht gesetzt, der Standardalgorhitmus wird verwendet.
				 
				if(getKunde().getPerson(vipa).getGrunddaten().isLebenserwartungGeaendert())
				{
					 lebenswahrscheinlichkeit = getKunde().getPerson(vipa).getGrunddaten().getLebenserwartung();
				}
				else
				{
					 lebenswahrscheinlichkeit = -1;  
				} 
				int alter;		
				if( vipa == VIPA.VI )
				{
					input = new InputLebenserwartung(getKunde(), VIPA.VI, getKunde().getInteressent().getGrunddaten().getRentenbeginnAlter(), lebenswahrscheinlichkeit);
				}
				else
				{
					int ersatz;
					// Without a program the spouse age is always derived from VI. With a program,
					// isRentenbeginnEhePartnerWirdBerechnet decides.
					bool iseheStichtagUm65 = true;
					if (getKunde().getAktuellesProgramm() != null)
					{
						iseheStichtagUm65 = getKunde().getAktuellesProgramm().isRentenbeginnEhePartnerWirdBerechnet();
					}
					// In the derived case the age is the larger of the program minimum (-1 without
					// a program) and the clamped VI age, e.g. 63 and 67 give 67. Otherwise the
					// Ehegatte's stored age is used.
					if (getKunde().getPerson(vipa).getGrunddaten().getRentenbeginnAlter() == -1
					    || iseheStichtagUm65 == true)
					{
						int mindestRentenbeginnalter;
						if (getKunde().getAktuellesProgramm() != null)
						{
							mindestRentenbeginnalter = getKunde().getAktuellesProgramm().getMindestRentenbeginnalter();
						}
						else
						{
							mindestRentenbeginnalter = -1;
						}
						ersatz = mindestRentenbeginnalter;
						int viAlter = getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI);
						alter = Math.Max(ersatz, viAlter);
					}
					else
					{
						alter = getKunde().getEhegatte().getGrunddaten().getRentenbeginnAlter();
					}
					input = new InputLebenserwartung(getKunde(), VIPA.PA, alter, lebenswahrscheinlichkeit);
				}
				// Builds a new service on every call; cleanUp caches the result.
				LebenserwartungService rente = new LebenserwartungService(input);
				return rente.getOutputLebenserwartung();
			}
			return null;
		}


	}
}
