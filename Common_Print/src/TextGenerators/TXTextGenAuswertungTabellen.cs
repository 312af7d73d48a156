/*
 * Fills a report template in a TX Text Control with tables on the client's retirement provision,
 * recommended products and tax effects, and adds a savings-phase bar chart for each recommended
 * pension product. Init must run first: it loads the scenario's table selection data and caches
 * the recommended pension and capital products in fields that the later steps read. The overridden
 * hooks ErsetzeTextvariablen, ErsetzeGrafiken and ErsetzeTabellen do the work. The table step asks
 * the selection data, by fixed names such as "SCHICHT_EINS" or "BAV_ANSPARPHASE I", whether each
 * table is wanted, fills its placeholders if so, and hides the surrounding Start/Ende passage if
 * not. Each table column is built as one newline-joined string per placeholder, and columns stay
 * row-aligned because every loop appends exactly one line to each builder per row.
 */
using System;
using System.Text;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Output;
using Common_Base.Application;
using Common_Base.Charting.ChartUtil;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Types.Finance;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Sozialversicherung.Output;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;

namespace Common_Print.TextGenerators
{
	/// <summary>
	/// Abstract base for a concrete report generator. getKunde and the placeholder helpers
	/// setTxCTextIfExists, setTxCTextConditional, hideTxCTextConditional, hideTxCText and
	/// setTxCGrafikIfExists are inherited and used throughout, always with the literal placeholder
	/// names the template contains.
	/// </summary>
	public abstract class TXTextGenAuswertungTabellen : TXTextGenReportBasis
	{
		/// <summary>
		/// Selection data of the current scenario, set by Init. Every table method looks up its
		/// entry by a fixed name and treats a missing entry (null) like an unselected one.
		/// </summary>
		private AuswertungTabellenData auswertungTabellenData;
		/// <summary>
		/// Rows of the gap table after the recommended products are implemented. Nothing in this
		/// class assigns it; it arrives only through the protected setter.
		/// generateVersorgungslueckeNachUmsetzung calls size() and get(i) on it when that table is
		/// selected.
		/// </summary>
		private IListJN<VersorgungsLueckeNachUmsetzung> versorgungsLueckeNachUmsetzung;
		/// <summary>
		/// The eight pension product fields are cached by fillVersorgungswegeRente from the
		/// scenario's recommended pension products. The BAV code paths call isAusgewaehlt on the
		/// five BAV fields without a null check, while generateGraphs checks each field for null
		/// first.
		/// </summary>
		private VersorgungsWegBasisrente versorgungsWegBasisrente;
		private VersorgungsWegBAVDirektzusage versorgungsWegBAVDirektzusage;
		private VersorgungsWegBAVPensionsfonds versorgungsWegBAVPensionsfonds;
		private VersorgungsWegBAVPensionskasse versorgungsWegBAVPensionskasse;
		private VersorgungsWegBAVUnterstuetzungskasse versorgungsWegBAVUnterstuetzungskasse;
		private VersorgungsWegBetrieblicheAltersVorsorge versorgungsWegBetrieblicheAltersVorsorge;
		/// <summary>
		/// The four capital product fields have no setters. fillVersorgungswegeRente is their only
		/// writer, and only the KAPITAL_ANSPARPHASE and KAPITAL_LEISTUNGSPHASE branches of the
		/// dispatcher read them.
		/// </summary>
		private VersorgungswegKapital versorgungswegKaptialAktien;
		private VersorgungswegKapital versorgungswegKaptialImmo;
		private VersorgungswegKapital versorgungswegKaptialLeben;
		private VersorgungswegKapital versorgungswegKaptialRenten;
		private VersorgungswegKlassischeRente versorgungswegKlassischeRente;
		private VersorgungsWegRiester versorgungsWegRiester;

		#region Setter - / Getter - Methoden

		/// <summary>
		/// Only way the gap-after-implementation list gets in. It has to be called before
		/// ErsetzeTabellen whenever the VERSORGUNGSLUECKE_NACHUMSETZUNG table can be selected.
		/// </summary>
		protected void setVersorgungsLueckeNachUmsetzung(IListJN<VersorgungsLueckeNachUmsetzung> value)
		{
			this.versorgungsLueckeNachUmsetzung = value;
		}

		protected IListJN<VersorgungsLueckeNachUmsetzung> getVersorgungsLueckeNachUmsetzung()
		{
			return this.versorgungsLueckeNachUmsetzung;
		}

		protected void setAuswertungTabellenData(AuswertungTabellenData value)
		{
			this.auswertungTabellenData = value;
		}

		protected AuswertungTabellenData getAuswertungTabellenData()
		{
			return this.auswertungTabellenData;
		}

		protected void setVersorgungsWegBetrieblicheAltersVorsorge(VersorgungsWegBetrieblicheAltersVorsorge value)
		{
			this.versorgungsWegBetrieblicheAltersVorsorge = value;
		}

		protected VersorgungsWegBetrieblicheAltersVorsorge getVersorgungsWegBetrieblicheAltersVorsorge()
		{
			return this.versorgungsWegBetrieblicheAltersVorsorge;
		}

		protected void setVersorgungsWegBAVPensionskasse(VersorgungsWegBAVPensionskasse value)
		{
			this.versorgungsWegBAVPensionskasse = value;
		}

		public VersorgungsWegBAVPensionskasse getVersorgungsWegBAVPensionskasse()
		{
			return this.versorgungsWegBAVPensionskasse;
		}

		protected void setVersorgungsWegBAVPensionsfonds(VersorgungsWegBAVPensionsfonds value)
		{
			this.versorgungsWegBAVPensionsfonds = value;
		}

		protected VersorgungsWegBAVPensionsfonds getVersorgungsWegBAVPensionsfonds()
		{
			return this.versorgungsWegBAVPensionsfonds;
		}

		protected void setVersorgungsWegBAVUnterstuetzungskasse(VersorgungsWegBAVUnterstuetzungskasse value)
		{
			this.versorgungsWegBAVUnterstuetzungskasse = value;
		}

		protected VersorgungsWegBAVUnterstuetzungskasse getVersorgungsWegBAVUnterstuetzungskasse()
		{
			return this.versorgungsWegBAVUnterstuetzungskasse;
		}

		protected void setVersorgungsWegBAVDirektzusage(VersorgungsWegBAVDirektzusage value)
		{
			this.versorgungsWegBAVDirektzusage = value;
		}

		protected VersorgungsWegBAVDirektzusage getVersorgungsWegBAVDirektzusage()
		{
			return this.versorgungsWegBAVDirektzusage;
		}

		protected void setVersorgungswegKlassischeRente(VersorgungswegKlassischeRente value)
		{
			this.versorgungswegKlassischeRente = value;
		}

		protected VersorgungswegKlassischeRente getVersorgungswegKlassischeRente()
		{
			return this.versorgungswegKlassischeRente;
		}

		protected void setVersorgungsWegRiester(VersorgungsWegRiester value)
		{
			this.versorgungsWegRiester = value;
		}

		protected VersorgungsWegRiester getVersorgungsWegRiester()
		{
			return this.versorgungsWegRiester;
		}

		protected void setVersorgungsWegBasisrente(VersorgungsWegBasisrente value)
		{
			this.versorgungsWegBasisrente = value;
		}

		protected VersorgungsWegBasisrente getVersorgungsWegBasisrente()
		{
			return this.versorgungsWegBasisrente;
		}

		#endregion

		/// <summary>
		/// Must run before the replace hooks, because ErsetzeTabellen and ErsetzeGrafiken read the
		/// selection data and the cached products without loading them again. Since it is virtual,
		/// an override has to call it or set the same state itself.
		/// </summary>
		public virtual void Init()
		{
			// The selection data is read from the scenario once here; every later
			// getAuswertungTabellenData call returns this same cached object.
			this.setAuswertungTabellenData(this.getKunde().getSzenario().getAuswertungTabellenData());
			this.fillVersorgungswegeRente();
		}

		/// <summary>
		/// Uses a direct cast, so a scenario that is not an AVCommonSzenario throws
		/// InvalidCastException here. ErsetzeTextvariablen uses as instead and simply skips that
		/// case. Pension products and capital products come from two separate recommendation
		/// objects.
		/// </summary>
		protected virtual void fillVersorgungswegeRente()
		{
			AVCommonSzenario avCommonSzenario = (AVCommonSzenario)this.getKunde().getSzenario();
			this.setVersorgungsWegBasisrente(avCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente());
			this.setVersorgungsWegBetrieblicheAltersVorsorge(avCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge());
			this.setVersorgungsWegBAVPensionskasse(avCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse());
			this.setVersorgungsWegBAVPensionsfonds(avCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds());
			this.setVersorgungsWegBAVUnterstuetzungskasse(avCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse());
			this.setVersorgungsWegBAVDirektzusage(avCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage());
			this.setVersorgungswegKlassischeRente(avCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente());
			this.setVersorgungsWegRiester(avCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester());
			// The capital fields are assigned directly rather than through setters, since none
			// exist for them.
			versorgungswegKaptialAktien = avCommonSzenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds();
			versorgungswegKaptialRenten = avCommonSzenario.getEmpfehlungKapitalProdukte().getVersorgungsWegRentenFonds();
			versorgungswegKaptialImmo = avCommonSzenario.getEmpfehlungKapitalProdukte().getVersorgungsWegImmobilienFonds();
			versorgungswegKaptialLeben = avCommonSzenario.getEmpfehlungKapitalProdukte().getVersorgungsWegKlassischeLebensversicherung();
		}

		/// <summary>
		/// The template file name comes from the client's current program, and the application
		/// settings turn it into a full path, so each program can point to its own table template.
		/// </summary>
		public override string getFilePathVorlage()
		{
			return ConfigManager.getInstance().getApplicationSettings().getPathAuswertungTabellenVorlage(this.getKunde().getAktuellesProgramm().getFilenameAuswertungTabellenVorlage());
		}

		protected override void ErsetzeTextvariablen()
		{
            // Print layout is active only while the text variables are replaced; the last
            // statement of this method switches back to the normal view.
            base.getTxControl().ViewMode = TXTextControl.ViewMode.PrintLayout;


			// die Versicherungsart fuer die Interessent-Schicht ist neu zu ermitteln.
			InputSozialversicherung inputSozVS = new InputSozialversicherung(this.getKunde(), VIPA.VI, this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear());
			VersicherungsstatusGKVPV statusVI = inputSozVS.getInputGKV().getVersicherungsstatus();
			// The third argument is the hide condition, as in every call in this class. Here the
			// passage stays only when the status equals GKV; any other status hides it.
			hideTxCTextConditional("<varInteressentIstFreiwilligVersichertStart>", "<varInteressentIstFreiwilligVersichertEnde>", !(statusVI == VersicherungsstatusGKVPV.GKV));
                
			// The date shown is the application's calculation date, not the current system date,
			// in short format.
			setTxCTextIfExists("<varDatum>", AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString());
			// A form feed character (12) is inserted as page break text. ErsetzeTabellen later
			// deletes the last form feed it finds.
			setTxCTextIfExists("<varSeitenumbruch>", ((char) 12).ToString());
			// The married-only passage is hidden for single clients.
			hideTxCTextConditional("<varIstVerheiratetStart>", "<varIstVerheiratetEnde>", !this.getKunde().isVerheiratet());
			// The as cast yields null for other scenario types, so those skip the product list
			// without an exception.
			AVCommonSzenario avCommonSzenario = this.getKunde().getSzenario() as AVCommonSzenario;
			if (avCommonSzenario != null)
			{
                // Hands every recommended pension product to the inherited
                // setVersorgungswegeRente.
                this.setVersorgungswegeRente(avCommonSzenario.getEmpfehlungRentenProdukte().getRentenProdukteAlle());
			}
            base.getTxControl().ViewMode = TXTextControl.ViewMode.Normal; 
		}

		protected override void ErsetzeGrafiken()
		{
			// Base graphics are replaced first, then the savings-phase charts of the cached
			// pension products are added.
			base.ErsetzeGrafiken();
			this.generateGraphs();
		}
		
		protected override void ErsetzeTabellen()
		{
			// Situation tables are filled before product tables. The page-break cleanup and the
			// zoom reset run last, so they act on the finished text.
			this.generateVersorgungssituationAlterTabellen();
			this.generateEmpfohleneProdukteTabellen();

			// Searches backwards from the end of the text for the last form feed. Find returns its
			// position, or -1 when there is none.
			int idx = getTxControl().Find(((char) 12).ToString(), getTxControl().Text.Length, TXTextControl.FindOptions.Reverse);
			// Only a match after position 0 is deleted. A result of -1 means nothing was found,
			// and a form feed at the very start is kept. Find leaves the match selected, so
			// emptying the selection removes it and the document no longer ends with a page break.
			if (idx > 0)
			{
				getTxControl().Selection.Text = string.Empty;
			}
			// Zoom is reset to 100 percent after all edits.
			getTxControl().ZoomFactor = 100;
		}
		
