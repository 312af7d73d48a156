/*
 * Fills the text and chart placeholders of a print template with the analysis tables for company
 * pension products (BAV, Pensionskasse, Pensionsfonds, Unterstützungskasse, Direktzusage). Init
 * takes the table data and the recommended product routes from the customer's BAVCheckSzenario and
 * stores them through inherited setters. generateAnalyseBAVTabellen then checks, for each route
 * key, whether the route is selected. For a selected route it calls setBeitraegeAnsparphase or
 * setBeitraegeLeistungsphase once per eligible person, and once more for the couple. Those helpers
 * turn each year's monthly values into newline-separated columns. They also overwrite the
 * inherited route list with the route just written.
 */
using System;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Finance;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using ZaldeNor .Calc_Base_Versorgungswege .OutPut .Types ;
using ZaldeNor .Calc_Base_Versorgungswege .OutPut ;
using System.Text;

using Common_Print .TextGenerators ;
using Tool_Core.BAVCheck.Model.SzenarioDaten;
using Common_Base.Charting.ChartUtil;
using Common_Core.Model;

namespace  Tool_Print .BAVCheck .Print
{
      
	/// <summary>
	/// Specialises the generic evaluation-table text generator for the BAV check scenario. All
	/// customer data is reached through getKunde(), whose scenario must be a BAVCheckSzenario for
	/// the casts in this class to succeed.
	/// </summary>
	public class TXTextGenAuswertungTabellenBAVCheck : TXTextGenAuswertungTabellen
	{
		
		
		/// <summary>
		/// Runs before generation: the table data has to be in place before
		/// generateAnalyseBAVTabellen reads it back through getAuswertungTabellenData().
		/// </summary>
		public  override void  Init()
		{
			// A direct cast, so a scenario of any other type throws InvalidCastException here
			// rather than producing empty tables.
			setAuswertungTabellenData(((BAVCheckSzenario) getKunde().getSzenario()).getAuswertungTabellenData());
			// Called after the table data is set, so the route fields are filled before any table
			// method asks for them.
			fillVersorgungswegeRente();
		}
		
		
		/// <summary>
		/// Replaces the route fields with the products recommended in the BAV check scenario; each
		/// getter below reads from the same getEmpfehlungBAVProdukte() result.
		/// </summary>
		protected  override void  fillVersorgungswegeRente()
		{
			// The base implementation runs first, so any value it assigns to one of the eight
			// routes set below is replaced by the scenario's recommendation.
			base.fillVersorgungswegeRente();
			
			// Every line repeats the scenario cast and the recommendation lookup; a scenario of
			// the wrong type fails on the first of them.
			setVersorgungsWegBasisrente(((BAVCheckSzenario) getKunde().getSzenario()).getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente());
			setVersorgungswegKlassischeRente(((BAVCheckSzenario) getKunde().getSzenario()).getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente());
			setVersorgungsWegRiester(((BAVCheckSzenario) getKunde().getSzenario()).getEmpfehlungBAVProdukte().getVersorgungsWegRiester());
			setVersorgungsWegBetrieblicheAltersVorsorge(((BAVCheckSzenario) getKunde().getSzenario()).getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge());
			setVersorgungsWegBAVPensionskasse(((BAVCheckSzenario) getKunde().getSzenario()).getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionskasse());
			setVersorgungsWegBAVPensionsfonds(((BAVCheckSzenario) getKunde().getSzenario()).getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionsfonds());
			setVersorgungsWegBAVUnterstuetzungskasse(((BAVCheckSzenario) getKunde().getSzenario()).getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse());
			setVersorgungsWegBAVDirektzusage(((BAVCheckSzenario) getKunde().getSzenario()).getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage());
			
		}
		
		
		/// <summary>
		/// Works through five savings-phase routes and then five payout-phase routes in a fixed
		/// order. Each route follows the same pattern: look up the entry by key, fill its tables
		/// when it is selected, then pass !wegSelected to the block's display toggle. Because every
		/// helper call replaces the stored route list, the route written last is the one that stays
		/// set afterwards.
		/// </summary>
		protected  override void  generateAnalyseBAVTabellen()
		{
			// The "as" cast yields null for any other table-data type, and the first
			// getAnalyseBAVWege call below would then throw NullReferenceException.
			AuswertungTabellenDataBAVCheck auswertungTabellenDataBAVCheck = getAuswertungTabellenData() as AuswertungTabellenDataBAVCheck;

            #region Ansparphase Txt 
            // The enclosing savings-phase section is always passed false, whatever is selected
            // inside it.
            hideTxCTextConditional("<varBAVAnsparphaseStart>", "<varBAVAnsparphaseEnde>", false);
            
            // The key strings must match the keys used when the table data was built, spaces and
            // suffix included; an unknown key returns an object that the null check below treats
            // as not selected.
            AuswertungDataObjekt auswertungDataObjekt = auswertungTabellenDataBAVCheck.getAnalyseBAVWege("BAV_ANSPARPHASE I");
            // A missing entry and an unselected entry are handled the same way, so neither fills
            // tables nor fails.
            bool wegSelected = (auswertungDataObjekt != null && auswertungDataObjekt.isSelected());
            if (wegSelected)
            {
                // For a married customer each partner is handled separately and only when
                // eligible. The BEIDE call runs only when both partners are eligible. With A
                // eligible and B not, only the A placeholders are written.
                if (getKunde().isVerheiratet())
                {
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A))
                    {
                        setBeitraegeAnsparphase("BAV", getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.PERSON_A);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeAnsparphase("BAV", getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.PERSON_B);
                    }
                    // Runs after the two single-person calls, so for an eligible couple the three
                    // calls write the A, _{PA} and _{Gesamt} placeholder sets, in that order.
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A) && getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeAnsparphase("BAV", getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.BEIDE);
                    }
                }
                else
                {
                    // For an unmarried customer no eligibility check is made; person A's tables
                    // are always filled when the route is selected.
                    setBeitraegeAnsparphase("BAV", getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.PERSON_A);
                }
            }
            // The flag is true exactly when the route was not selected or not found, and it is
            // passed whether or not any tables were written.
            hideTxCTextConditional("<varBAVAnsparphaseAnzeigeStart>", "<varBAVAnsparphaseAnzeigeEnde>", !wegSelected);

            #region 
            // Same pattern for the Pensionskasse route, written with the prefix "PK" in every
            // placeholder name.
            auswertungDataObjekt = auswertungTabellenDataBAVCheck.getAnalyseBAVWege("PENSIONSKASSE_ANSPARPHASE");
            wegSelected = (auswertungDataObjekt != null && auswertungDataObjekt.isSelected());
            if (wegSelected)
            {
                if (getKunde().isVerheiratet())
                {
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A))
                    {
                        setBeitraegeAnsparphase("PK", getVersorgungsWegBAVPensionskasse(), VIPA.PERSON_A);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeAnsparphase("PK", getVersorgungsWegBAVPensionskasse(), VIPA.PERSON_B);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A) && getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeAnsparphase("PK", getVersorgungsWegBAVPensionskasse(), VIPA.BEIDE);
                    }
                }
                else
                {
                    setBeitraegeAnsparphase("PK", getVersorgungsWegBAVPensionskasse(), VIPA.PERSON_A);
                }
            }
            hideTxCTextConditional("<varPKAnsparphaseAnzeigeStart>", "<varPKAnsparphaseAnzeigeEnde>", !wegSelected);
            #endregion 

            #region 
            // Same pattern for the Pensionsfonds route under the prefix "PF".
            auswertungDataObjekt = auswertungTabellenDataBAVCheck.getAnalyseBAVWege("PENSIONSFONDS_ANSPARPHASE");
            wegSelected = (auswertungDataObjekt != null && auswertungDataObjekt.isSelected());
            if (wegSelected)
            {
                if (getKunde().isVerheiratet())
                {
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A))
                    {
                        setBeitraegeAnsparphase("PF", getVersorgungsWegBAVPensionsfonds(), VIPA.PERSON_A);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeAnsparphase("PF", getVersorgungsWegBAVPensionsfonds(), VIPA.PERSON_B);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A) && getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeAnsparphase("PF", getVersorgungsWegBAVPensionsfonds(), VIPA.BEIDE);
                    }
                }
                else
                {
                    setBeitraegeAnsparphase("PF", getVersorgungsWegBAVPensionsfonds(), VIPA.PERSON_A);
                }
            }
            hideTxCTextConditional("<varPFAnsparphaseAnzeigeStart>", "<varPFAnsparphaseAnzeigeEnde>", !wegSelected);
            #endregion 

            #region 
            // Same pattern for the Unterstützungskasse route under the prefix "UK"; the lookup key
            // is used exactly as spelled here.
            auswertungDataObjekt = auswertungTabellenDataBAVCheck.getAnalyseBAVWege("UNTERSTUEZUNGSKASSE_ANSPARPHASE");
            wegSelected = (auswertungDataObjekt != null && auswertungDataObjekt.isSelected());
            if (wegSelected)
            {
                if (getKunde().isVerheiratet())
                {
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A))
                    {
                        setBeitraegeAnsparphase("UK", getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.PERSON_A);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeAnsparphase("UK", getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.PERSON_B);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A) && getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeAnsparphase("UK", getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.BEIDE);
                    }
                }
                else
                {
                    setBeitraegeAnsparphase("UK", getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.PERSON_A);
                }
            }
            hideTxCTextConditional("<varUKAnsparphaseAnzeigeStart>", "<varUKAnsparphaseAnzeigeEnde>", !wegSelected);
            #endregion 

            #region
            // Same pattern for the Direktzusage route under the prefix "DZ", which closes the
            // savings-phase part.
            auswertungDataObjekt = auswertungTabellenDataBAVCheck.getAnalyseBAVWege("DIREKTZUSAGE_ANSPARPHASE");
            wegSelected = (auswertungDataObjekt != null && auswertungDataObjekt.isSelected());
            if (wegSelected)
            {
                if (getKunde().isVerheiratet())
                {
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A))
                    {
                        setBeitraegeAnsparphase("DZ", getVersorgungsWegBAVDirektzusage(), VIPA.PERSON_A);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeAnsparphase("DZ", getVersorgungsWegBAVDirektzusage(), VIPA.PERSON_B);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A) && getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeAnsparphase("DZ", getVersorgungsWegBAVDirektzusage(), VIPA.BEIDE);
                    }
                }
                else
                {
                    setBeitraegeAnsparphase("DZ", getVersorgungsWegBAVDirektzusage(), VIPA.PERSON_A);
                }
            }
            hideTxCTextConditional("<varDZAnsparphaseAnzeigeStart>", "<varDZAnsparphaseAnzeigeEnde>", !wegSelected);
            #endregion
            #endregion

            #region  Leistungsphase Txt
            // As with the savings phase, the enclosing payout section is always passed false.
            hideTxCTextConditional("<varBAVLeistungsphaseStart>", "<varBAVLeistungsphaseEnde>", false);
            
            // From here the blocks mirror the savings-phase ones, but they call
            // setBeitraegeLeistungsphase with the same prefixes and route getters.
            auswertungDataObjekt = auswertungTabellenDataBAVCheck.getAnalyseBAVWege("BAV_LEISTUNGSPHASE I");
            wegSelected = (auswertungDataObjekt != null && auswertungDataObjekt.isSelected());
            if (wegSelected)
            {
                if (getKunde().isVerheiratet())
                {
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A))
                    {
                        setBeitraegeLeistungsphase("BAV", getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.PERSON_A);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeLeistungsphase("BAV", getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.PERSON_B);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A) && getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeLeistungsphase("BAV", getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.BEIDE);
                    }
                }
                else
                {
                    setBeitraegeLeistungsphase("BAV", getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.PERSON_A);
                }
            }

            // The display toggle of the BAV payout block depends only on this lookup, not on the
            // savings-phase result for the same route.
            hideTxCTextConditional("<varBAVLeistungsphaseAnzeigeStart>", "<varBAVLeistungsphaseAnzeigeEnde>", !wegSelected); 
            
            #region 
            // Pensionskasse payout block, prefix "PK".
            auswertungDataObjekt = auswertungTabellenDataBAVCheck.getAnalyseBAVWege("PENSIONSKASSE_LEISTUNGSPHASE");
            wegSelected = (auswertungDataObjekt != null && auswertungDataObjekt.isSelected());
            if (wegSelected)
            {
                if (getKunde().isVerheiratet())
                {
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A))
                    {
                        setBeitraegeLeistungsphase("PK", getVersorgungsWegBAVPensionskasse(), VIPA.PERSON_A);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeLeistungsphase("PK", getVersorgungsWegBAVPensionskasse(), VIPA.PERSON_B);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A) && getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeLeistungsphase("PK", getVersorgungsWegBAVPensionskasse(), VIPA.BEIDE);
                    }
                }
                else
                {
                    setBeitraegeLeistungsphase("PK", getVersorgungsWegBAVPensionskasse(), VIPA.PERSON_A);
                }
            }
            hideTxCTextConditional("<varPKLeistungsphaseAnzeigeStart>", "<varPKLeistungsphaseAnzeigeEnde>", !wegSelected);
            #endregion

            #region 
            // Pensionsfonds payout block, prefix "PF".
            auswertungDataObjekt = auswertungTabellenDataBAVCheck.getAnalyseBAVWege("PENSIONSFONDS_LEISTUNGSPHASE");
            wegSelected = (auswertungDataObjekt != null && auswertungDataObjekt.isSelected());
            if (wegSelected)
            {
                if (getKunde().isVerheiratet())
                {
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A))
                    {
                        setBeitraegeLeistungsphase("PF", getVersorgungsWegBAVPensionsfonds(), VIPA.PERSON_A);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeLeistungsphase("PF", getVersorgungsWegBAVPensionsfonds(), VIPA.PERSON_B);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A) && getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeLeistungsphase("PF", getVersorgungsWegBAVPensionsfonds(), VIPA.BEIDE);
                    }
                }
                else
                {
                    setBeitraegeLeistungsphase("PF", getVersorgungsWegBAVPensionsfonds(), VIPA.PERSON_A);
                }
            }
            hideTxCTextConditional("<varPFLeistungsphaseAnzeigeStart>", "<varPFLeistungsphaseAnzeigeEnde>", !wegSelected);
            #endregion 

            #region 
            // Unterstützungskasse payout block, prefix "UK"; the key is spelled as in the
            // savings-phase lookup.
            auswertungDataObjekt = auswertungTabellenDataBAVCheck.getAnalyseBAVWege("UNTERSTUEZUNGSKASSE_LEISTUNGSPHASE");
            wegSelected = (auswertungDataObjekt != null && auswertungDataObjekt.isSelected());
            if (wegSelected)
            {
                if (getKunde().isVerheiratet())
                {
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A))
                    {
                        setBeitraegeLeistungsphase("UK", getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.PERSON_A);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeLeistungsphase("UK", getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.PERSON_B);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A) && getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeLeistungsphase("UK", getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.BEIDE);
                    }
                }
                else
                {
                    setBeitraegeLeistungsphase("UK", getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.PERSON_A);
                }
            }
            hideTxCTextConditional("<varUKLeistungsphaseAnzeigeStart>", "<varUKLeistungsphaseAnzeigeEnde>", !wegSelected);
            #endregion 

            #region 
            // Direktzusage payout block, prefix "DZ". It is the last block, so when it is selected
            // its route ends up as the stored route list.
            auswertungDataObjekt = auswertungTabellenDataBAVCheck.getAnalyseBAVWege("DIREKTZUSAGE_LEISTUNGSPHASE");
            wegSelected = (auswertungDataObjekt != null && auswertungDataObjekt.isSelected());
            if (wegSelected)
            {
                if (getKunde().isVerheiratet())
                {
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A))
                    {
                        setBeitraegeLeistungsphase("DZ", getVersorgungsWegBAVDirektzusage(), VIPA.PERSON_A);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeLeistungsphase("DZ", getVersorgungsWegBAVDirektzusage(), VIPA.PERSON_B);
                    }
                    if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_A) && getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PERSON_B))
                    {
                        setBeitraegeLeistungsphase("DZ", getVersorgungsWegBAVDirektzusage(), VIPA.BEIDE);
                    }
                }
                else
                {
                    setBeitraegeLeistungsphase("DZ", getVersorgungsWegBAVDirektzusage(), VIPA.PERSON_A);
                }
            }
            hideTxCTextConditional("<varDZLeistungsphaseAnzeigeStart>", "<varDZLeistungsphaseAnzeigeEnde>", !wegSelected);
            #endregion 
            #endregion
		}
		
		
		/// <summary>
		/// Writes one route's savings-phase figures for one person or for the couple. Placeholder
		/// names are built from "&lt;varTab", the route prefix, the column name, a person suffix
		/// and "/12&gt;". Each year's row adds one line to every column, and a bar chart of the
		/// same rows is added. The route must have output data for the requested VIPA value, since
		/// getVersorgung(vipa) is dereferenced directly.
		/// </summary>
		private void  setBeitraegeAnsparphase(System.String varWeg, VersorgungswegRente weg, VIPA vipa)
		{
            VersorgungswegeOutput versorgungswegeOutput = weg.getVersorgungsweg();
            // The totals and the yearly list both come from the same getVersorgung(vipa) result,
            // so the rate and the table always describe the same person.
            AnsparphaseSummen ansparphaseSummen = versorgungswegeOutput.getVersorgung(vipa).getAnsparphasesummen();
            IListJN<Ansparphase> listeAnsparphasen = versorgungswegeOutput.getVersorgung(vipa).getAnsparphase();

			System.String newLine = System.Environment.NewLine;
			
			System.Text.StringBuilder jahr = new System.Text.StringBuilder();
			System.Text.StringBuilder hoechstBeitrag12 = new System.Text.StringBuilder();
			System.Text.StringBuilder beitrag12 = new System.Text.StringBuilder();
			System.Text.StringBuilder steuerErsparnis12 = new System.Text.StringBuilder();
			System.Text.StringBuilder nettoBeitrag12 = new System.Text.StringBuilder();
			System.Text.StringBuilder svErsparnis12 = new System.Text.StringBuilder();
			System.Text.StringBuilder zuschuesse12 = new System.Text.StringBuilder();
			// The suffix stays empty for PERSON_A and for any VIPA value other than PERSON_B and
			// BEIDE; those cases write the unsuffixed placeholders.
			System.String strVI = "";

			if (vipa == VIPA.PERSON_B)
			{
				// PERSON_B writes into the "_{PA}" placeholders, as the template names them.
				strVI = "_{PA}";
			}
			else if (vipa == VIPA.BEIDE)
			{
				strVI = "_{Gesamt}";
			}
			
            #region Text\TextData SetUp
			// Example: prefix "PK" with BEIDE gives "<varFoerderungPK_{Gesamt}>", holding the
			// overall funding rate formatted as a percentage.
			setTxCTextIfExists(("<varFoerderung" + varWeg + strVI + ">"), FormatJN.ProzentWert(ansparphaseSummen.getGesamtFoerderquote()));
			// The product placeholder carries no person suffix, so every call for the same route
			// targets the same placeholder.
			setTxCTextIfExists(("<varProdukt" + varWeg + ">"), weg.getProdukt());
			
			// Each row adds a leading newline to every column. Rows for years Y1 and Y2 therefore
			// give NewLine+Y1+NewLine+Y2, and the columns stay aligned row for row. An empty list
			// leaves every column as an empty string.
			foreach (Ansparphase ansparphase in listeAnsparphasen)
			{
				jahr.Append(System.Environment.NewLine + ansparphase.getEinzahlungsjahr());
				// All money columns are read from the year's monthly values object and formatted
				// as euro amounts, one line per year.
				hoechstBeitrag12.Append(newLine + (FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSparleistungMaximalFoerderbar())));
				beitrag12.Append(newLine + (FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSparleistung())));
				steuerErsparnis12.Append(newLine + (FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSteuerersparnis())));
				nettoBeitrag12.Append(newLine + (FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getNettobeitrag())));
				svErsparnis12.Append(newLine + (FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSozialversicherungsersparnis())));
				zuschuesse12.Append(newLine + (FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getArbeitgeberFoerderung())));
			}
			// Person A uses the literal "_{VI}" year placeholder and the other two use their
			// suffix. This year column has no route prefix, so every selected route writes the
			// same year placeholder for a given person.
			if (strVI == "")
			{
				setTxCTextIfExists("<varTabJahrAnsparphase_{VI}>", jahr.ToString());
			}
			else
			{
				setTxCTextIfExists(("<varTabJahrAnsparphase" + strVI + ">"), jahr.ToString());
			}
            // Example: prefix "UK" and PERSON_A give "<varTabUKHoechstbeitrag/12>"; the same route
            // with PERSON_B gives "<varTabUKHoechstbeitrag_{PA}/12>".
            setTxCTextIfExists("<varTab" + varWeg + "Hoechstbeitrag" + strVI + "/12>", hoechstBeitrag12.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "BruttoBeitrag" + strVI + "/12>", beitrag12.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Steuerersparnis" + strVI + "/12>", steuerErsparnis12.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "NettoBeitrag" + strVI + "/12>", nettoBeitrag12.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Sozialversicherungsersparnis" + strVI + "/12>", svErsparnis12.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Zuschuesse" + strVI + "/12>", zuschuesse12.ToString());
            #endregion

            #region Chart Chart SetUp
            // The series labels are handed to the chart factory together with the yearly rows;
            // their order is the order in which they are added here.
            IListJN<String> list = new ListJN<String>();
            list.add("Nettobeiträge");
            list.add("Steuerersparnis");
            list.add("Sozialversicherungsersparnis");
            list.add("Sozialversicherungsersparnis");
            list.add("Arbeitgeberförderung");

			// The chart is exported at 600 by 300 into an image placeholder that depends only on
			// the route prefix. With an eligible couple the placeholder is therefore targeted
			// three times, and the couple's chart is passed last.
			setTxCGrafikIfExists(("<IMAGE_Ansparjahre" + varWeg + ">"), TeeChartUtil.exportChart(ChartFactory.createBarChartAnsparphase(listeAnsparphasen, true, true, list, true), 600, 300));
			#endregion
            // The inherited route list is replaced by a new single-element list, not appended to.
            // After several calls only the most recent route is stored.
            ListJN<VersorgungswegRente> versorgungswegeRente = new ListJN<VersorgungswegRente>();
            versorgungswegeRente.Add(weg);
            setVersorgungswegeRente(versorgungswegeRente);
		}

        /// <summary>
        /// Payout-phase counterpart of setBeitraegeAnsparphase. It uses the same suffix rules and
        /// newline-joined columns, but it writes no funding rate, product name or chart.
        /// </summary>
        private void setBeitraegeLeistungsphase(String varWeg, VersorgungswegRente weg, VIPA vipa)
        {
            VersorgungswegeOutput versorgungswegeOutput = weg.getVersorgungsweg();
            // Only the yearly payout list is read, so the route must have output for the requested
            // VIPA value.
            IListJN<Leistungsphase> listeLeistungsphasen = versorgungswegeOutput.getVersorgung(vipa).getLeistungsphase();

            String newLine = System.Environment.NewLine;
            StringBuilder jahr = new StringBuilder();
    
            StringBuilder bruttoRente12 = new StringBuilder();
            StringBuilder steuerbelastung12 = new StringBuilder();
            StringBuilder svBelastung12 = new StringBuilder();
            StringBuilder nettoRente12 = new StringBuilder();
            StringBuilder deltaVBezuege12 = new StringBuilder();

            String strVI = "";

            // Same suffix mapping as in the savings phase: "" for PERSON_A and others, "_{PA}" for
            // PERSON_B, "_{Gesamt}" for BEIDE.
            if (vipa == VIPA.PERSON_B)
            {
                strVI = "_{PA}";
            } 
            else if (vipa == VIPA.BEIDE)
            {
                strVI = "_{Gesamt}";
            }

            // One line per payout year in every column, each with a leading newline, taken from
            // that year's monthly values.
            foreach (Leistungsphase leistungsphase in listeLeistungsphasen)
            {
                
                jahr.Append(newLine + leistungsphase.getAuszahlungsjahr());
                bruttoRente12.Append(newLine + (FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getBruttorente())));
                steuerbelastung12.Append(newLine + (FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getSteuerbelastung())));
                svBelastung12.Append(newLine + (FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getSozialversicherungsbelastung())));
                nettoRente12.Append(newLine + (FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getNettorente())));
                deltaVBezuege12.Append(newLine + (FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getDeltaVersorgungsbezuege())));
            }
            // The year column again has no route prefix, so all selected payout routes share
            // "<varTabJahrLeistungsphase_{VI}>" or its suffixed form.
            if (strVI == "")
            {
                setTxCTextIfExists("<varTabJahrLeistungsphase_{VI}>", jahr.ToString());
            }
            else
            {
                setTxCTextIfExists("<varTabJahrLeistungsphase" + strVI + ">", jahr.ToString());
            }
            // Template column names differ from the getters. The social insurance burden goes to
            // "KVBeitrag" and the change in pension income goes to "Versorgungsfreibetrag", so
            // both sides must be changed together if either is renamed.
            setTxCTextIfExists("<varTab" + varWeg + "BruttoRente" + strVI + "/12>", bruttoRente12.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Steuerbelastung" + strVI + "/12>", steuerbelastung12.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "KVBeitrag" + strVI + "/12>", svBelastung12.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Nettorente" + strVI + "/12>", nettoRente12.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Versorgungsfreibetrag" + strVI + "/12>", deltaVBezuege12.ToString());

            // As in the savings phase, this replaces the stored route list with just this route.
            ListJN<VersorgungswegRente> versorgungswegeRente = new ListJN<VersorgungswegRente>();
            versorgungswegeRente.Add(weg);
            setVersorgungswegeRente(versorgungswegeRente);
        }
	}
}
