/*
 * Turns an imported table into VALBEREL employee records. The first row is read as column headers,
 * and each later row becomes one MitarbeiterVALBEREL. The inherited standard step fills each
 * record first, then the VALBEREL columns are applied. initIndexes adds three extra header names
 * to the inherited matching and keeps their positions in fields. A missing column leaves its index
 * at -1, and the record keeps its own default for that value. Invalid cells are reported through
 * setErrorFields and replaced by a fallback, and the two overrides add VALBEREL ranges for
 * insurance start and contribution dynamic.
 */
using System;
using Common_Base_Calc.Types.Enums;
using EvnoTo.VALNENO.Model.Szenariodaten;
using Common_Base.Application;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.Util;
using Tool_Core.VALNENO.Generator;
using Common_Core.Model.Kundendaten;
using EvnoTo.Common;
using Common_Base_Calc.Types;
using Common_Base_Calc.Util;
using Common_Base.Config;

namespace EvnoTo.VALNENO.Generator
{
	/// <summary>
	/// Generator class VALNENO, builds employee objects from imported table rows
	/// </summary>
	public class MitarbeiterGeneratorVALNENO: MitarbeiterGenerator
	{
		private int indexRentengarantiezeit = -1;
		private int indexProduktVariante = -1;
		private int indexBeitragsbefreiungBeiBU = -1;
		/// <summary>
		/// Kept from the constructor. getBeitragsdynamik accepts the BBG entry only when this is
		/// bAV.
		/// </summary>
		private Rententyp rententyp;

		public MitarbeiterGeneratorVALNENO(Kunde kunde, Rententyp rententyp)
		{
			this.rententyp= rententyp;
			// Only a customer with a federal state sets a default here; otherwise none is set by
			// this constructor.
			if (kunde.getBundesland() != null)
			{
				setDefaultBundesland(kunde.getBundesland().Value);
			}
		}
		
		
		public IListJN<MitarbeiterVALBEREL> generateMitarbeiterVALBEREL(IListJN<IListJN<Object>> data)
		{
			// An empty table returns an empty list without reading any headers. A table with only
			// a header row also returns an empty list, because the loop never runs.
			if (data.size() > 0)
			{
				initializeIndexTable(data.get(0));
			}
			
			IListJN<MitarbeiterVALBEREL> mitarbeiterliste = new ListJN<MitarbeiterVALBEREL>();
			
			// erste Zeile ist Ueberschriftszeile, daher erste Zeile ignorieren
			for (int i = 1; i < data.size(); i++)
			{
				IListJN<Object> row = data.get(i);
				MitarbeiterVALBEREL valberel = new MitarbeiterVALBEREL();
				// Order matters: the VALBEREL step reads the record's retirement age when it
				// checks the guarantee period, so it runs after the standard step has worked on
				// the record.
				generateSingleMitarbeiter(row, valberel); //stdBAV
				generateSingleMitarbeiterVALBEREL(row, valberel);
				mitarbeiterliste.add(valberel); 
			}
			
			return mitarbeiterliste;
		}
		