		/// <summary>
		/// Walks the old-age situation tables in template order. Each block looks up its entry by
		/// name and fills the table only if the entry exists and is selected. It then hides the
		/// block's Anzeige passage whenever it is not shown. The three layer blocks also write a PA
		/// table for married clients and hide the PA sub-passage for single clients.
		/// </summary>
		private void generateVersorgungssituationAlterTabellen()
		{
			AuswertungDataObjekt auswertung = this.getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("SCHICHT_EINS");
			// Null-safe: a name absent from the selection data counts as not selected, and
			// isSelected is never called on null.
			bool show = (auswertung != null) && auswertung.isSelected();
			if (show)
			{
				// For example, layer "1" for VI fills <varTabJahr1_VI>, <varTabBezeichnung1_VI>
				// and the other columns of that person.
				this.generateVersorgungschicht(VIPA.VI, "1");
				if (this.getKunde().isVerheiratet())
				{
					this.generateVersorgungschicht(VIPA.PA, "1");
				}
				
				// Hidden here for singles. For married clients without PA products in this layer,
				// generateVersorgungschicht has already hidden the same passage.
				hideTxCTextConditional("<var1SchichtPAStart>", "<var1SchichtPAEnde>", !this.getKunde().isVerheiratet());
			}
			
			// Runs whether or not the block was filled, so an unselected block disappears from the
			// document.
			hideTxCTextConditional("<var1SchichtAnzeigeStart>", "<var1SchichtAnzeigeEnde>", !show);
			
			auswertung = this.getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("SCHICHT_ZWEI");
			show = (auswertung != null) && auswertung.isSelected();
			if (show)
			{
				this.generateVersorgungschicht(VIPA.VI, "2");
				if (this.getKunde().isVerheiratet())
				{
					this.generateVersorgungschicht(VIPA.PA, "2");
				}
				hideTxCTextConditional("<var2SchichtPAStart>", "<var2SchichtPAEnde>", !this.getKunde().isVerheiratet());
			}
			
			hideTxCTextConditional("<var2SchichtAnzeigeStart>", "<var2SchichtAnzeigeEnde>", !show);

			auswertung = this.getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("SCHICHT_DREI");
			show = (auswertung != null) && auswertung.isSelected();
			if (show)
			{
				this.generateVersorgungschicht(VIPA.VI, "3");
				if (this.getKunde().isVerheiratet())
				{
					this.generateVersorgungschicht(VIPA.PA, "3");
				}
				
				hideTxCTextConditional("<var3SchichtPAStart>", "<var3SchichtPAEnde>", !this.getKunde().isVerheiratet());
			}
			
			hideTxCTextConditional("<var3SchichtAnzeigeStart>", "<var3SchichtAnzeigeEnde>", !show);

			// Tabelle Netto-Einnahmen im Alter
			auswertung = this.getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("NETTOVERSORGUNG_ALTER");
			show = (auswertung != null) && auswertung.isSelected();
			if (show)
			{
				// Tabelle mit den im aktuellen Szenario ermittelten Werten fuer Netto-Einnahmen im Alter fuellen
				this.generateNettoVersorgungImAlter();
			}
			
			hideTxCTextConditional("<varNettoversorgungImAlterAnzeigeStart>", "<varNettoversorgungImAlterAnzeigeEnde>", !show);
			
			// Tabelle Versorgungslücke im Alter
			auswertung = this.getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_ALTER");
			show = (auswertung != null) && auswertung.isSelected();
			if (show)
			{
				// Tabelle mit den im aktuellen Szenario ermittelten Werten fuer Versorgungslücke im Alter füllen
				this.generateVersorgungslueckeImAlter();
			}
			
			hideTxCTextConditional("<varVersorgungslueckeImAlterAnzeigeStart>", "<varVersorgungslueckeImAlterAnzeigeEnde>", !show);
				
			// Health and care insurance checks its own selection entry, so it is called here
			// without a check and keeps its place between the gap table and the taxable-income
			// table.
			this.generateKrankenVersicherung();
			
			// Tabelle Ermittlung des zu versteuernden Einkommens
			auswertung = this.getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("ZU_VERSTEUERNDES_EINKOMMEN");
			show = (auswertung != null) && auswertung.isSelected();
			if (show)
			{
				// Tabelle mit den im aktuellen Szenario ermittelten Werten fuer die Ermittlung des zu versteuernden Einkommens fuellen
				this.generateZuVersteuerndesEinkommen();
			}
			
			hideTxCTextConditional("<varErmittlungZuVersteuerndesEinkommenAnzeigeStart>", "<varErmittlungZuVersteuerndesEinkommenAnzeigeEnde>", !show);

			// Tabelle Steuerlast im Alter
			auswertung = this.getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("STEUERLAST_ALTER");
			show = (auswertung != null) && auswertung.isSelected();
			if (show)
			{
				// Tabelle mit den im aktuellen Szenario ermittelten Werten fuer die Steuerlast im Alter fuellen
				this.generateSteuerlastImAlter();
			}
			
			hideTxCTextConditional("<varSteuerlastImAlterAnzeigeStart>", "<varSteuerlastImAlterAnzeigeEnde>", !show);

			// Tabelle Versorgungslücke nach Umsetzung
			auswertung = this.getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_NACHUMSETZUNG");
			show = (auswertung != null) && auswertung.isSelected();
			if (show)
			{
				// Tabelle mit den im aktuellen Szenario ermittelten Werten fuer die Versorgungslücke nach Umsetzung fuellen
				this.generateVersorgungslueckeNachUmsetzung();
			}
			
			hideTxCTextConditional("<varVersorgungslueckeNachUmsetzungStart>", "<varVersorgungslueckeNachUmsetzungEnde>", !show);
		}

		/// <summary>
		/// Builds one layer table for one person. nummer is the layer as text, "1" to "3", and
		/// schicht is "VI" for the client and "PA" for any other value. The person's existing
		/// products are filtered to the product types of that layer. If none remain, the person's
		/// passage is hidden and nothing is written.
		/// </summary>
		private void generateVersorgungschicht(VIPA vipa, string nummer)
		{
			StringBuilder jahr = new StringBuilder();
			StringBuilder bezeichnung = new StringBuilder();
			StringBuilder bruttoeinnahmen = new StringBuilder();
			StringBuilder rentensteigerung = new StringBuilder();
			StringBuilder kapitalwertAnsparEndJahr = new StringBuilder();
			StringBuilder kapitalwertRentenStartJahr = new StringBuilder();
			string newLine = Environment.NewLine;
			string schicht = vipa == VIPA.VI ? "VI" : "PA";
			
			// nummer must be numeric text, since Convert.ToInt32 throws FormatException otherwise;
			// the resulting number selects the product types of the layer.
			IListJN<VersorgungswegType> wegeTypen = EnumHelper.getValuesSchicht(Convert.ToInt32(nummer));
			
			IListJN<VersorgungswegBestand> wege = ListUtil.getVersorgungswegBestandListe(this.getKunde().getVersorgungssituation().getVersorgungswegeVIPA(vipa), wegeTypen, false);
			// Hidden under the same condition as the early return below, so an empty person's
			// table does not appear.
			this.hideTxCTextConditional("<var" + nummer + "Schicht" + schicht + "Start>", "<var" + nummer + "Schicht" + schicht + "Ende>", wege.size() <= 0);
			if (wege.size() <= 0)
			{
				return;
			}

			// Fuellung der Produkt-Tabelle
			for (int i = 0; i < wege.size(); i++)
			{
				// Every builder gets exactly one line per product, each prefixed by a line break.
				// The columns therefore line up row by row, and each resulting text starts with a
				// line break.
				jahr.Append(newLine + wege.get(i).getFaellig());
				bezeichnung.Append(newLine + wege.get(i).getBezeichnung());
				// Annual gross income is shown per month, so 24,000 becomes 2,000.
				bruttoeinnahmen.Append(newLine + FormatJN.EUROWert(wege.get(i).getBruttoeinnahmen() / 12));
				rentensteigerung.Append(newLine + FormatJN.ProzentWert(wege.get(i).getRentensteigerung()));
				kapitalwertAnsparEndJahr.Append(newLine + FormatJN.EUROWert(wege.get(i).getKapitalwert_AnsparEndJahr()));
				kapitalwertRentenStartJahr.Append(newLine + FormatJN.EUROWert(wege.get(i).getKapitalwertRentenStartJahr()));
			}
			
			this.setTxCTextIfExists("<varTabJahr" + nummer + "_" + schicht + ">", jahr.ToString());
			this.setTxCTextIfExists("<varTabBezeichnung" + nummer + "_" + schicht + ">", bezeichnung.ToString());
			// Placeholder names contain literal braces and /12, for example
			// <varTabBruttoeinnahmen2_{RentenStartJahr}_{PA}/12> for layer 2 of the spouse.
			this.setTxCTextIfExists("<varTabBruttoeinnahmen" + nummer + "_{RentenStartJahr}_{" + schicht + "}/12>", bruttoeinnahmen.ToString());
			this.setTxCTextIfExists("<varTabRentenSteigerung" + nummer + "_{" + schicht + "}>", rentensteigerung.ToString());

			// Kapitalwerte nur fuer die dritte Schicht
			if (nummer != "3")
			{
				return;
			}

			// Only layer "3" gets here. The capital value builders filled for layers 1 and 2 are
			// discarded.
			this.setTxCTextIfExists("<varTabKapitalWert_{RentenAnsparEndJahr}_{" + schicht + "}>", kapitalwertAnsparEndJahr.ToString());
			this.setTxCTextIfExists("<varTabKapitalWert_{RentenStartJahr}_{" + schicht + "}>", kapitalwertRentenStartJahr.ToString());
		}

		/// <summary>
		/// Fills the net-income-in-old-age table from the scenario's prepared tables, one line per
		/// year. Values are formatted as the row objects return them, without any further division.
		/// </summary>
		private void generateNettoVersorgungImAlter()
		{
			StringBuilder jahr = new StringBuilder();
			StringBuilder bruttoversorgung = new StringBuilder();
			StringBuilder krankenpflegeVersicherung = new StringBuilder();
			StringBuilder steuern = new StringBuilder();
			StringBuilder nettoVersorgung = new StringBuilder();
			string newLine = Environment.NewLine;
		
			// An empty row list leaves every column as an empty text.
			IListJN<VersorgungNettoImAlter> wege = this.getKunde().getSzenario().getTabellen().getTabelleVersorgungNettoImAlter();

			foreach (VersorgungNettoImAlter rvObj in wege)
			{
				jahr.Append(newLine + rvObj.getJahr());
				bruttoversorgung.Append(newLine + FormatJN.EUROWert(rvObj.getBruttoversorgung()));
				steuern.Append(newLine + FormatJN.EUROWert(rvObj.getSteuern()));
				// The health and care insurance column fills the Sozialversicherung placeholder,
				// and taxes go into steuern. The builders are not appended in column order.
				krankenpflegeVersicherung.Append(newLine + FormatJN.EUROWert(rvObj.getKrankenpflegeVersicherung()));
				nettoVersorgung.Append(newLine + FormatJN.EUROWert(rvObj.getNettoVersorgung()));
			}

			// The year column uses the _{VI} payout-year placeholder, which the product payout
			// writers for the client write as well.
			this.setTxCTextIfExists("<varTabJahrLeistungsphase_{VI}>", jahr.ToString());
			this.setTxCTextIfExists("<varTabSummeEinnahmen_{Gesamt}/12>", bruttoversorgung.ToString());
			this.setTxCTextIfExists("<varTabSozialversicherung_{Gesamt}/12>", krankenpflegeVersicherung.ToString());
			this.setTxCTextIfExists("<varTabSteuern_{Gesamt}/12>", steuern.ToString());
			this.setTxCTextIfExists("<varTabSummeNettoeinnahmen_{Gesamt}/12>", nettoVersorgung.ToString());
		}

		/// <summary>
		/// Fills the gap table from scenario rows requested with the argument 12. Each row lists
		/// the need, the coverage by existing provision, the remaining gap and any over-coverage,
		/// one line per year.
		/// </summary>
		private void generateVersorgungslueckeImAlter()
		{
			StringBuilder jahr = new StringBuilder();
			StringBuilder rentenbedarf = new StringBuilder();
			StringBuilder altersDeckungBestehendeVersorgung = new StringBuilder();
			StringBuilder altersVersorgungsluecke = new StringBuilder();
			StringBuilder altersUeberversorgungBestehendeVersorgung = new StringBuilder();
			string newLine = Environment.NewLine;
			
			IListJN<VersorgungsLueckeImAlter> wege = this.getKunde().getSzenario().getTabellen().getTabelleVersorgungsLueckeImAlter(12);

			foreach (VersorgungsLueckeImAlter rvObj in wege)
			{
				jahr.Append(newLine + rvObj.getJahr());
				rentenbedarf.Append(newLine + FormatJN.EUROWert(rvObj.getRentenbedarf()));
				altersDeckungBestehendeVersorgung.Append(newLine + FormatJN.EUROWert(rvObj.getAltersDeckungBestehendeVersorgung()));
				altersVersorgungsluecke.Append(newLine + FormatJN.EUROWert(rvObj.getAltersVersorgungsluecke()));
				altersUeberversorgungBestehendeVersorgung.Append(newLine + FormatJN.EUROWert(rvObj.getAltersUeberversorgungBestehendeVersorgung()));
			}

			// <varTabJahr> is also written by the health insurance, taxable-income, tax-burden and
			// tax-saving tables. Which occurrence each call fills is left to setTxCTextIfExists.
			this.setTxCTextIfExists("<varTabJahr>", jahr.ToString());
			this.setTxCTextIfExists("<varTabRentenbedarf_{Gesamt}/12>", rentenbedarf.ToString());
			this.setTxCTextIfExists("<varTabAltersDeckungBestehendeVersorgungJahrI_{VI}>", altersDeckungBestehendeVersorgung.ToString());
			
			//The uberversorgung between Versorgungsbestand and Rentenbedarf
			this.setTxCTextIfExists("<varTabAltersUeberversorgungBestehendeVersorgungJahrI_{VI}>", altersUeberversorgungBestehendeVersorgung.ToString());
			
			this.setTxCTextIfExists("<varTabAltersVersorgungslueckeJahrI_{VI}>", altersVersorgungsluecke.ToString());

		}

		/// <summary>
		/// Shows the health and care insurance block when selected. For each person, the status in
		/// the social insurance data chooses the statutory table (status G) or the private table.
		/// The passage of the other kind is hidden, so only one remains per person.
		/// </summary>
		private void generateKrankenVersicherung()
		{
			AuswertungDataObjekt auswertung = this.getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("KRANKENPFLEGEVERSICHERUNG");
			bool show = (auswertung != null) && auswertung.isSelected();
			if (show)
			{
				bool isGesetzlich = this.getKunde().getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.G;
				if (isGesetzlich)
				{
					this.generateGesetzlicheKrankenVersicherung(VIPA.VI);
				}
				else
				{
					this.generatePrivateKrankenVersicherung(VIPA.VI);
				}
				
				// A true isGesetzlich hides the private passage and a false one hides the
				// statutory passage, so exactly one of the two stays.
				this.hideTxCTextConditional("<varStatusKrankenversicherungVIPrivatStart>", "<varStatusKrankenversicherungVIPrivatEnde>", isGesetzlich);
				this.hideTxCTextConditional("<varStatusKrankenversicherungVIGesetzlichStart>", "<varStatusKrankenversicherungVIGesetzlichEnde>", !isGesetzlich);

				if (this.getKunde().isVerheiratet())
				{
					// The spouse's status is checked only for married clients, reusing the same
					// variable.
					isGesetzlich = this.getKunde().getEhegatte().getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.G;
					if (isGesetzlich)
					{
						this.generateGesetzlicheKrankenVersicherung(VIPA.PA);
					}
					else
					{
						this.generatePrivateKrankenVersicherung(VIPA.PA);
					}
					
					this.hideTxCTextConditional("<varStatusKrankenversicherungPAPrivatStart>", "<varStatusKrankenversicherungPAPrivatEnde>", isGesetzlich);
					this.hideTxCTextConditional("<varStatusKrankenversicherungPAGesetzlichStart>", "<varStatusKrankenversicherungPAGesetzlichEnde>", !isGesetzlich);
				}
				else
				{
					// This branch runs only for unmarried clients, so both conditions are true and
					// both PA passages are hidden.
					this.hideTxCTextConditional("<varStatusKrankenversicherungPAGesetzlichStart>", "<varStatusKrankenversicherungPAGesetzlichEnde>", !this.getKunde().isVerheiratet());
					this.hideTxCTextConditional("<varStatusKrankenversicherungPAPrivatStart>", "<varStatusKrankenversicherungPAPrivatEnde>", !this.getKunde().isVerheiratet());
				}
			}
			
			// The whole block is hidden when it is not selected; the person passages inside are
			// then left untouched.
			this.hideTxCTextConditional("<varKrankenPflegeversicherungAnzeigeStart>", "<varKrankenPflegeversicherungAnzeigeEnde>", !show);
		}

		/// <summary>
		/// Statutory insurance table for one person, with schicht "VI" for the client and "PA" for
		/// any other value. Rows come from the scenario tables for that person, requested with the
		/// argument 12.
		/// </summary>
		private void generateGesetzlicheKrankenVersicherung(VIPA vipa)
		{
			StringBuilder jahr = new StringBuilder();
			StringBuilder gesetzlicheAltersRente = new StringBuilder();
			StringBuilder sozialversicherungsVersorgungsbezuege = new StringBuilder();
			StringBuilder beitragsbemessungsgrenzeKrankenversicherung = new StringBuilder();
			StringBuilder beitragKrankenPflegeVersicherung = new StringBuilder();
			StringBuilder landwirtschaftlicheAlterkasse = new StringBuilder();
			StringBuilder sonstigeBezuege = new StringBuilder();
			string newLine = Environment.NewLine;		
				
			IListJN<KrankenPflegeVersicherungGesetzlich> wege = this.getKunde().getSzenario().getTabellen().getTabelleKrankenPflegeVersicherungGesetzlich(vipa, 12);

			string schicht;
			if (vipa == VIPA.VI)
			{
				schicht = "VI";
			}
			else
			{
				schicht = "PA";
			}
			
			foreach (KrankenPflegeVersicherungGesetzlich rvObj in wege)
			{
				jahr.Append(newLine + rvObj.getJahr());
				gesetzlicheAltersRente.Append(newLine + FormatJN.EUROWert(rvObj.getGesetzlicheAltersRente()));
				landwirtschaftlicheAlterkasse.Append(newLine + FormatJN.EUROWert(rvObj.getLandwirtschaftlicheAlterkasse()));
				sozialversicherungsVersorgungsbezuege.Append(newLine + FormatJN.EUROWert(rvObj.getSozialversicherungsVersorgungsbezuege()));
				beitragsbemessungsgrenzeKrankenversicherung.Append(newLine + FormatJN.EUROWert(rvObj.getBeitragsbemessungsgrenzeKrankenversicherung()));
				beitragKrankenPflegeVersicherung.Append(newLine + FormatJN.EUROWert(rvObj.getBeitragKrankenPflegeVersicherung()));
				sonstigeBezuege.Append(newLine + FormatJN.EUROWert(rvObj.getSonstigeBezuege()));
			}

			// The year column is the shared <varTabJahr> without a person suffix, so the VI call
			// and the PA call both write the same placeholder name.
			this.setTxCTextIfExists("<varTabJahr>", jahr.ToString());
			// The money columns carry the person suffix, for example
			// <varTabGesetzlicheAltersrente_{PA}/12> for the spouse.
			this.setTxCTextIfExists("<varTabGesetzlicheAltersrente_{" + schicht + "}/12>", gesetzlicheAltersRente.ToString());
			this.setTxCTextIfExists("<varTabAlterskasse_{" + schicht + "}/12>", landwirtschaftlicheAlterkasse.ToString());
			this.setTxCTextIfExists("<varTabSozialversicherungsVersorgungsbezuege_{" + schicht + "}/12>", sozialversicherungsVersorgungsbezuege.ToString());
			this.setTxCTextIfExists("<varTabSonstigeBezuege_{" + schicht + "}/12>", sonstigeBezuege.ToString());
			this.setTxCTextIfExists("<varTabBeitragsbemessungsgrenzeKrankenversicherung_{" + schicht + "}/12>", beitragsbemessungsgrenzeKrankenversicherung.ToString());
			this.setTxCTextIfExists("<varTabBeitragKrankenPflegeVersicherung_{" + schicht + "}/12>", beitragKrankenPflegeVersicherung.ToString());
		}

		/// <summary>
		/// Private counterpart with three money columns: the private contribution, the pension
		/// insurer's subsidy and the resulting contribution, under the same person suffix rule.
		/// </summary>
		private void generatePrivateKrankenVersicherung(VIPA vipa)
		{
			StringBuilder jahr = new StringBuilder();
			StringBuilder beitragPrivateKrankenPflegeVersicherung = new StringBuilder();
			StringBuilder zuschussPrivateKrankenPflegeRentenversicherungstraeger = new StringBuilder();
			StringBuilder beitragKrankenPflegeVersicherung = new StringBuilder();
			string newLine = Environment.NewLine;			
		
			IListJN<KrankenPflegeVersicherungPrivat> wege = this.getKunde().getSzenario().getTabellen().getTabelleKrankenPflegeVersicherungPrivat(vipa, 12);

			string schicht;
			if (vipa == VIPA.VI)
			{
				schicht = "VI";
			}
			else
			{
				schicht = "PA";
			}

			foreach (KrankenPflegeVersicherungPrivat rvObj in wege)
			{
				jahr.Append(newLine + rvObj.getJahr());
				beitragPrivateKrankenPflegeVersicherung.Append(newLine + FormatJN.EUROWert(rvObj.getBeitragPrivateKrankenPflegeVersicherung()));
				zuschussPrivateKrankenPflegeRentenversicherungstraeger.Append(newLine + FormatJN.EUROWert(rvObj.getZuschussPrivateKrankenPflegeRentenversicherungstraeger()));
				beitragKrankenPflegeVersicherung.Append(newLine + FormatJN.EUROWert(rvObj.getBeitragKrankenPflegeVersicherung()));
			}

			this.setTxCTextIfExists("<varTabJahr>", jahr.ToString());
			this.setTxCTextIfExists("<varTabBeitragPrivateKrankenPflegeVersicherung_{" + schicht + "}/12>", beitragPrivateKrankenPflegeVersicherung.ToString());
			this.setTxCTextIfExists("<varTabZuschussPrivateKrankenPflegeRentenversicherungstraeger_{" + schicht + "}/12>", zuschussPrivateKrankenPflegeRentenversicherungstraeger.ToString());
			this.setTxCTextIfExists("<varTabBeitragKrankenPflegeVersicherung_{" + schicht + "}/12>", beitragKrankenPflegeVersicherung.ToString());
		}

		/// <summary>
		/// Taxable-income table for the household, with rows requested using the argument 1. Every
		/// column uses the _{Gesamt} suffix, and the allowance placeholder carries it twice.
		/// </summary>
		private void generateZuVersteuerndesEinkommen()
		{
			StringBuilder jahr = new StringBuilder();
			StringBuilder summeEinkuenfte = new StringBuilder();
			StringBuilder altersentlastungsbetrag = new StringBuilder();
			StringBuilder vorsorgeaufwendungen = new StringBuilder();
			StringBuilder sonderausgabenOhneVorsorgeaufwendungen = new StringBuilder();
			StringBuilder zuVersteuerndesEinkommen = new StringBuilder();
			string newLine = Environment.NewLine;
		
			IListJN<ErmittlungZuVersteuerndesEinkommen> wege = this.getKunde().getSzenario().getTabellen().getTabelleErmittlungZuVersteuerndesEinkommen(1);

			foreach (ErmittlungZuVersteuerndesEinkommen rvObj in wege)
			{
				jahr.Append(newLine + rvObj.getJahr());
				summeEinkuenfte.Append(newLine + FormatJN.EUROWert(rvObj.getSummeEinkuenfte()));
				altersentlastungsbetrag.Append(newLine + FormatJN.EUROWert(rvObj.getAltersentlastungsbetrag()));
				vorsorgeaufwendungen.Append(newLine + FormatJN.EUROWert(rvObj.getVorsorgeaufwendungen()));
				sonderausgabenOhneVorsorgeaufwendungen.Append(newLine + FormatJN.EUROWert(rvObj.getSonderausgabenOhneVorsorgeaufwendungen()));
				zuVersteuerndesEinkommen.Append(newLine + FormatJN.EUROWert(rvObj.getZuVersteuerndesEinkommen()));
			}

			this.setTxCTextIfExists("<varTabJahr>", jahr.ToString());
			this.setTxCTextIfExists("<varTabSummeEinkuenfte_{Gesamt}>", summeEinkuenfte.ToString());
			this.setTxCTextIfExists("<varTabAltersentlastungsbetrag_{Gesamt}_{Gesamt}>", altersentlastungsbetrag.ToString());
			this.setTxCTextIfExists("<varTabVorsorgeaufwendungen_{Gesamt}>", vorsorgeaufwendungen.ToString());
			this.setTxCTextIfExists("<varTabSonderausgabenOhneVorsorgeaufwendungen_{Gesamt}>", sonderausgabenOhneVorsorgeaufwendungen.ToString());
			this.setTxCTextIfExists("<varTabZuVersteuerndesEinkommen_{Gesamt}>", zuVersteuerndesEinkommen.ToString());
		}

		/// <summary>
		/// Tax-burden table with the same shape as the taxable-income table; endAlter is the
		/// argument passed for the row request.
		/// </summary>
		private void generateSteuerlastImAlter()
		{
			StringBuilder jahr = new StringBuilder();
			StringBuilder zuVersteuerndesEinkommen = new StringBuilder();
			StringBuilder einkommensteuer = new StringBuilder();
			StringBuilder kirchensteuer = new StringBuilder();
			StringBuilder solidaritaetszuschlag = new StringBuilder();
			string newLine = Environment.NewLine;
			
			int endAlter = 1;
		
			IListJN<SteuerlastImAlter> wege = this.getKunde().getSzenario().getTabellen().getTabelleSteuerlastImAlter(endAlter);
			foreach (SteuerlastImAlter rvObj in wege)
			{
				jahr.Append(newLine + rvObj.getJahr());
				zuVersteuerndesEinkommen.Append(newLine + FormatJN.EUROWert(rvObj.getZuVersteuerndesEinkommen()));
				einkommensteuer.Append(newLine + FormatJN.EUROWert(rvObj.getEinkommensteuer()));
				kirchensteuer.Append(newLine + FormatJN.EUROWert(rvObj.getKirchensteuer()));
				solidaritaetszuschlag.Append(newLine + FormatJN.EUROWert(rvObj.getSolidaritaetszuschlag()));
			}

			this.setTxCTextIfExists("<varTabJahr>", jahr.ToString());
			this.setTxCTextIfExists("<varTabZuVersteuerndesEinkommen_{Gesamt}>", zuVersteuerndesEinkommen.ToString());
			this.setTxCTextIfExists("<varTabEinkommensteuer_{Gesamt}>", einkommensteuer.ToString());
			this.setTxCTextIfExists("<varTabKirchensteuer_{Gesamt}> ", kirchensteuer.ToString());
			this.setTxCTextIfExists("<varTabSolidaritaetszuschlag_{Gesamt}>", solidaritaetszuschlag.ToString());
		}