		protected override bool initIndexes(string value, int index)
		{
			// Columns the base class knows take precedence, so a name that both recognise is never
			// taken as a VALBEREL column.
			if (!base.initIndexes(value, index))
			{
				if (value.Equals("Rentengarantiezeit"))
				{
					indexRentengarantiezeit = index;
					return true;
				}
				else if (value.Equals("Tarif-Variante"))
				{
					indexProduktVariante = index;
					return true;
				}
				else if (value.Equals("Beitragsbefreiung bei BU"))
				{
					indexBeitragsbefreiungBeiBU = index;
					return true;
				}					
				return false;
			}
			return true;
		}
		
		
		private void generateSingleMitarbeiterVALBEREL(IListJN<Object> currentRow, MitarbeiterVALBEREL mitarbeiter)
		{
			//Rentengarantiezeit
			if (indexRentengarantiezeit > -1)
			{
				// Accepted range is 0 up to 85 minus the retirement age. With a retirement age of
				// 67 the limit is 18, so 18 is kept, while 20 or an empty cell is flagged and
				// replaced by 5.
				int? rentengarantiezeitNULL = getIntegerValue(currentRow.get(indexRentengarantiezeit));
				if (rentengarantiezeitNULL != null && rentengarantiezeitNULL >= 0 && rentengarantiezeitNULL <= 85 - mitarbeiter.getRentenbeginnalter())
				{
					//rentengarantiezeitNULL ist OK
				}
				else
				{
					setErrorFields("Rentengarantiezeit");
					rentengarantiezeitNULL = 5; //default
				}
				mitarbeiter.setRentengarantiezeit((int)rentengarantiezeitNULL);
			}		
			
			//Produktvariante
			if (indexProduktVariante > -1)
			{
				setProduktVariante(currentRow.get(indexProduktVariante), mitarbeiter);
			}	
				
			//Beitragsbefreiung bei BU		
			if (indexBeitragsbefreiungBeiBU > -1)
			{
				mitarbeiter.setBeitragsBefreiungBU(getBoolValue(currentRow.get(indexBeitragsbefreiungBeiBU), "BeitragsBefreiungBU"));
			}
		}
			
		
		private void setProduktVariante(Object value, MitarbeiterVALBEREL mitarbeiterValberel)
		{
			ProduktVariante var;
			string valueString = getStringValue(value);
			// Non-breaking spaces become plain spaces, so a label copied with them still matches
			// one of the two texts below.
			valueString = valueString.Replace('\u00A0', ' ');
				
			// Only these two labels are recognised. Any other text is flagged and falls back to
			// ZWKG, the same variant as GENERATION business.
			if (valueString.CompareTo("GENERATION business") == 0)
			{  
				var = ProduktVariante.ZWKG;
			}
			else if (valueString.CompareTo("Garantierter Rentenplan") == 0)
			{
				var = ProduktVariante.ZWKM;
			}
			else
			{
				var = ProduktVariante.ZWKG;
				setErrorFields("ProduktVariante");
			}
			mitarbeiterValberel.setProduktVariante(var);
		}
		

		protected override void setVersicherungsbeginn(DateTimeJN versicherungsbeginn, Tool_Core.VALNENO.Model.Szenariodaten.Mitarbeiter mitarbeiter1)
		{
		// Fuer VALBEREL gilt: Acceptable versicherungsbeginn-values: ( >= (Berechnungsdatum minus 3 Monate) &&  <= (Berechnungsdatum plus 1 Jahr)
			if (versicherungsbeginn != null) 
			{
				DateTimeJN berechnungsdatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
				// Both bounds are inclusive: a start exactly three months before or one year after
				// the calculation date passes. An out-of-range date is flagged and not stored, so
				// the record keeps its previous start. A null start is neither flagged nor stored.
				if ((versicherungsbeginn.compareDate(berechnungsdatum.addMonths(-3) )< 0) 
				    || (versicherungsbeginn.compareDate(berechnungsdatum.addYears(1)) > 0))
				{
					setErrorFields("Versicherungsbeginn");
				}
				else
				{
					mitarbeiter1.setVersicherungsbeginn(versicherungsbeginn);
				}
			}
		}
		
		
		protected override decimal getBeitragsdynamik(Object value)
		{
			//VALBEREL fuer BAV gilt: BD: 0% oder 3% oder 5% oder 7% oder 10% oder BBG
			if (value != null && value.ToString().Equals("BBG"))
			{
				// The BBG entry becomes the fixed rate 0.0175, which
				// MitarbeiterVALBEREL.getValideBeitragsdynamik treats as the BBG value. For any
				// other pension type the entry is flagged and gives 0.
				if (rententyp== Rententyp.bAV)
				{
					return (decimal)0.0175;
				}
				else
				{
					setErrorFields("BeitragsDynamik");
					return 0;
				}
			}

			decimal? beitragsdynamik = getDecimalValue(value, null, true);
			// A number must be exactly one of 0, 0.03, 0.05, 0.07 or 0.1; decimal equality ignores
			// trailing zeros, so 0.10 also passes. For example, 0.04, or 0.0175 entered as a
			// number, is flagged and becomes 0.
			if (beitragsdynamik == null || (beitragsdynamik != 0m && beitragsdynamik != 0.03m
				&& beitragsdynamik != 0.05m && beitragsdynamik != 0.07m && beitragsdynamik != 0.1m))
			{
				setErrorFields("BeitragsDynamik");
				beitragsdynamik = 0; 
			}
			return (decimal)beitragsdynamik;
		}		
		
	}
}