		/// <summary>
		/// Gap after implementation: each row shows the need, then coverage and over-coverage for
		/// existing provision, for pension products and for capital products, and finally the
		/// remaining gap. With an empty list, every placeholder receives an empty text.
		/// </summary>
		private void generateVersorgungslueckeNachUmsetzung()
		{
			StringBuilder jahr = new StringBuilder();
			StringBuilder rentenbedarf = new StringBuilder();
			StringBuilder altersDeckungBestehendeVersorgung = new StringBuilder();
			StringBuilder altersUeberversorgungBestehendeVersorgung = new StringBuilder();
			StringBuilder altersDeckungRentenprodukte = new StringBuilder();
			StringBuilder altersUeberversorgungRentenprodukte = new StringBuilder();
			StringBuilder altersDeckungKapitalprodukte = new StringBuilder();
			StringBuilder altersUeberversorgungKapitalprodukte = new StringBuilder();
			StringBuilder versorgungsluecke = new StringBuilder();
			string newLine = Environment.NewLine;
			
			// The index loop fetches the list through the getter on each access; the list must not
			// be null when this table is selected.
			for (int i = 0; i < getVersorgungsLueckeNachUmsetzung().size(); i++)
			{
				jahr.Append(newLine + getVersorgungsLueckeNachUmsetzung().get(i).getJahr());
				rentenbedarf.Append(newLine + FormatJN.EUROWert(getVersorgungsLueckeNachUmsetzung().get(i).getRentenbedarf()));
				altersDeckungBestehendeVersorgung.Append(newLine + FormatJN.EUROWert(getVersorgungsLueckeNachUmsetzung().get(i).getAltersDeckungBestehendeVersorgung()));
				altersUeberversorgungBestehendeVersorgung.Append(newLine + FormatJN.EUROWert(getVersorgungsLueckeNachUmsetzung().get(i).getAltersUeberversorgungBestehendeVersorgung()));
				altersDeckungRentenprodukte.Append(newLine + FormatJN.EUROWert(getVersorgungsLueckeNachUmsetzung().get(i).getAltersDeckungRentenprodukte()));
				altersUeberversorgungRentenprodukte.Append(newLine + FormatJN.EUROWert(getVersorgungsLueckeNachUmsetzung().get(i).getAltersUeberversorgungRentenprodukte()));
				altersDeckungKapitalprodukte.Append(newLine + FormatJN.EUROWert(getVersorgungsLueckeNachUmsetzung().get(i).getAltersDeckungKapitalprodukte()));
				altersUeberversorgungKapitalprodukte.Append(newLine + FormatJN.EUROWert(getVersorgungsLueckeNachUmsetzung().get(i).getAltersUeberversorgungKapitalprodukte()));
				versorgungsluecke.Append(newLine + FormatJN.EUROWert(getVersorgungsLueckeNachUmsetzung().get(i).getVersorgungsluecke()));
			}

			// Has its own year placeholder, so it does not share <varTabJahr> with the other
			// situation tables.
			this.setTxCTextIfExists("<varTabJahrNachUmsetzung>", jahr.ToString());
			this.setTxCTextIfExists("<varTabRentenbedarf_NachUmsetzung{Gesamt}/12>", rentenbedarf.ToString());
			
			this.setTxCTextIfExists("<varTabAltersDeckungBestehendeVersorgungJahrI_{VI}/12>", altersDeckungBestehendeVersorgung.ToString());
			//Ueberversorgung;
			this.setTxCTextIfExists("<varTabAltersUeberversorgungBestehendeVersorgungJahrI_{VI}/12>", altersUeberversorgungBestehendeVersorgung.ToString());
			
			this.setTxCTextIfExists("<varTabAltersDeckungRentenprodukteJahrI_{VI}/12>", altersDeckungRentenprodukte.ToString());
			//Ueberversorgung;
			this.setTxCTextIfExists("<varTabAltersUeberversorgungRentenprodukteJahrI_{VI}/12>", altersUeberversorgungRentenprodukte.ToString());
		
			this.setTxCTextIfExists("<varTabAltersDeckungKapitalprodukteJahrI_{VI}/12>", altersDeckungKapitalprodukte.ToString());
			//Ueberversorgung;
			this.setTxCTextIfExists("<varTabAltersUeberversorgungKapitalprodukteJahrI_{VI}/12>", altersUeberversorgungKapitalprodukte.ToString());
			
			this.setTxCTextIfExists("<varTabAltersVersorgungslueckeNachUmsetzungJahrI_{VI}/12>", versorgungsluecke.ToString());
		}

        /// <summary>
        /// Fills the product tables in template order: Basisrente, BAV, Riester, private pension,
        /// tax saving, capital investments, then the subclass hook. Most blocks delegate to
        /// generateAuswertungVersorgungswegRente, which dispatches on the entry's name. Riester
        /// writes its own per-person tables here. Each block's Anzeige passage is hidden when it is
        /// not selected.
        /// </summary>
        private void generateEmpfohleneProdukteTabellen()
        {
            //PDF Makros für Basisrente
            AuswertungDataObjekt auswertung = this.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE");
            bool show = (auswertung != null) && auswertung.isSelected();
            if (show)
            {
                // The entry object itself carries the name that the dispatcher compares against.
                this.generateAuswertungVersorgungswegRente(auswertung);
            }
            hideTxCTextConditional("<varBasisrenteAnsparphaseAnzeigeStart>", "<varBasisrenteAnsparphaseAnzeigeEnde>", !show);

            auswertung = this.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE");
            show = (auswertung != null) && auswertung.isSelected();
            if (show)
            {
                this.generateAuswertungVersorgungswegRente(auswertung);
            }
            hideTxCTextConditional("<varBasisrenteLeistungsphaseAnzeigeStart>", "<varBasisrenteLeistungsphaseAnzeigeEnde>", !show);

            //PDF Makros für BAV
            hideTxCTextConditional("<varVIIstBAVFoerderfaehigJaStart>", "<varVIIstBAVFoerderfaehigJaEnde>", !this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI));
            if (this.getKunde().isVerheiratet())
            {
                hideTxCTextConditional("<varPAIstBAVFoerderfaehigJaStart>", "<varPAIstBAVFoerderfaehigJaEnde>", !this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA));
                // The household passage needs both persons to be eligible. For example, if VI is
                // eligible and PA is not, the PA and Gesamt passages are hidden and the VI passage
                // is shown.
                hideTxCTextConditional("<varGesamtBAVJaStart>", "<varGesamtBAVJaEnde>", !this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) || !this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA));
            }
            else
            {
                // For single clients, the PA and household BAV passages are always hidden.
                hideTxCTextConditional("<varPAIstBAVFoerderfaehigJaStart>", "<varPAIstBAVFoerderfaehigJaEnde>", true);
                hideTxCTextConditional("<varGesamtBAVJaStart>", "<varGesamtBAVJaEnde>", true);
            }

            // Virtual, so a subclass can replace the BAV tables entirely.
            this.generateAnalyseBAVTabellen();

            //Riester
            auswertung = this.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE");
            show = (auswertung != null) && auswertung.isSelected();
            if (show)
            {
                // The client's Riester columns are written and their passage shown whenever the
                // Riester savings table is selected.
                this.writeTextAnsparphaseRiester(this.getVersorgungsWegRiester(), VIPA.VI);
                this.hideTxCTextConditional("<varRiesterBeitragAnsparphaseStart_{VI}>", "<varRiesterBeitragAnsparphaseEnde_{VI}>", false);

                if (this.getKunde().isVerheiratet())
                {
                    // Married clients also get the spouse and household columns, each read from
                    // its own provision data with the suffix PA or Gesamt.
                    this.writeTextAnsparphaseRiester(this.getVersorgungsWegRiester(), VIPA.PA);
                    this.writeTextAnsparphaseRiester(this.getVersorgungsWegRiester(), VIPA.GESAMT);

                    this.hideTxCTextConditional("<varRiesterBeitragAnsparphaseStart_{PA}>", "<varRiesterBeitragAnsparphaseEnde_{PA}>", false);
                    this.hideTxCTextConditional("<varRiesterBeitragAnsparphaseStart_{Gesamt}>", "<varRiesterBeitragAnsparphaseEnde_{Gesamt}>", false);
                }
                else
                {
                    // Reached only for unmarried clients, so the condition is true and both
                    // passages are hidden.
                    this.hideTxCTextConditional("<varRiesterBeitragAnsparphaseStart_{PA}>", "<varRiesterBeitragAnsparphaseEnde_{PA}>", !this.getKunde().isVerheiratet());
                    this.hideTxCTextConditional("<varRiesterBeitragAnsparphaseStart_{Gesamt}>", "<varRiesterBeitragAnsparphaseEnde_{Gesamt}>", !this.getKunde().isVerheiratet());
                }
            }

            // The outer passage depends only on selection. When it is unselected, the per-person
            // passages inside are left as they are.
            this.hideTxCTextConditional("<varRiesterAnsparphaseAnzeigeStart>", "<varRiesterAnsparphaseAnzeigeEnde>", !show);

            auswertung = this.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE");
            show = (auswertung != null) && auswertung.isSelected();
            if (show)
            {
                // The payout block follows the savings block, using the Riester payout writer for
                // each person.
                this.writeTextLeistungsphaseRiester(this.getVersorgungsWegRiester(), VIPA.VI);
                this.hideTxCTextConditional("<varRiesterBeitragLeistungsphaseStart_{VI}>", "<varRiesterBeitragLeistungsphaseEnde_{VI}>", false);

                if (this.getKunde().isVerheiratet())
                {
                    this.writeTextLeistungsphaseRiester(this.getVersorgungsWegRiester(), VIPA.PA);
                    this.writeTextLeistungsphaseRiester(this.getVersorgungsWegRiester(), VIPA.GESAMT);

                    this.hideTxCTextConditional("<varRiesterBeitragLeistungsphaseStart_{Gesamt}>", "<varRiesterBeitragLeistungsphaseEnde_{Gesamt}>", false);
                    this.hideTxCTextConditional("<varRiesterBeitragLeistungsphaseStart_{PA}>", "<varRiesterBeitragLeistungsphaseEnde_{PA}>", false);
                }
                else
                {
                    this.hideTxCTextConditional("<varRiesterBeitragLeistungsphaseStart_{PA}>", "<varRiesterBeitragLeistungsphaseEnde_{PA}>", !this.getKunde().isVerheiratet());
                    this.hideTxCTextConditional("<varRiesterBeitragLeistungsphaseStart_{Gesamt}>", "<varRiesterBeitragLeistungsphaseEnde_{Gesamt}>", !this.getKunde().isVerheiratet());
                }
            }

            this.hideTxCTextConditional("<varRiesterLeistungsphaseAnzeigeStart>", "<varRiesterLeistungsphaseAnzeigeEnde>", !show);

            //PDF Makros für private Rente
            auswertung = this.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE");
            show = (auswertung != null) && auswertung.isSelected();
            if (show)
            {
                this.generateAuswertungVersorgungswegRente(auswertung);
            }

            this.hideTxCTextConditional("<varPrivateRenteAnsparphaseAnzeigeStart>", "<varPrivateRenteAnsparphaseAnzeigeEnde>", !show);

            auswertung = this.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE");
            show = (auswertung != null) && auswertung.isSelected();
            if (show)
            {
                this.generateAuswertungVersorgungswegRente(auswertung);
            }

            this.hideTxCTextConditional("<varPrivateRenteLeistungsphaseAnzeigeStart>", "<varPrivateRenteLeistungsphaseAnzeigeEnde>", !show);

            //Steuerersparnis
            auswertung = this.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("STEUERERSPARNIS");
            show = (auswertung != null) && auswertung.isSelected();
            if (show)
            {
                // The tax-saving table is computed on demand by a new service for the client, not
                // read from the cached products.
                this.generateSteuerErsparnisEffekt();
            }

            this.hideTxCTextConditional("<varSteuerersparniseffektAnzeigeStart>", "<varSteuerersparniseffektAnzeigeEnde>", !show);

            //PDF Makros für Kapitalanlagen
            auswertung = this.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("KAPITAL_ANSPARPHASE");
            show = (auswertung != null) && auswertung.isSelected();
            if (show)
            {
                // Capital blocks go through the same dispatcher, which writes all four fund
                // products at once.
                this.generateAuswertungVersorgungswegRente(auswertung);
            }

            this.hideTxCTextConditional("<varInvestmentfondsAnsparphaseAnzeigeStart>", "<varInvestmentfondsAnsparphaseAnzeigeEnde>", !show);

            auswertung = this.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("KAPITAL_LEISTUNGSPHASE");
            show = (auswertung != null) && auswertung.isSelected();
            if (show)
            {
                this.generateAuswertungVersorgungswegRente(auswertung);
            }

            this.hideTxCTextConditional("<varInvestmentfondsRentenLeistungsphaseAnzeigeStart>", "<varInvestmentfondsRentenLeistungsphaseAnzeigeEnde>", !show);

            //PDF Makros für Analyse-Tabellen, die spezielle AVCommonSzenario-Tabellen benötigen.
            this.generateAnalyseAStTabellen();
        }

		/// <summary>
		/// Empty in this class. It is called last from generateEmpfohleneProdukteTabellen, so an
		/// override runs after every other product table has been written.
		/// </summary>
		protected virtual void generateAnalyseAStTabellen()
		{
		}

        protected virtual void generateAnalyseBAVTabellen()
        {
            // The names contain a space before the part number, and the dispatcher compares these
            // exact strings.
            AuswertungDataObjekt analysePhaseAnsparphase1 = this.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I");
            AuswertungDataObjekt analysePhaseAnsparphase2 = this.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II");
            bool showPhaseAnsparphase = ((analysePhaseAnsparphase1 != null) && analysePhaseAnsparphase1.isSelected()) || ((analysePhaseAnsparphase2 != null) && analysePhaseAnsparphase2.isSelected());
            if (showPhaseAnsparphase)
            {
                // Both parts are passed on even if only one is selected. checkVersorgungsweg hides
                // the passage of the unselected part; a part missing from the data writes nothing.
                this.generateAuswertungVersorgungswegRente(analysePhaseAnsparphase1);
                this.generateAuswertungVersorgungswegRente(analysePhaseAnsparphase2);
            }

            this.hideTxCTextConditional("<varBAVAnsparphaseStart>", "<varBAVAnsparphaseEnde>", !showPhaseAnsparphase);
            // The null check comes first and short-circuits, so isSelected is never called on a
            // missing entry.
            this.hideTxCTextConditional("<varBAVAnsparphaseAnzeigeStart>", "<varBAVAnsparphaseAnzeigeEnde>", (analysePhaseAnsparphase1 == null) || !analysePhaseAnsparphase1.isSelected() || !this.getVersorgungsWegBetrieblicheAltersVorsorge().isAusgewaehlt());
            this.hideTxCTextConditional("<varPKAnsparphaseAnzeigeStart>", "<varPKAnsparphaseAnzeigeEnde>", (analysePhaseAnsparphase1 == null) || !analysePhaseAnsparphase1.isSelected() || !this.getVersorgungsWegBAVPensionskasse().isAusgewaehlt());
            this.hideTxCTextConditional("<varPFAnsparphaseAnzeigeStart>", "<varPFAnsparphaseAnzeigeEnde>", (analysePhaseAnsparphase1 == null) || !analysePhaseAnsparphase1.isSelected() || !this.getVersorgungsWegBAVPensionsfonds().isAusgewaehlt());
            this.hideTxCTextConditional("<varUKAnsparphaseAnzeigeStart>", "<varUKAnsparphaseAnzeigeEnde>", (analysePhaseAnsparphase2 == null) || !analysePhaseAnsparphase2.isSelected() || !this.getVersorgungsWegBAVUnterstuetzungskasse().isAusgewaehlt());
            this.hideTxCTextConditional("<varDZAnsparphaseAnzeigeStart>", "<varDZAnsparphaseAnzeigeEnde>", (analysePhaseAnsparphase2 == null) || !analysePhaseAnsparphase2.isSelected() || !this.getVersorgungsWegBAVDirektzusage().isAusgewaehlt());

            // The payout phase uses the same scheme with the LEISTUNGSPHASE entries.
            AuswertungDataObjekt analysePhaseLeistung1 = this.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I");
            AuswertungDataObjekt analysePhaseLeistung2 = this.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II");
            bool showPhaseLeistung = ((analysePhaseLeistung1 != null) && analysePhaseLeistung1.isSelected()) || ((analysePhaseLeistung2 != null) && analysePhaseLeistung2.isSelected());
            if (showPhaseLeistung)
            {
                this.generateAuswertungVersorgungswegRente(analysePhaseLeistung1);
                this.generateAuswertungVersorgungswegRente(analysePhaseLeistung2);
            }

            this.hideTxCTextConditional("<varBAVLeistungsphaseStart>", "<varBAVLeistungsphaseEnde>", !showPhaseLeistung);
            this.hideTxCTextConditional("<varBAVLeistungsphaseAnzeigeStart>", "<varBAVLeistungsphaseAnzeigeEnde>", (analysePhaseLeistung1 == null) || !analysePhaseLeistung1.isSelected() || !this.getVersorgungsWegBetrieblicheAltersVorsorge().isAusgewaehlt());
            this.hideTxCTextConditional("<varPKLeistungsphaseAnzeigeStart>", "<varPKLeistungsphaseAnzeigeEnde>", (analysePhaseLeistung1 == null) || !analysePhaseLeistung1.isSelected() || !this.getVersorgungsWegBAVPensionskasse().isAusgewaehlt());
            this.hideTxCTextConditional("<varPFLeistungsphaseAnzeigeStart>", "<varPFLeistungsphaseAnzeigeEnde>", (analysePhaseLeistung1 == null) || !analysePhaseLeistung1.isSelected() || !this.getVersorgungsWegBAVPensionsfonds().isAusgewaehlt());
            this.hideTxCTextConditional("<varUKLeistungsphaseAnzeigeStart>", "<varUKLeistungsphaseAnzeigeEnde>", (analysePhaseLeistung2 == null) || !analysePhaseLeistung2.isSelected() || !this.getVersorgungsWegBAVUnterstuetzungskasse().isAusgewaehlt());
            this.hideTxCTextConditional("<varDZLeistungsphaseAnzeigeStart>", "<varDZLeistungsphaseAnzeigeEnde>", (analysePhaseLeistung2 == null) || !analysePhaseLeistung2.isSelected() || !this.getVersorgungsWegBAVDirektzusage().isAusgewaehlt());
        }

        /// <summary>
        /// Dispatches on the evaluation name. The names compared here must match the keys used in
        /// generateEmpfohleneProdukteTabellen and generateAnalyseBAVTabellen, otherwise nothing is
        /// written for that evaluation. An evaluation missing from the selection data (null) writes
        /// nothing either.
        /// </summary>
        private void generateAuswertungVersorgungswegRente(AuswertungDataObjekt auswertung)
        {
            if (auswertung == null)
            {
                return;
            }

            // String.Equals is an exact, case-sensitive comparison, so a name that differs only in
            // case or spacing matches no branch and writes nothing.
            if (auswertung.getName().Equals("BASISRENTE_ANSPARPHASE"))
            {
                this.checkVersorgungsweg(auswertung, "Basisrente", "Ansparphase", this.getVersorgungsWegBasisrente());
            }
            else if (auswertung.getName().Equals("BASISRENTE_LEISTUNGSPHASE"))
            {
                this.checkVersorgungsweg(auswertung, "Basisrente", "Leistungsphase", this.getVersorgungsWegBasisrente());
            }
            else if (auswertung.getName().Equals("BAV_ANSPARPHASE I"))
            {
                // Each part-I product is written only if it is chosen. For married clients, a
                // person's columns are written only if that person is BAV-eligible, and the
                // household columns only if both are. For single clients, the client's columns are
                // written without an eligibility check. Example: married, VI eligible, PA not, so
                // only the VI call runs.
                if (this.getVersorgungsWegBetrieblicheAltersVorsorge().isAusgewaehlt())
                {
                    if (this.getKunde().isVerheiratet())
                    {
                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                        {
                            this.checkVersorgungsweg(auswertung, "BAV", "Ansparphase", this.getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.VI);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "BAV", "Ansparphase", this.getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.PA);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) && this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "BAV", "Ansparphase", this.getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.GESAMT);
                        }
                    }
                    else
                    {
                        this.checkVersorgungsweg(auswertung, "BAV", "Ansparphase", this.getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.VI);
                    }
                }
                // Pensionskasse follows the same person rules under its own prefix PK, so its
                // placeholders never collide with those of the other products.
                if (this.getVersorgungsWegBAVPensionskasse().isAusgewaehlt())
                {
                    if (this.getKunde().isVerheiratet())
                    {
                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                        {
                            this.checkVersorgungsweg(auswertung, "PK", "Ansparphase", this.getVersorgungsWegBAVPensionskasse(), VIPA.VI);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "PK", "Ansparphase", this.getVersorgungsWegBAVPensionskasse(), VIPA.PA);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) && this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "PK", "Ansparphase", this.getVersorgungsWegBAVPensionskasse(), VIPA.GESAMT);
                        }
                    }
                    else
                    {
                        this.checkVersorgungsweg(auswertung, "PK", "Ansparphase", this.getVersorgungsWegBAVPensionskasse(), VIPA.VI);
                    }
                }
                // Pensionsfonds follows the same rules under the prefix PF.
                if (this.getVersorgungsWegBAVPensionsfonds().isAusgewaehlt())
                {
                    if (this.getKunde().isVerheiratet())
                    {
                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                        {
                            this.checkVersorgungsweg(auswertung, "PF", "Ansparphase", this.getVersorgungsWegBAVPensionsfonds(), VIPA.VI);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "PF", "Ansparphase", this.getVersorgungsWegBAVPensionsfonds(), VIPA.PA);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) && this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "PF", "Ansparphase", this.getVersorgungsWegBAVPensionsfonds(), VIPA.GESAMT);
                        }
                    }
                    else
                    {
                        this.checkVersorgungsweg(auswertung, "PF", "Ansparphase", this.getVersorgungsWegBAVPensionsfonds(), VIPA.VI);
                    }
                }
            }
            else if (auswertung.getName().Equals("BAV_ANSPARPHASE II"))
            {
                // Part II holds Unterstuetzungskasse (UK) and Direktzusage (DZ), with the same
                // person and eligibility rules.
                if (this.getVersorgungsWegBAVUnterstuetzungskasse().isAusgewaehlt())
                {
                    if (this.getKunde().isVerheiratet())
                    {
                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                        {
                            this.checkVersorgungsweg(auswertung, "UK", "Ansparphase", this.getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.VI);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "UK", "Ansparphase", this.getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.PA);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) && this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "UK", "Ansparphase", this.getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.GESAMT);
                        }
                    }
                    else
                    {
                        this.checkVersorgungsweg(auswertung, "UK", "Ansparphase", this.getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.VI);
                    }
                }
                if (this.getVersorgungsWegBAVDirektzusage().isAusgewaehlt())
                {
                    if (this.getKunde().isVerheiratet())
                    {
                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                        {
                            this.checkVersorgungsweg(auswertung, "DZ", "Ansparphase", this.getVersorgungsWegBAVDirektzusage(), VIPA.VI);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "DZ", "Ansparphase", this.getVersorgungsWegBAVDirektzusage(), VIPA.PA);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) && this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "DZ", "Ansparphase", this.getVersorgungsWegBAVDirektzusage(), VIPA.GESAMT);
                        }
                    }
                    else
                    {
                        this.checkVersorgungsweg(auswertung, "DZ", "Ansparphase", this.getVersorgungsWegBAVDirektzusage(), VIPA.VI);
                    }
                }
            }
            else if (auswertung.getName().Equals("BAV_LEISTUNGSPHASE I"))
            {
                // Payout phase, part I. The eligibility rules are the same, and the phase text
                // routes the calls to the payout writer.
                if (this.getVersorgungsWegBetrieblicheAltersVorsorge().isAusgewaehlt())
                {
                    if (this.getKunde().isVerheiratet())
                    {
                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                        {
                            this.checkVersorgungsweg(auswertung, "BAV", "Leistungsphase", this.getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.VI);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "BAV", "Leistungsphase", this.getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.PA);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) && this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "BAV", "Leistungsphase", this.getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.GESAMT);
                        }
                    }
                    else
                    {
                        this.checkVersorgungsweg(auswertung, "BAV", "Leistungsphase", this.getVersorgungsWegBetrieblicheAltersVorsorge(), VIPA.VI);
                    }
                }
                if (this.getVersorgungsWegBAVPensionskasse().isAusgewaehlt())
                {
                    if (this.getKunde().isVerheiratet())
                    {
                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                        {
                            this.checkVersorgungsweg(auswertung, "PK", "Leistungsphase", this.getVersorgungsWegBAVPensionskasse(), VIPA.VI);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "PK", "Leistungsphase", this.getVersorgungsWegBAVPensionskasse(), VIPA.PA);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) && this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "PK", "Leistungsphase", this.getVersorgungsWegBAVPensionskasse(), VIPA.GESAMT);
                        }
                    }
                    else
                    {
                        this.checkVersorgungsweg(auswertung, "PK", "Leistungsphase", this.getVersorgungsWegBAVPensionskasse(), VIPA.VI);
                    }
                }
                if (this.getVersorgungsWegBAVPensionsfonds().isAusgewaehlt())
                {
                    if (this.getKunde().isVerheiratet())
                    {
                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                        {
                            this.checkVersorgungsweg(auswertung, "PF", "Leistungsphase", this.getVersorgungsWegBAVPensionsfonds(), VIPA.VI);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "PF", "Leistungsphase", this.getVersorgungsWegBAVPensionsfonds(), VIPA.PA);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) && this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "PF", "Leistungsphase", this.getVersorgungsWegBAVPensionsfonds(), VIPA.GESAMT);
                        }
                    }
                    else
                    {
                        this.checkVersorgungsweg(auswertung, "PF", "Leistungsphase", this.getVersorgungsWegBAVPensionsfonds(), VIPA.VI);
                    }
                }
            }
            else if (auswertung.getName().Equals("BAV_LEISTUNGSPHASE II"))
            {
                // Payout phase, part II, for UK and DZ.
                if (this.getVersorgungsWegBAVUnterstuetzungskasse().isAusgewaehlt())
                {
                    if (this.getKunde().isVerheiratet())
                    {
                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                        {
                            this.checkVersorgungsweg(auswertung, "UK", "Leistungsphase", this.getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.VI);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "UK", "Leistungsphase", this.getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.PA);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) && this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "UK", "Leistungsphase", this.getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.GESAMT);
                        }
                    }
                    else
                    {
                        this.checkVersorgungsweg(auswertung, "UK", "Leistungsphase", this.getVersorgungsWegBAVUnterstuetzungskasse(), VIPA.VI);
                    }
                }
                if (this.getVersorgungsWegBAVDirektzusage().isAusgewaehlt())
                {
                    if (this.getKunde().isVerheiratet())
                    {
                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                        {
                            this.checkVersorgungsweg(auswertung, "DZ", "Leistungsphase", this.getVersorgungsWegBAVDirektzusage(), VIPA.VI);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "DZ", "Leistungsphase", this.getVersorgungsWegBAVDirektzusage(), VIPA.PA);
                        }

                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) && this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                        {
                            this.checkVersorgungsweg(auswertung, "DZ", "Leistungsphase", this.getVersorgungsWegBAVDirektzusage(), VIPA.GESAMT);
                        }
                    }
                    else
                    {
                        this.checkVersorgungsweg(auswertung, "DZ", "Leistungsphase", this.getVersorgungsWegBAVDirektzusage(), VIPA.VI);
                    }
                }
            }
            else if (auswertung.getName().Equals("PRIVATE_RENTE_ANSPARPHASE"))
            {
                // Private pension uses the classic pension product under the prefix PrivateRente
                // and the default VI person.
                this.checkVersorgungsweg(auswertung, "PrivateRente", "Ansparphase", this.getVersorgungswegKlassischeRente());
            }
            else if (auswertung.getName().Equals("PRIVATE_RENTE_LEISTUNGSPHASE"))
            {
                this.checkVersorgungsweg(auswertung, "PrivateRente", "Leistungsphase", this.getVersorgungswegKlassischeRente());
            }
            else if (auswertung.getName().Equals("KAPITAL_ANSPARPHASE"))
            {
                // All four fund products are written without any per-product selection or choice
                // check. Each call reads its field directly, so all four fields must be set.
                this.checkVersorgungswegKapital("Aktienfonds", "Ansparphase", this.versorgungswegKaptialAktien);
                this.checkVersorgungswegKapital("Rentenfonds", "Ansparphase", this.versorgungswegKaptialRenten);
                this.checkVersorgungswegKapital("Immos", "Ansparphase", this.versorgungswegKaptialImmo);
                this.checkVersorgungswegKapital("LV", "Ansparphase", this.versorgungswegKaptialLeben);
            }
            else if (auswertung.getName().Equals("KAPITAL_LEISTUNGSPHASE"))
            {
                this.checkVersorgungswegKapital("Aktienfonds", "Leistungsphase", this.versorgungswegKaptialAktien);
                this.checkVersorgungswegKapital("Rentenfonds", "Leistungsphase", this.versorgungswegKaptialRenten);
                this.checkVersorgungswegKapital("Immos", "Leistungsphase", this.versorgungswegKaptialImmo);
                this.checkVersorgungswegKapital("LV", "Leistungsphase", this.versorgungswegKaptialLeben);
            }
        }

        /// <summary>
        /// Common gate for pension products. An unselected entry or a missing product hides the
        /// passage named weg + phase; for example, "PKAnsparphase" hides
        /// &lt;varPKAnsparphaseAnzeigeStart&gt; to &lt;varPKAnsparphaseAnzeigeEnde&gt;, the same
        /// passages generateAnalyseBAVTabellen handles. Otherwise the product name goes to
        /// &lt;varProdukt{weg}&gt;. A phase of exactly "Ansparphase" picks the savings writer, and
        /// any other text picks the payout writer. vipa defaults to VI.
        /// </summary>
        private void checkVersorgungsweg(AuswertungDataObjekt auswertung, string weg, string phase, VersorgungswegRente versorgungsweg, VIPA vipa = VIPA.VI)
        {
            if (!auswertung.isSelected())
            {
                this.hideText(weg + phase);
                return;
            }

            if (versorgungsweg != null)
            {
                // For married BAV products this can run up to three times for the same product,
                // writing the same name each time.
                setTxCTextIfExists("<varProdukt" + weg + ">", versorgungsweg.getProdukt());

                if (phase.Equals("Ansparphase"))
                {
                    this.writeTextAnsparphase(weg, versorgungsweg, vipa);
                }
                else
                {
                    this.writeTextLeistungsphase(weg, versorgungsweg, vipa);
                }
            }
            else
            {
                this.hideText(weg + phase);
            }
        }

        /// <summary>
        /// There is no selection or null check here: capital products go straight to the writer for
        /// their phase.
        /// </summary>
        private void checkVersorgungswegKapital(string weg, string phase, VersorgungswegKapital versorgungsweg)
        {
            if (phase.Equals("Ansparphase"))
            {
                this.writeTextAnsparphaseKapital(weg, versorgungsweg);
            }
            else
            {
                this.writeTextLeistungsphaseKapital(weg, versorgungsweg);
            }
        }

        /// <summary>
        /// Example: "Basisrente" + "Leistungsphase" hides
        /// &lt;varBasisrenteLeistungsphaseAnzeigeStart&gt; to
        /// &lt;varBasisrenteLeistungsphaseAnzeigeEnde&gt;. Unlike hideTxCTextConditional, this
        /// hides unconditionally.
        /// </summary>
        private void hideText(string passage)
        {
            this.hideTxCText("<var" + passage + "AnzeigeStart>", "<var" + passage + "AnzeigeEnde>");
        }

        /// <summary>
        /// Savings-phase table for a pension product, protected so subclasses can reuse it. For the
        /// five BAV prefixes, the person picks the row list, the Förderquote source and the suffix:
        /// none for VI, _{PA} or _{Gesamt}. Other products show VI rows for VI and GESAMT, PA rows
        /// for PA, no suffix, and the household Förderquote. Values come from each row's monthly
        /// figures, so nothing is divided by 12 here.
        /// </summary>
        protected void writeTextAnsparphase(string produkt, VersorgungswegRente versorgungsweg, VIPA vipa)
        {
            string newLine = Environment.NewLine;
            StringBuilder jahr = new StringBuilder();
            StringBuilder bruttobeitrag = new StringBuilder();
            StringBuilder hoechstbetrag = new StringBuilder();
            StringBuilder zuschuesse = new StringBuilder();
            StringBuilder steuerersparnis = new StringBuilder();
            StringBuilder sozialversicherungsersparnis = new StringBuilder();
            StringBuilder nettobeitrag = new StringBuilder();
            string schicht = string.Empty;
            // The household list is the default; it is kept for GESAMT and for any person value
            // not matched below.
            IListJN<Common_Base_Calc.Types.Finance.Ansparphase> ansparphaseListe = versorgungsweg.getVersorgungsweg().getVersorgungGesamt().getAnsparphase();

            // The prefix test is an exact string match. A new BAV prefix has to be added here and
            // in writeTextLeistungsphase to get person-specific rows.
            if (produkt == "BAV" || produkt == "PK" || produkt == "PF" || produkt == "UK" || produkt == "DZ")
            {
                if (vipa == VIPA.VI)
                {
                    ansparphaseListe = versorgungsweg.getVersorgungsweg().getVersorgungVI().getAnsparphase();
                    setTxCTextIfExists("<varFoerderung" + produkt + ">", FormatJN.ProzentWert(versorgungsweg.getVersorgungsweg().getVersorgungVI().getAnsparphasesummen().getGesamtFoerderquote()));
                }
                else if (vipa == VIPA.PA)
                {
                    schicht = "_{PA}";
                    ansparphaseListe = versorgungsweg.getVersorgungsweg().getVersorgungPA().getAnsparphase();
                    setTxCTextIfExists("<varFoerderung" + produkt + "_{PA}>", FormatJN.ProzentWert(versorgungsweg.getVersorgungsweg().getVersorgungPA().getAnsparphasesummen().getGesamtFoerderquote()));
                }
                else if (vipa == VIPA.GESAMT)
                {
                    // GESAMT keeps the household rows chosen at the start and only sets the suffix
                    // and the Förderquote.
                    schicht = "_{Gesamt}";
                    setTxCTextIfExists("<varFoerderung" + produkt + "_{Gesamt}>", FormatJN.ProzentWert(versorgungsweg.getVersorgungsweg().getVersorgungGesamt().getAnsparphasesummen().getGesamtFoerderquote()));
                }
            }
            else
            {
                // For non-BAV products the suffix stays empty, so every person writes the same
                // placeholder names, and a GESAMT call shows the client's rows.
                if (vipa == VIPA.VI || vipa == VIPA.GESAMT)
                {
                    ansparphaseListe = versorgungsweg.getVersorgungsweg().getVersorgungVI().getAnsparphase();
                }
                else if (vipa == VIPA.PA)
                {
                    ansparphaseListe = versorgungsweg.getVersorgungsweg().getVersorgungPA().getAnsparphase();
                }

                setTxCTextIfExists("<varFoerderung" + produkt + ">", FormatJN.ProzentWert(versorgungsweg.getVersorgungsweg().getVersorgungGesamt().getAnsparphasesummen().getGesamtFoerderquote()));
            }

            // Each column gets one line per payment year.
            foreach (Common_Base_Calc.Types.Finance.Ansparphase rvObj in ansparphaseListe)
            {
                jahr.Append(newLine + rvObj.getEinzahlungsjahr());
                bruttobeitrag.Append(newLine + FormatJN.EUROWert(rvObj.getAnsparphaseMonatsWerte().getSparleistung()));
                hoechstbetrag.Append(newLine + FormatJN.EUROWert(rvObj.getAnsparphaseMonatsWerte().getSparleistungMaximalFoerderbar()));
                // The Zuschuesse column is filled from the employer support of the monthly
                // figures.
                zuschuesse.Append(newLine + FormatJN.EUROWert(rvObj.getAnsparphaseMonatsWerte().getArbeitgeberFoerderung()));
                steuerersparnis.Append(newLine + FormatJN.EUROWert(rvObj.getAnsparphaseMonatsWerte().getSteuerersparnis()));
                sozialversicherungsersparnis.Append(newLine + FormatJN.EUROWert(rvObj.getAnsparphaseMonatsWerte().getSonstigeFoerderung()));
                nettobeitrag.Append(newLine + FormatJN.EUROWert(rvObj.getAnsparphaseMonatsWerte().getNettobeitrag()));
            }
	
            // An empty suffix means the client, whose year placeholder ends in _{VI}.
            if (schicht == string.Empty)
            {
                setTxCTextIfExists("<varTabJahrAnsparphase_{VI}>", jahr.ToString());
            }
            else
            {
                setTxCTextIfExists("<varTabJahrAnsparphase" + schicht + ">", jahr.ToString());
            }

            // Example: produkt "PK" with PA gives <varTabPKHoechstbeitrag_{PA}/12>. For VI the
            // suffix is empty, as in <varTabPKNettoBeitrag/12>.
            setTxCTextIfExists("<varTab" + produkt + "Hoechstbeitrag" + schicht + "/12>", hoechstbetrag.ToString());
            setTxCTextIfExists("<varTab" + produkt + "" + "BruttoBeitrag" + schicht + "/12>", bruttobeitrag.ToString());
            setTxCTextIfExists("<varTab" + produkt + "" + "Zuschuesse" + schicht + "/12>", zuschuesse.ToString());
            setTxCTextIfExists("<varTab" + produkt + "" + "Steuerersparnis" + schicht + "/12>", steuerersparnis.ToString());
            setTxCTextIfExists("<varTab" + produkt + "" + "Sozialversicherungsersparnis" + schicht + "/12>", sozialversicherungsersparnis.ToString());
            setTxCTextIfExists("<varTab" + produkt + "" + "NettoBeitrag" + schicht + "/12>", nettobeitrag.ToString());
        }

        /// <summary>
        /// Riester savings table for one person. Unlike the general writer, the suffix always
        /// appears in braces (VI, PA or Gesamt), and any vipa other than VI or PA counts as Gesamt.
        /// Values are the row's own figures rather than the monthly block, and the Förderquote is
        /// written under the same suffix.
        /// </summary>
        private void writeTextAnsparphaseRiester(VersorgungsWegRiester riester, VIPA vipa)
        {
            string newLine = Environment.NewLine;
            StringBuilder jahr = new StringBuilder();
            StringBuilder bruttobeitrag = new StringBuilder();
            StringBuilder zulagen = new StringBuilder();
            StringBuilder eigenbeitrag = new StringBuilder();
            StringBuilder steuerersparnis = new StringBuilder();
            StringBuilder nettobeitrag = new StringBuilder();

            IListJN<Common_Base_Calc.Types.Finance.Ansparphase> ansparphaseListe;
            string schicht;
            // Each person branch sets the row list, the suffix and the Förderquote together, so
            // all three always refer to the same person.
            decimal foerderquote;
            if (vipa == VIPA.VI)
            {
                ansparphaseListe = riester.getVersorgungsweg().getVersorgungVI().getAnsparphase();
                schicht = "VI";
                foerderquote = riester.getVersorgungsweg().getVersorgungVI().getAnsparphasesummen().getGesamtFoerderquote();
            }
            else if (vipa == VIPA.PA)
            {
                ansparphaseListe = riester.getVersorgungsweg().getVersorgungPA().getAnsparphase();
                schicht = "PA";
                foerderquote = riester.getVersorgungsweg().getVersorgungPA().getAnsparphasesummen().getGesamtFoerderquote();
            }
            else
            {
                ansparphaseListe = riester.getVersorgungsweg().getVersorgungGesamt().getAnsparphase();
                schicht = "Gesamt";
                foerderquote = riester.getVersorgungsweg().getVersorgungGesamt().getAnsparphasesummen().getGesamtFoerderquote();
            }

            foreach (Common_Base_Calc.Types.Finance.Ansparphase rvObj in ansparphaseListe)
            {
                jahr.Append(newLine + rvObj.getEinzahlungsjahr());
                bruttobeitrag.Append(newLine + FormatJN.EUROWert(rvObj.getSparleistung() / 1));
                zulagen.Append(newLine + FormatJN.EUROWert(rvObj.getSonstigeFoerderung() / 1));
                eigenbeitrag.Append(newLine + FormatJN.EUROWert(rvObj.getNettobeitragVorSteuerersparnis() / 1));
                steuerersparnis.Append(newLine + FormatJN.EUROWert(rvObj.getSteuerersparnis() / 1));
                nettobeitrag.Append(newLine + FormatJN.EUROWert(rvObj.getNettobeitrag() / 1));
            }

            // Example: PA writes <varTabJahrAnsparphase_{PA}> and <varTabRiesterZulagen_{PA}>. The
            // VI year placeholder is the same one the other savings writers use for the client.
            this.setTxCTextIfExists("<varTabJahrAnsparphase_{" + schicht + "}>", jahr.ToString());
            this.setTxCTextIfExists("<varTabRiesterBruttoBeitrag_{" + schicht + "}>", bruttobeitrag.ToString());
            this.setTxCTextIfExists("<varTabRiesterZulagen_{" + schicht + "}>", zulagen.ToString());
            this.setTxCTextIfExists("<varTabRiesterEigenBeitrag_{" + schicht + "}>", eigenbeitrag.ToString());
            this.setTxCTextIfExists("<varTabRiesterSteuerersparnis_{" + schicht + "}>", steuerersparnis.ToString());
            this.setTxCTextIfExists("<varTabRiesterNettoBeitrag_{" + schicht + "}>", nettobeitrag.ToString());
            this.setTxCTextIfExists("<varFoerderungRiester_{" + schicht + "}>", FormatJN.ProzentWert(foerderquote));
        }

        /// <summary>
        /// Savings table of a fund product, always based on the client's data. It loops by index
        /// over the client's savings years and reads the same index from the client's yearly fund
        /// results and from the household savings list. Both of those lists therefore need at least
        /// as many entries as the client has savings years.
        /// </summary>
        private void writeTextAnsparphaseKapital(string produkt, VersorgungswegKapital versorgungsweg)
        {
            string newLine = Environment.NewLine;
            StringBuilder jahr = new StringBuilder();
            StringBuilder sparleistung = new StringBuilder();
            StringBuilder ertragWertsteigerung = new StringBuilder();
            StringBuilder endSteuerabschlag = new StringBuilder();
            StringBuilder sofortSteuerabschlag = new StringBuilder();
            StringBuilder ertragSofortSteuerabschlag = new StringBuilder();
            StringBuilder ertragThesauriert = new StringBuilder();
            StringBuilder ausgabeaufschlag = new StringBuilder();
            StringBuilder steuerVorabpauschale = new StringBuilder();
            StringBuilder hochrechnungSteuerVorabpauschale = new StringBuilder();
            StringBuilder kapital = new StringBuilder();
            
            ZaldeNor.Calc_Base_Versorgungswege.OutPut.VersorgungswegeOutput versorgungswegOutput = versorgungsweg.getVersorgungsweg();
            
            for (int i = 0; i < versorgungswegOutput.getVersorgungVI().getAnsparphase().size(); i++)
            {
                decimal endsteuer;
                // Endsteuerabschlag nur im letzten Ansparjahr
                if (i == versorgungswegOutput.getVersorgungVI().getAnsparphase().size() - 1)
                {
                    // Only the final index shows the end tax deduction. With 10 savings years, i =
                    // 9 shows it and i = 0 to 8 show 0.
                    endsteuer = versorgungswegOutput.getVersorgungVI().getKapitalwerte().getEndSteuerabschlag();
                }
                else
                {
                    endsteuer = 0;
                }

                // The year comes from the yearly fund results, not from the savings rows.
                jahr.Append(newLine + versorgungswegOutput.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getJahr());
                // The savings amount is read from the household savings list at the same index.
                sparleistung.Append(newLine + FormatJN.EUROWert(versorgungswegOutput.getVersorgungGesamt().getAnsparphase().get(i).getSparleistung()));
                ertragWertsteigerung.Append(newLine + FormatJN.EUROWert(versorgungswegOutput.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getErtragWertsteigerung()));
                endSteuerabschlag.Append(newLine + FormatJN.EUROWert(endsteuer));
                ertragSofortSteuerabschlag.Append(newLine + FormatJN.EUROWert(versorgungswegOutput.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getErtragSofortSteuerabschlag()));
                sofortSteuerabschlag.Append(newLine + FormatJN.EUROWert(versorgungswegOutput.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getSofortSteuerabschlag()));
                ertragThesauriert.Append(newLine + FormatJN.EUROWert(versorgungswegOutput.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getErtragThesauriert()));
                ausgabeaufschlag.Append(newLine + FormatJN.EUROWert(versorgungswegOutput.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getAusgabeaufschlag()));
                steuerVorabpauschale.Append(newLine + FormatJN.EUROWert(versorgungswegOutput.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getSteuerVorabpauschale()));
                hochrechnungSteuerVorabpauschale.Append(newLine + FormatJN.EUROWert(versorgungswegOutput.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getHochrechnungSteuerVorabpauschale()));
                kapital.Append(newLine + FormatJN.EUROWert(versorgungswegOutput.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getKapital()));
            }

            // All four fund products write this same year placeholder.
            setTxCTextIfExists("<varTabJahrAnsparphase_{VI}>", jahr.ToString());
            // The other columns append the product name, for example
            // <varTabSparleistungJahrIAktienfonds>.
            setTxCTextIfExists("<varTabSparleistungJahrI" + produkt + ">", sparleistung.ToString());
            setTxCTextIfExists("<varTabErtragWertsteigerungJahrI" + produkt + ">", ertragWertsteigerung.ToString());
            setTxCTextIfExists("<varTabEndSteuerabschlagJahrI" + produkt + ">", endSteuerabschlag.ToString());
            setTxCTextIfExists("<varTabAusgabeaufschlagJahrI" + produkt + ">", ausgabeaufschlag.ToString());
            setTxCTextIfExists("<varTabSteuerVorabpauschaleJahrI" + produkt + ">", steuerVorabpauschale.ToString());
            setTxCTextIfExists("<varTabHochrechnungSteuerVorabpauschaleJahrI" + produkt + ">", hochrechnungSteuerVorabpauschale.ToString());
            setTxCTextIfExists("<varTabKapitalwertJahrI" + produkt + ">", kapital.ToString());
            setTxCTextIfExists("<varTabErtragsSofortSteuerabschlagJahrI" + produkt + ">", ertragSofortSteuerabschlag.ToString());
            setTxCTextIfExists("<varTabSofortSteuerabschlagJahrI" + produkt + ">", sofortSteuerabschlag.ToString());
            setTxCTextIfExists("<varTabErtragThesauriertJahrI" + produkt + ">", ertragThesauriert.ToString());
            
            // One of the two words is chosen by the product's isThesErtragJaNein flag.
            setTxCTextConditional("<varThesWiederAngelegter>", versorgungsweg.isThesErtragJaNein(), "thesaurierter", "wieder angelegter");

            // Sums are written as totals: the projection sum comes from the client's capital
            // values, and the savings sum from the household summaries.
            setTxCTextIfExists("<varSummeHochrechnungSteuerVorabpauschale" + produkt + ">", FormatJN.EUROWert(versorgungswegOutput.getVersorgungVI().getKapitalwerte().getSummeHochrechnungSteuerVorabpauschale()));
            setTxCTextIfExists("<varSummeSparleistung" + produkt + ">", FormatJN.EUROWert(versorgungsweg.getVersorgungsweg().getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistung()));
        }
		
        /// <summary>
        /// Payout table for a pension product. BAV prefixes show VI rows with no suffix or PA rows
        /// with _{PA}, and GESAMT keeps the household rows with _{Gesamt}. Any other product always
        /// shows the household rows without a suffix, whatever the person. Yearly amounts are
        /// divided by 12, so a gross pension of 18,000 is shown as 1,500.
        /// </summary>
        private void writeTextLeistungsphase(string produkt, VersorgungswegRente versorgungsweg, VIPA vipa)
        {
            StringBuilder jahr = new StringBuilder();
            StringBuilder bruttorente = new StringBuilder();
            StringBuilder rechnerischeSteuerbelastung = new StringBuilder();
            StringBuilder kvBeitrag = new StringBuilder();
            StringBuilder nettorente = new StringBuilder();
            StringBuilder versorgungsfreibetrag = new StringBuilder();
            string schicht = string.Empty;
            
            // The household list is the default, kept for non-BAV products and for the GESAMT
            // person.
            IListJN<Common_Base_Calc.Types.Finance.Leistungsphase> leistungsphaseListe = versorgungsweg.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase();

            if (produkt == "BAV" || produkt == "PK" || produkt == "PF" || produkt == "UK" || produkt == "DZ")
            {
                if (vipa == VIPA.VI)
                {
                    leistungsphaseListe = versorgungsweg.getVersorgungsweg().getVersorgungVI().getLeistungsphase();
                }
                else if (vipa == VIPA.PA)
                {
                    schicht = "_{PA}";
                    leistungsphaseListe = versorgungsweg.getVersorgungsweg().getVersorgungPA().getLeistungsphase();
                }
                else if (vipa == VIPA.GESAMT)
                {
                    schicht = "_{Gesamt}";
                }
            }

            foreach (Common_Base_Calc.Types.Finance.Leistungsphase rvObj in leistungsphaseListe)
            {
                string newLine = Environment.NewLine;
                jahr.Append(newLine + rvObj.getAuszahlungsjahr());
                bruttorente.Append(newLine + FormatJN.EUROWert(rvObj.getBruttorente() / 12));
                rechnerischeSteuerbelastung.Append(newLine + FormatJN.EUROWert(rvObj.getSteuerbelastung() / 12));
                kvBeitrag.Append(newLine + FormatJN.EUROWert(rvObj.getSozialversicherungsbelastung() / 12));
                nettorente.Append(newLine + FormatJN.EUROWert(rvObj.getNettorente() / 12));
                // The allowance column comes from getDeltaVersorgungsbezuege and is likewise shown
                // per month.
                versorgungsfreibetrag.Append(newLine + FormatJN.EUROWert(rvObj.getDeltaVersorgungsbezuege() / 12));
            }
            
            if (schicht == string.Empty)
            {
                this.setTxCTextIfExists("<varTabJahrLeistungsphase_{VI}>", jahr.ToString());
            }
            else
            {
                this.setTxCTextIfExists("<varTabJahrLeistungsphase" + schicht + ">", jahr.ToString());
            }

            // Example: produkt "DZ" with GESAMT writes <varTabDZBruttoRente_{Gesamt}/12>.
            setTxCTextIfExists("<varTab" + produkt + "BruttoRente" + schicht + "/12>", bruttorente.ToString());
            setTxCTextIfExists("<varTab" + produkt + "Steuerbelastung" + schicht + "/12>", rechnerischeSteuerbelastung.ToString());
            setTxCTextIfExists("<varTab" + produkt + "KVBeitrag" + schicht + "/12>", kvBeitrag.ToString());
            setTxCTextIfExists("<varTab" + produkt + "Nettorente" + schicht + "/12>", nettorente.ToString());
            setTxCTextIfExists("<varTab" + produkt + "Versorgungsfreibetrag" + schicht +  "/12>", versorgungsfreibetrag.ToString());
        }

        /// <summary>
        /// Riester payout table. The suffix appears in braces as in the Riester savings writer, and
        /// any vipa other than VI or PA reads the household rows. It accepts the general pension
        /// product type and is called with the cached Riester product.
        /// </summary>
        private void writeTextLeistungsphaseRiester(VersorgungswegRente versorgungsweg, VIPA vipa)
        {
            string newLine = Environment.NewLine;
            StringBuilder jahr = new StringBuilder();
            StringBuilder bruttorente = new StringBuilder();
            StringBuilder steuerbelastung = new StringBuilder();
            StringBuilder kvBeitrag = new StringBuilder();
            StringBuilder nettorente = new StringBuilder();

            IListJN<Common_Base_Calc.Types.Finance.Leistungsphase> leistungsphaseListe;
            string schicht;
            if (vipa == VIPA.VI)
            {
                leistungsphaseListe = versorgungsweg.getVersorgungsweg().getVersorgungVI().getLeistungsphase();
                schicht = "VI";
            }
            else if (vipa == VIPA.PA)
            {
                leistungsphaseListe = versorgungsweg.getVersorgungsweg().getVersorgungPA().getLeistungsphase();
                schicht = "PA";
            }
            else
            {
                leistungsphaseListe = versorgungsweg.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase();
                schicht = "Gesamt";
            }

            foreach (Common_Base_Calc.Types.Finance.Leistungsphase rvObj in leistungsphaseListe)
            {
                jahr.Append(newLine + rvObj.getAuszahlungsjahr());
                // Monthly values: each yearly amount is divided by 12.
                bruttorente.Append(newLine + FormatJN.EUROWert(rvObj.getBruttorente() / 12));
                steuerbelastung.Append(newLine + FormatJN.EUROWert(rvObj.getSteuerbelastung() / 12));
                kvBeitrag.Append(newLine + FormatJN.EUROWert(rvObj.getSozialversicherungsbelastung() / 12));
                nettorente.Append(newLine + FormatJN.EUROWert(rvObj.getNettorente() / 12));
            }

            this.setTxCTextIfExists("<varTabJahrLeistungsphase_{" + schicht + "}>", jahr.ToString());
            this.setTxCTextIfExists("<varTabRiesterBruttoRente_{" + schicht + "}/12>", bruttorente.ToString());
            this.setTxCTextIfExists("<varTabRiesterSteuerbelastung_{" + schicht + "}/12>", steuerbelastung.ToString());
            this.setTxCTextIfExists("<varTabRiesterKVBeitrag_{" + schicht + "}/12>", kvBeitrag.ToString());
            this.setTxCTextIfExists("<varTabRiesterNettorente_{" + schicht + "}/12>", nettorente.ToString());
        }

        /// <summary>
        /// Payout table of a fund product, always from the household rows. Values are per month
        /// except the capital column, which is written as the row holds it. The first five
        /// placeholders follow the pension naming with a fixed _{VI}; the rest use the fund naming
        /// with the product name appended.
        /// </summary>
        private void writeTextLeistungsphaseKapital(string produkt, VersorgungswegKapital versorgungsweg)
        {
            StringBuilder jahr = new StringBuilder();
            StringBuilder bruttorente = new StringBuilder();
            StringBuilder steuerbelastung = new StringBuilder();
            StringBuilder kvBeitrag = new StringBuilder();
            StringBuilder nettorente = new StringBuilder();
            StringBuilder ausgabeaufschlag = new StringBuilder();
            StringBuilder kapital = new StringBuilder();
            StringBuilder ausschuettung = new StringBuilder();
            StringBuilder nettoausschuettung = new StringBuilder();
            StringBuilder entnahme = new StringBuilder();
            foreach (Common_Base_Calc.Types.Finance.Leistungsphase rvObj in versorgungsweg.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase())
            {
                string newLine = Environment.NewLine;
                jahr.Append(newLine + rvObj.getAuszahlungsjahr());
                ausgabeaufschlag.Append(newLine + FormatJN.EUROWert(rvObj.getAusgabeaufschlag() / 12));
                kapital.Append(newLine + FormatJN.EUROWert(rvObj.getKapital()));
                bruttorente.Append(newLine + FormatJN.EUROWert(rvObj.getBruttorente() / 12));
                ausschuettung.Append(newLine + FormatJN.EUROWert(rvObj.getAusschuettung() / 12));
                steuerbelastung.Append(newLine + FormatJN.EUROWert(rvObj.getSteuerbelastung() / 12));
                kvBeitrag.Append(newLine + FormatJN.EUROWert(rvObj.getSozialversicherungsbelastung() / 12));
                nettoausschuettung.Append(newLine + FormatJN.EUROWert(rvObj.getNettoausschuettung() / 12));
                entnahme.Append(newLine + FormatJN.EUROWert(rvObj.getEntnahme() / 12));
                nettorente.Append(newLine + FormatJN.EUROWert(rvObj.getNettorente() / 12));
            }

            // This shared year placeholder is also written by the other payout writers for the
            // client.
            this.setTxCTextIfExists("<varTabJahrLeistungsphase_{VI}>", jahr.ToString());
            this.setTxCTextIfExists("<varTab" + produkt + "BruttoRente_{VI}/12>", bruttorente.ToString());
            this.setTxCTextIfExists("<varTab" + produkt + "Steuerbelastung_{VI}/12>", steuerbelastung.ToString());
            this.setTxCTextIfExists("<varTab" + produkt + "KVBeitrag_{VI}/12>", kvBeitrag.ToString());
            this.setTxCTextIfExists("<varTab" + produkt + "Nettorente_{VI}/12>", nettorente.ToString());

            this.setTxCTextIfExists("<varTabAusgabeaufschlagEntnahme" + produkt + "/12>", ausgabeaufschlag.ToString());
            this.setTxCTextIfExists("<varTabKapitalwertLeistungsphaseJahrI" + produkt + "/12>", kapital.ToString());
            this.setTxCTextIfExists("<varTabAusschuettungJahrI" + produkt + "/12>", bruttorente.ToString());
            this.setTxCTextIfExists("<varTabBruttoAusschuettungJahrI" + produkt + "/12>", ausschuettung.ToString());
            this.setTxCTextIfExists("<varTabSteuernEntnahme" + produkt + "/12>", steuerbelastung.ToString());
            this.setTxCTextIfExists("<varTabSteuernBruttoausschuettung" + produkt + "/12>", steuerbelastung.ToString());
            this.setTxCTextIfExists("<varTabKVBeitrag" + produkt + "/12>", kvBeitrag.ToString());
            this.setTxCTextIfExists("<varTabNettoausschuettung" + produkt + "/12>", nettoausschuettung.ToString());
            this.setTxCTextIfExists("<varTabEntnahmeOhneNettoausschuettung" + produkt + "/12>", entnahme.ToString());
            this.setTxCTextIfExists("<varTabEntnahme" + produkt + "/12>", nettorente.ToString());
        }

		/// <summary>
		/// Charts the savings phase of each cached pension product that exists and is not marked as
		/// ignored; capital products get no chart here. Virtual, so a subclass can add or replace
		/// charts.
		/// </summary>
		protected virtual void generateGraphs()
		{
			if (this.getVersorgungsWegBasisrente() != null && !this.getVersorgungsWegBasisrente().isIgnore())
			{
				this.createChartAnsparphase(this.getVersorgungsWegBasisrente());
			}

			if (this.getVersorgungsWegBetrieblicheAltersVorsorge() != null && !this.getVersorgungsWegBetrieblicheAltersVorsorge().isIgnore())
			{
				this.createChartAnsparphase(this.getVersorgungsWegBetrieblicheAltersVorsorge());
			}

			if (this.getVersorgungsWegBAVPensionskasse() != null && !this.getVersorgungsWegBAVPensionskasse().isIgnore())
			{
				this.createChartAnsparphase(this.getVersorgungsWegBAVPensionskasse());
			}

			if (this.getVersorgungsWegBAVPensionsfonds() != null && !this.getVersorgungsWegBAVPensionsfonds().isIgnore())
			{
				this.createChartAnsparphase(this.getVersorgungsWegBAVPensionsfonds());
			}

			if (this.getVersorgungsWegBAVUnterstuetzungskasse() != null && !this.getVersorgungsWegBAVUnterstuetzungskasse().isIgnore())
			{
				this.createChartAnsparphase(this.getVersorgungsWegBAVUnterstuetzungskasse());
			}

			if (this.getVersorgungsWegBAVDirektzusage() != null && !this.getVersorgungsWegBAVDirektzusage().isIgnore())
			{
				this.createChartAnsparphase(this.getVersorgungsWegBAVDirektzusage());
			}

			if (this.getVersorgungswegKlassischeRente() != null && !this.getVersorgungswegKlassischeRente().isIgnore())
			{
				this.createChartAnsparphase(this.getVersorgungswegKlassischeRente());
			}

			if (this.getVersorgungsWegRiester() != null && !this.getVersorgungsWegRiester().isIgnore())
			{
				this.createChartAnsparphase(this.getVersorgungsWegRiester());
			}
		}

		/// <summary>
		/// Builds one savings-phase bar chart and puts it into the product's image placeholder.
		/// BAV-family types request a horizontal chart, and Riester requests the allowance variant.
		/// A null product writes nothing.
		/// </summary>
		private void createChartAnsparphase(VersorgungswegRente versorgungsweg)
		{
			bool isBarchartHorizontal = false;
			bool isBarchartZulage = false;
			
			if (versorgungsweg != null)
			{
				// Five legend entries in a fixed order: net contributions and tax saving, then one
				// entry depending on the type, then social insurance saving and employer support.
				IListJN<string> legendValues = new ListJN<string>();
				legendValues.add("Nettobeiträge");
				legendValues.add("Steuerersparnis");
				
				switch(versorgungsweg.getRententyp())
				{
					case Rententyp.BAV:
					case Rententyp.PK:
					case Rententyp.PF:
					case Rententyp.UK:
					case Rententyp.DZ:		isBarchartHorizontal = true;
											legendValues.add("Sozialversicherungsersparnis");
											break;
					case Rententyp.RIESTER:	isBarchartZulage = true;
											legendValues.add("Zulagen");
											break;
					default :	legendValues.add("sonstige Förderung");
								break;
				}
				
				legendValues.add("Sozialversicherungsersparnis");
				legendValues.add("Arbeitgeberförderung");
				
				// The placeholder name is completed per type; for example, Riester gives
				// <IMAGE_AnsparjahreRiester>.
				string grafikName = "<IMAGE_Ansparjahre";
				
				switch(versorgungsweg.getRententyp())
				{
					case Rententyp.BASISRENTE : grafikName += "Basisrente>";
												break;
					case Rententyp.PRIVATE_RENTE : grafikName += "PrivateRente>";
												break;					
					case Rententyp.RIESTER : grafikName += "Riester>";
												break;
					case Rententyp.BAV: grafikName += "BAV>";
												break;
					case Rententyp.PK: grafikName += "PK>";
												break;
					case Rententyp.PF: grafikName += "PF>";
												break;
					case Rententyp.UK: grafikName += "UK>";
												break;
					case Rententyp.DZ: grafikName += "DZ>";
												break;
				}

				IListJN<Common_Base_Calc.Types.Finance.Ansparphase> ansparphaseListe;

				// Basisrente and private pension chart the client's rows; all other types chart
				// the household rows.
				if (versorgungsweg.getRententyp() == Rententyp.BASISRENTE || versorgungsweg.getRententyp() == Rententyp.PRIVATE_RENTE)
				{
					ansparphaseListe = versorgungsweg.getVersorgungsweg().getVersorgungVI().getAnsparphase();
				}
				else
				{
					ansparphaseListe = versorgungsweg.getVersorgungsweg().getVersorgungGesamt().getAnsparphase();
				}
				
				// The chart is exported at 600 by 300 and handed to setTxCGrafikIfExists under the
				// name built above.
				this.setTxCGrafikIfExists(grafikName, TeeChartUtil.exportChart(ChartFactory.createBarChartAnsparphase(ansparphaseListe, true, isBarchartZulage, legendValues, isBarchartHorizontal), 600, 300));
			}
		}

		/// <summary>
		/// Tax-saving effect table. A new input and service are built for the client on every call,
		/// and each yearly amount is written twice, per month and per year. For example, 1,200 in a
		/// year becomes 100 and 1,200.
		/// </summary>
		private void generateSteuerErsparnisEffekt()
		{
			string newLine = Environment.NewLine;
			StringBuilder jahr = new StringBuilder();
			StringBuilder ersparnisPro = new StringBuilder();
			StringBuilder ersparnisGesamt = new StringBuilder();
			
			// The service reads the client directly and does not depend on the products cached by
			// Init.
			IInputSteuerersparnis iInput = new InputSteuerersparnis(this.getKunde());
			SteuerersparnisService service = new SteuerersparnisService(iInput);
			IOutputSteuerersparnis iOutput = service.getOutputSteuerersparnis();

			foreach (Common_Base_Calc.Types.Finance.BetragDatum rvObj in iOutput.getSteuerersparnisAlterseinkuenftegesetz())
			{
				jahr.Append(newLine + rvObj.getJahr());
				ersparnisPro.Append(newLine + FormatJN.EUROWert(rvObj.getBetragswert() / 12));
				ersparnisGesamt.Append(newLine + FormatJN.EUROWert(rvObj.getBetragswert()));
			}

			// Another writer of the shared <varTabJahr> placeholder.
			this.setTxCTextIfExists("<varTabJahr>", jahr.ToString());
			this.setTxCTextIfExists("<varTabErsparnisAlterseinkuenftegesetzAlleJahre/12>", ersparnisPro.ToString());
			this.setTxCTextIfExists("<varTabErsparnisAlterseinkuenftegesetzAlleJahre>", ersparnisGesamt.ToString());
		}
	}
}
