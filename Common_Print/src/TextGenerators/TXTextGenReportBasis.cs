/*
 * Fills one shared report template with text, conditional blocks and chart images for a customer
 * and, if married, the spouse. ErsetzeTextvariablen runs the fill in a fixed order: customer data,
 * the blocks for VI and then PA, a series of sub-generators, the tax-saving effect, the
 * employer-subsidy blocks and the BAV eligibility blocks. Subclasses pass a list of pension paths
 * to setVersorgungswegeRente. It maps each Rententyp to a placeholder prefix and calls
 * setVersorgungsweg, setVersorgungswegRiester and setBAVSozialversicherung. Each of these builds
 * placeholder names by joining "<var", the prefix, a field name and, where needed, a person
 * suffix. All methods share the customer cached in the kunde field, and ErsetzeGrafiken and
 * ErsetzeTabellen are left empty here.
 */
#region

using Common_Base.Config;
using Common_Core.ApplicationContext;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Application;
using Common_Base.Charting.ChartUtil;
using Common_Base.Charting.PieChart3D;
using Common_Base.Enums;
using Common_Base.Print;
using Common_Base.Types.Chart.Enums;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Print.Util;
using Common_Core.Util;
using ZaldeNor.Sozialversicherung.Output;
using Infragistics.Win;
using Infragistics.Win.UltraWinChart;
using System.Drawing;

#endregion

namespace Common_Print.TextGenerators
{
    /// <summary> Basisklasse für Rentenanalyse, Basisrentenanalyse, Riesteranalyse, Pensionsfondsanalyse, Pensionskassenanalyse,
	/// Unterstützungskassenanalyse, die sich auf eine gemeinsame RTF-Vorlage bezieht. </summary>
	public class TXTextGenReportBasis : TXTextGeneratorBasis
    {
        /// <summary>
        /// Cached customer, shared by every method of the class. It is null until getKunde loads it
        /// from the application context or setKunde assigns it. After that, getKunde returns it
        /// without asking the context again.
        /// </summary>
        private Kunde kunde;

        /// <summary> Standardkonstruktor. </summary>
		public TXTextGenReportBasis()
            : base()
        {
        }


        /// <summary> Rückgabe Parameter </summary>
		/// <returns> Pfad zur Kunde-Vorlagen-Datei </returns>
		public override string getFilePathVorlage()
        {
            // The path is a plain string join of the configured templates directory and the report
            // template name of the customer's current program. No separator is inserted, so one of
            // the two parts has to supply it.
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + getKunde().getAktuellesProgramm().getReportVorlage();
        }


        /// <summary> Rückgabe Parameter </summary>
		/// <returns> Kunde </returns>
		public Kunde getKunde()
        {
            // Loads the customer only on first access. A value set earlier through setKunde takes
            // precedence over the application context.
            if (kunde == null)
            {
                // An explicit cast, so an application context that does not implement
                // IAppContextData throws InvalidCastException here.
                IAppContextData ac = (IAppContextData)AppContextProvider.getApplicationContext();
                kunde = ac.getKunde();
            }

            // Can still be null if the context itself returns no customer. Every getKunde().…
            // chain in this class would then fail.
            return kunde;
        }


        /// <summary> Setzt den Kunden </summary>
		/// <param name="k"> Kunde </param>
        public void setKunde(Kunde k)
        {
            // Replaces the cached customer. Passing null makes the next getKunde call reload it
            // from the application context.
            this.kunde = k;
        }


        /// <summary> {@inheritDoc} </summary>
        protected override void ErsetzeGrafiken()
        {
            // Used in sub classes
        }


        /// <summary> {@inheritDoc} </summary>
        protected override void ErsetzeTabellen()
        {
            // Used in sub classes
        }


        /// <summary> {@inheritDoc} </summary>
        protected override void ErsetzeTextvariablen()
        {
            // One flag is shared by customer and spouse; it is reset before the spouse's own
            // data are checked.
            var hatAGZuschuss = false;

            // Kundendaten
            new TextGeneratorSubKlassen.ReportKundendaten().PrintData(this);

            // Personendaten VI
            new TextGeneratorSubKlassen.ReportPersonendaten().PrintData(this, VIPA.VI);

            // The social-insurance input is built for VI with the year of VI's pension start date.
            // Its GKV part supplies the insurance status in retirement, which both following calls
            // use.
            var sv = new InputSozialversicherung(getKunde(), VIPA.VI, getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear());
            var vsGKVPVVI = sv.getInputGKV().getVersicherungsstatus();
            // The condition comes from the customer's recorded health-insurance status. The text
            // for the true case comes from the status computed for the retirement year, and the
            // false case uses the fixed text "privat versichert".
            setTxCTextConditional("<varStatusKVImAlter_{VI}>", (getKunde().getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GESETZLICH), EnumTextPairProvider.getEnumTextPair(vsGKVPVVI).getText(), "privat versichert");

            // The flag passed is true for every status except FREIWILLIG_VERSICHERT, so this block
            // is tied to voluntary insurance in retirement.
            hideTxCTextConditional("<varInteressentIstFreiwilligVersichertStart>", "<varInteressentIstFreiwilligVersichertEnde>", (vsGKVPVVI != VersicherungsstatusGKVPV.FREIWILLIG_VERSICHERT));

            // The flag is true unless the customer's occupational group is
            // SOZIALVERSICHUNGSFREIER_GGF.
            hideTxCTextConditional("<varVIIstSozialversicherungsfreierGGFStart>", "<varVIIstSozialversicherungsfreierGGFEnde>", getKunde().getInteressent().getBerufsgruppe() != Berufsgruppe.SOZIALVERSICHUNGSFREIER_GGF);

            // The label is requested for VIPA.VIPA, the combined person value, and is wrapped as
            // "- " + label + " pro Monat".
            setTxCTextIfExists("<varTextSozialversicherung_{VI+PA}>", "- " + SozialversicherungTexte.getBezeichnungSozialversicherung(VIPA.VIPA, getKunde()) + " pro Monat");

            // The order of the sub-generators below matters only where two of them write the same
            // placeholder; the later call then wins.
            new TextGeneratorSubKlassen.ReportAnalyseAuswahl().PrintData(this);

            // Beraterdaten
            new TextGeneratorSubKlassen.ReportBeraterdaten().PrintData(this);

            // Lebenseinkommen VI
            new TextGeneratorSubKlassen.ReportLebenseinkommen().PrintData(this, VIPA.VI);

            // The VI block ends here. The matching PA blocks follow only for a married customer,
            // so an unmarried customer gets no PA values from these generators.
            new TextGeneratorSubKlassen.ReportBiometrie().PrintData(this, VIPA.VI);

            // PA - Texte
            if (getKunde().isVerheiratet())
            {
                // Same steps as for VI, but with the spouse's pension start year and the spouse's
                // recorded health-insurance status and occupational group.
                var sv1 = new InputSozialversicherung(getKunde(), VIPA.PA, getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.PA).getYear());
                var vsGKVPVPA = sv1.getInputGKV().getVersicherungsstatus();
                setTxCTextConditional("<varStatusKVImAlter_{PA}>", (getKunde().getEhegatte().getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GESETZLICH), EnumTextPairProvider.getEnumTextPair(vsGKVPVPA).getText(), "privat versichert");
                hideTxCTextConditional("<varPAIstSozialversicherungsfreierGGFStart>", "<varPAIstSozialversicherungsfreierGGFEnde>", getKunde().getEhegatte().getBerufsgruppe() != Berufsgruppe.SOZIALVERSICHUNGSFREIER_GGF);

                // Personendaten PA
                new TextGeneratorSubKlassen.ReportPersonendaten().PrintData(this, VIPA.PA);
                
                // Lebenseinkommen - PA
                new TextGeneratorSubKlassen.ReportLebenseinkommen().PrintData(this, VIPA.PA);

                // Biometrie - PA
                new TextGeneratorSubKlassen.ReportBiometrie().PrintData(this, VIPA.PA);
            }

            // Anlagewünsche
            new TextGeneratorSubKlassen.ReportAnlagewuensche().PrintData(this);

            // Vorsorgeersparnis
            new TextGeneratorSubKlassen.ReportVorsorgeersparnis().PrintData(this);

            // Wiederanlage
            new TextGeneratorSubKlassen.ReportWiederanlage().PrintData(this);

            // Tariffinder Basisrenten
            new TextGeneratorSubKlassen.ReportTariffinder().PrintData(this, Rententyp.BASISRENTE, "Basisrente", false);

            // Tariffinder Riester
            new TextGeneratorSubKlassen.ReportTariffinder().PrintData(this, Rententyp.RIESTER, "Riester", false);

            // Tariffinder Private Rente
            new TextGeneratorSubKlassen.ReportTariffinder().PrintData(this, Rententyp.PRIVATE_RENTE, "PrivateRente", false);

            // Tariffinder BAV - Direktversicherung
            new TextGeneratorSubKlassen.ReportTariffinder().PrintData(this, Rententyp.BAV, "BAV", false);

            // Tariffinder BAV - Pensionsfonds
            new TextGeneratorSubKlassen.ReportTariffinder().PrintData(this, Rententyp.BAV, "BAV", true);

            // Informationen
            new TextGeneratorSubKlassen.ReportInformationen().PrintData(this);

            // Versorgungslücke
            new TextGeneratorSubKlassen.ReportVersorgungsluecke().PrintData(this);

            // Steuerersparnis-Effekt
            setSteuerErsparnisEffekt();

            // Arbeitgeberzuschuss sozialversicherungsfreier GGF
            var berufsgruppe =
                getKunde().getInteressent().getBerufsgruppe();
            // Any one of three BAV employer inputs in the scenario counts: a fixed subsidy above
            // 0, a percentage subsidy on salary conversion above 0, or VL conversion. It counts
            // only together with the group SOZIALVERSICHUNGSFREIER_GGF. Example: fixed 0, percent
            // 15, VL false and group GGF give true.
            if ((getKunde().getSzenario().getBAVAGDaten().getFixerArbeitgeberZuschuss() > 0
                || getKunde().getSzenario().getBAVAGDaten().getProzentualerArbeitgeberZuschussEntgeltumwandlung() > 0
                || getKunde().getSzenario().getBAVAGDaten().isVLUmwandlung())

                && berufsgruppe == Berufsgruppe.SOZIALVERSICHUNGSFREIER_GGF)
            {
                // Stays false for every other occupational group, even when employer subsidies are
                // entered.
                hatAGZuschuss = true;
            }

            // The negated flag is passed, so the block's condition is true exactly when no
            // employer subsidy applies.
            hideTxCTextConditional("<varSozVfreierGGFHatAGZuschussStart>", "<varSozVfreierGGFHatAGZuschussEnde>", !hatAGZuschuss);

            // Arbeitgeberzuschuss sozialversicherungsfreier GGF - PA
            if (getKunde().isVerheiratet())
            {
                // The reset is needed because the flag is shared. Without it, a true value from
                // the customer would carry over into the spouse's check.
                hatAGZuschuss = false;
                // Same three-part test as for the customer, but on the spouse's BAV employer data
                // and the spouse's occupational group.
                if ((getKunde().getSzenario().getBAVAGDatenPA().getFixerArbeitgeberZuschuss() > 0
                    || getKunde().getSzenario().getBAVAGDatenPA().getProzentualerArbeitgeberZuschussEntgeltumwandlung() > 0
                    || getKunde().getSzenario().getBAVAGDatenPA().isVLUmwandlung())

                    && getKunde().getEhegatte().getBerufsgruppe() == Berufsgruppe.SOZIALVERSICHUNGSFREIER_GGF)
                {
                    hatAGZuschuss = true;
                }

                // PA markers are handled only inside the married branch, so for an unmarried
                // customer this block is not passed to hideTxCTextConditional at all.
                hideTxCTextConditional("<varSozVfreierGGFHatAGZuschuss_PA_Start>", "<varSozVfreierGGFHatAGZuschuss_PA_Ende>", !hatAGZuschuss);
            }

            // Altersvorsorgeaufwendungen
            var inputVorsorgeaufwendungen = new InputVorsorgeaufwendungen(getKunde(),
                AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VorsorgeaufwendungenBeitraege.GESAMT);
            // The deductible share of retirement contributions is computed for the year of the
            // calculation date over all contribution types (GESAMT) and formatted as a percentage.
            setTxCTextIfExists("<varAltersvorsorgeaufwendungenSatz_{AktuellesJahr}>",
                FormatJN.ProzentWert(inputVorsorgeaufwendungen.getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent()));

            // BAV-Förderfähigkeit
            if (getKunde().isVerheiratet())
            {
				// For a married customer, each person's block gets its own eligibility flag,
				// negated: true means not eligible.
				hideTxCTextConditional("<varVIIstBAVFoerderfaehigJaStart>",
					"<varVIIstBAVFoerderfaehigJaEnde>",
					!getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(
						VIPA.VI));

				hideTxCTextConditional("<varPAIstBAVFoerderfaehigJaStart>",
					"<varPAIstBAVFoerderfaehigJaEnde>",
					!getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(
						VIPA.PA));
            }
            else
            {
				// The VI block is handled the same way as in the married branch.
				hideTxCTextConditional("<varVIIstBAVFoerderfaehigJaStart>",
					"<varVIIstBAVFoerderfaehigJaEnde>",
					!getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(
						VIPA.VI));

				// With no spouse, the PA block always gets true, the value that a non-eligible
				// partner would also get.
				hideTxCTextConditional("<varPAIstBAVFoerderfaehigJaStart>",
					"<varPAIstBAVFoerderfaehigJaEnde>",
					true);
            }

            // Versorgungssituation
            new TextGeneratorSubKlassen.ReportVersorgungssituation().PrintData(this);
        }

        /// <summary> Setzt die Variablen für einen Versorgungsweg </summary>
		/// <param name="varWeg"> Variablenname des Versorgungswegs, z.B. "Basisrente1" </param>
		/// <param name="weg"> Versorgungsweg </param>
		protected void setVersorgungsweg(string varWeg,
										 VersorgungswegRente weg)
		{
			// Convenience overload: no separate subsidy legend (druckFoerderung false) and person
			// VI.
			setVersorgungsweg(varWeg, weg, false, VIPA.VI);
		}

        /// <summary> Setzt die Variablen für einen Versorgungsweg </summary>
		/// <param name="varWeg"> Variablenname des Versorgungswegs, z.B. "Basisrente1" </param>
		/// <param name="weg"> Versorgungsweg </param>
		protected virtual void setVersorgungsweg(string varWeg, VersorgungswegRente weg,
                                         bool druckFoerderung)
        {
            // Virtual, so a subclass can change the three-argument form. setVersorgungswegeRente
            // calls this form for unmarried BAV-type paths and for all non-BAV paths, so an
            // override affects those calls too.
            setVersorgungsweg(varWeg, weg, druckFoerderung, VIPA.VI);
        }

        /// <summary> Setzt die Variablen für einen Versorgungsweg </summary>
		/// <param name="varWeg"> Variablenname des Versorgungswegs, z.B. "Basisrente1" </param>
		/// <param name="weg"> Versorgungsweg </param>
		protected void setVersorgungsweg(string varWeg,
										 VersorgungswegRente weg, bool druckFoerderung, VIPA vipa)
        {
            // Set to true only for the BAV-family Rententyp values further down. It then goes into
            // both pie charts.
            var hatAGZuschuss = false;
            // Both suffixes stay empty unless the prefix belongs to the BAV family and vipa is PA.
            // So VI calls and non-BAV paths write unsuffixed placeholder names.
            var vipaText = string.Empty;
            var vipaTextPalt = string.Empty;

            // The flag is true when the path is not implemented or is marked to be ignored.
            hideTxCTextConditional("<var" + varWeg + "UmgesetztStart>", "<var" + varWeg + "UmgesetztEnde>", !weg.isUmsetzung() || weg.isIgnore());

            hideTxCTextConditional("<var" + varWeg + "GewaehltJaStart>",
				"<var" + varWeg + "GewaehltJaEnde>",
				weg.isIgnore());

			// The administrative cost rate is looked up from the calculation parameters by product
			// variant and Rententyp of this path.
			setTxCTextIfExists(
				"<varVerwaltungskosten" + varWeg
					+ "ProduktvarianteRelevant>",
				FormatJN
					.ProzentWert(
						getKunde().getBerechnungsparameter()
							.getRenditen().getRentenprodukteParameter()
							.getVerwaltungskostenSatz(
								weg.getProduktVariante(),
								weg.getRententyp())));

			// Same lookup for the acquisition cost rate.
			setTxCTextIfExists(
				"<varAbschlusskosten" + varWeg
					+ "ProduktvarianteRelevant>",
				FormatJN
					.ProzentWert(
						getKunde().getBerechnungsparameter()
							.getRenditen().getRentenprodukteParameter()
							.getAbschlusskostenSatz(
								weg.getProduktVariante(),
								weg.getRententyp())));

			// The number of years over which costs are spread is written as a plain integer string
			// with no formatting.
			var anzahlVerteiljahre = getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getAnzahlVerteiljahre(weg.getProduktVariante(), weg.getRententyp());
			setTxCTextIfExists("<varVerteiljahre" + varWeg + "ProduktvarianteRelevant>", anzahlVerteiljahre.ToString());
			setTxCTextIfExists("<varProduktvarianteRelevant" + varWeg + ">", weg.getProduktVarianteText());

			// These two yields always come from getVersorgungVI and carry the fixed suffix
			// "_{VI}", whatever vipa is passed.
			setTxCTextIfExists(
				"<varBruttorenditeAnsparphaseRelevant" + varWeg
					+ "_{VI}>",
				FormatJN.ProzentWert(weg.getVersorgungsweg()
					.getVersorgungVI()
					.getBruttorenditeAnsparphase()));

			setTxCTextIfExists(
				"<varBruttorenditeRentenphaseRelevant" + varWeg
					+ "_{VI}>",
				FormatJN.ProzentWert(weg.getVersorgungsweg()
					.getVersorgungVI()
					.getBruttorenditeRentenphase()));

			// Complementary pair: the "Bekannt" block gets !isKapitalAnpassen() and the
			// "Berechnet" block gets isKapitalAnpassen(). So exactly one of the two is flagged
			// true.
			hideTxCTextConditional(
				"<varAblaufleistungRente" + varWeg
					+ "BekanntJaStart>",
				"<varAblaufleistungRente" + varWeg
					+ "BekanntJaEnde>",
				!weg.isKapitalAnpassen());

			hideTxCTextConditional(
				"<varAblaufleistungRente" + varWeg
					+ "BerechnetJaStart>",
				"<varAblaufleistungRente" + varWeg
					+ "BerechnetJaEnde>",
				weg.isKapitalAnpassen());

            setTxCTextIfExists("<varBezeichnung" + varWeg + ">", weg.getProduktDruckName());

            hideTxCTextConditional("<varProduktvariante" + varWeg + "Start>", "<varProduktvariante" + varWeg + "Ende>", weg.isHideVarianteInReport());

            // Everything above is written even for paths that are not implemented. The figures
            // below are written only for implemented ones.
            if (!weg.isUmsetzung())
            {
                return;
            }

            setTxCTextIfExists("<varProdukt" + varWeg + ">", weg.getProdukt());
            setTxCTextIfExists("<varProduktVariante" + varWeg + ">", weg.getProduktVarianteText());

            // Default figures come from the total supply: the saving-phase item for the insurance
            // start year and the benefit-phase item for VI's pension start year, both as monthly
            // values.
            var ansparphase = weg.getVersorgungsweg().getVersorgungGesamt().getAnsparphaseItemJahrI(weg.getVersicherungsbeginnVI().getYear()).getAnsparphaseMonatsWerte();
            var leistungsphase = weg.getVersorgungsweg().getVersorgungGesamt().getLeistungsphaseItemJahrI(getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear()).getLeistungsphaseMonatsWerte();

            // Exact string comparison against the prefixes that setVersorgungswegeRente assigns.
            // Prefixes such as "Basisrente" or "Riester" keep the totals read above.
            if (varWeg == "BAV" || varWeg == "PK" || varWeg == "PF" || varWeg == "UK" || varWeg == "DZ")
            {
                if (vipa == VIPA.VI)
                {
                    // For VI, the figures come from the VI-specific supply, using the same two
                    // years as the totals.
                    ansparphase = weg.getVersorgungsweg().getVersorgungVI().getAnsparphaseItemJahrI(weg.getVersicherungsbeginnVI().getYear()).getAnsparphaseMonatsWerte();
                    leistungsphase = weg.getVersorgungsweg().getVersorgungVI().getLeistungsphaseItemJahrI(getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear()).getLeistungsphaseMonatsWerte();
                }
                else if (vipa == VIPA.PA)
                {
                    // Text placeholders get "_{PA}" and image placeholders get "_PA". The PA
                    // saving phase uses the insurance start year from getVersicherungsbeginnVI,
                    // and the benefit phase uses PA's pension start year.
                    vipaText = "_{PA}";
                    vipaTextPalt = "_PA";
                    ansparphase = weg.getVersorgungsweg().getVersorgungPA().getAnsparphaseItemJahrI(weg.getVersicherungsbeginnVI().getYear()).getAnsparphaseMonatsWerte();
                    leistungsphase = weg.getVersorgungsweg().getVersorgungPA().getLeistungsphaseItemJahrI(getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.PA).getYear()).getLeistungsphaseMonatsWerte();
                }
            }

            // Example: prefix "PK" with PA gives "<varSteigerungPK_{PA}>"; with VI it gives
            // "<varSteigerungPK>".
            setTxCTextIfExists("<varSteigerung" + varWeg + vipaText + ">", FormatJN.ProzentWert(weg.getRentensteigerung(vipa)));
            // The "/12" is only part of the placeholder name. The value is taken unchanged from
            // the monthly values object. The normal and "Versicherungsbeginn" placeholders get the
            // same amount.
            setTxCTextIfExists("<var" + varWeg + "BruttoBeitrag" + vipaText + "/12>", FormatJN.EUROWert(ansparphase.getSparleistung()));
            setTxCTextIfExists("<var" + varWeg + "BruttoBeitragVersicherungsbeginn" + vipaText + "/12>", FormatJN.EUROWert(ansparphase.getSparleistung()));

            // Tax saving and net contribution follow the same pattern: one monthly value written
            // to two placeholder names.
            setTxCTextIfExists("<var" + varWeg + "Steuerersparnis" + vipaText + "/12>", FormatJN.EUROWert(ansparphase.getSteuerersparnis()));
            setTxCTextIfExists("<var" + varWeg + "SteuerersparnisVersicherungsbeginn" + vipaText + "/12>", FormatJN.EUROWert(ansparphase.getSteuerersparnis()));

            setTxCTextIfExists("<var" + varWeg + "NettoBeitrag" + vipaText + "/12>", FormatJN.EUROWert(ansparphase.getNettobeitrag()));
            setTxCTextIfExists("<var" + varWeg + "NettoBeitragVersicherungsbeginn" + vipaText + "/12>", FormatJN.EUROWert(ansparphase.getNettobeitrag()));

            // The flag is true when the contribution dynamic is 0 or below. Example: 0.0m gives
            // true, 0.02m gives false.
            hideTxCTextConditional("<var" + varWeg + "DynamikStart" + vipaText + ">", "<var" + varWeg + "DynamikEnde" + vipaText + ">", weg.getBeitragsDynamik(vipa) <= 0.0m);
            setTxCTextIfExists("<varDynamik" + varWeg + vipaText + ">", FormatJN.ProzentWert(weg.getBeitragsDynamik(vipa)));

            // Saved capital at pension start, for the person given by vipa.
            setTxCTextIfExists("<varKapitalwertRentenbeginn" + varWeg + vipaText + ">", FormatJN.EUROWert(weg.getAngespartesKapital(vipa)));

            // The four benefit-phase figures (gross pension, tax, health-insurance contribution,
            // net pension) come from the monthly values of the benefit phase read above.
            setTxCTextIfExists("<var" + varWeg + "Bruttorente" + vipaText + "/12>", FormatJN.EUROWert(leistungsphase.getBruttorente()));

            setTxCTextIfExists("<var" + varWeg + "Steuerbelastung" + vipaText + "/12>", FormatJN.EUROWert(leistungsphase.getSteuerbelastung()));

            setTxCTextIfExists("<var" + varWeg + "KVBeitrag" + vipaText + "/12>", FormatJN.EUROWert(leistungsphase.getSozialversicherungsbelastung()));

            setTxCTextIfExists("<var" + varWeg + "Nettorente" + vipaText + "/12>", FormatJN.EUROWert(leistungsphase.getNettorente()));

            // The versorgungsfreibetrag placeholder is filled from getDeltaVersorgungsbezuege of
            // the benefit phase.
            setTxCTextIfExists("<var" + varWeg + "Versorgungsfreibetrag" + vipaText + "/12>", FormatJN.EUROWert(leistungsphase.getDeltaVersorgungsbezuege()));

            // Interest rate and product variant carry no person suffix, so a PA call writes the
            // same names as the VI call.
            setTxCTextIfExists("<varZins" + varWeg + ">", FormatJN.ProzentWert(weg.getZinsAnsparphase()));

            setTxCTextIfExists("<varProduktvariante" + varWeg + ">", weg.getProduktVarianteText());

			// The employer subsidy from the saving phase is written to both the normal and the
			// "Versicherungsbeginn" placeholder.
			setTxCTextIfExists(
				"<var" + varWeg + "AGZuschuesse" + vipaText
					+ "/12>",
				FormatJN.EUROWert(ansparphase
					.getArbeitgeberFoerderung()));
			setTxCTextIfExists(
				"<var" + varWeg + "AGZuschuesseVersicherungsbeginn"
					+ vipaText + "/12>",
				FormatJN.EUROWert(ansparphase
					.getArbeitgeberFoerderung()));

			// Salary conversion follows the same two-placeholder pattern.
			setTxCTextIfExists(
				"<var" + varWeg + "Entgeltumwandlung" + vipaText
					+ "/12>",
				FormatJN.EUROWert(ansparphase
					.getEntgeltumwandlung()));
			setTxCTextIfExists(
				"<var" + varWeg + "EntgeltumwandlungVersicherungsbeginn"
					+ vipaText + "/12>",
				FormatJN.EUROWert(ansparphase
					.getEntgeltumwandlung()));

            // The flag is true only for negative interest. Zero counts as non-negative, which
            // matches the chart condition below.
            hideTxCTextConditional("<varErtraege" + varWeg + vipaText + "GroesserNullStart>", "<varErtraege" + varWeg + vipaText + "GroesserNullEnde>", weg.getZinsen(vipa) < 0m);

            // Legend entries are added in a fixed order: Nettobeiträge, optionally Erträge,
            // Steuerersparnis, then SozV-Ersparnis or Förderung, then AG-Förderung. That gives
            // five entries, or four when druckFoerderung is true.
            var legendeTexte = new ListJN<string>();
            legendeTexte.add("Nettobeiträge");
            if (!druckFoerderung)
            {
                // Investment fund paths label their earnings as after tax.
                if (weg is VersorgungswegInvestmendFonds)
                {
                    legendeTexte.add("Erträge (nach Steuern)");
                }
                else
                {
                    legendeTexte.add("Erträge");
                }
            }
            legendeTexte.add("Steuerersparnis");

            // The fourth chart share defaults to the path's other subsidy.
            var sonstigeFoerderung = weg.getSonstigeFoerderung(vipa);
            switch (weg.getRententyp())
            {
                // For the BAV family, the fourth share becomes the social-insurance saving
                // percentage, and the employer share is switched on.
                case Rententyp.BAV:
                case Rententyp.UNTERSTUETZUNGSKASSE:
                case Rententyp.PENSIONSFONDS:
                case Rententyp.DIREKTZUSAGE:
                case Rententyp.PENSIONSKASSE:
                    legendeTexte.add("SozV-Ersparnis");
                    hatAGZuschuss = true;
                    sonstigeFoerderung = weg.getSozialVersicherungsersparnisProzent(vipa);
                    break;

                default:
                    legendeTexte.add("Förderung");
                    break;
            }
            legendeTexte.add("AG-Förderung");

            // The capital chart is built only for non-negative interest. With negative interest
            // this image placeholder is not touched at all.
            if (weg.getZinsen(vipa) >= 0)
            {
                // The chart is built at a fixed 580×225 size.
                var chart = new PieChart3DAngespartesKapital
                {
                    Width = 580,
                    Height = 225
                };
                chart.setData(weg.getNettoBeitraegeProzent(vipa), weg.getZinsenProzent(vipa), weg.getSteuerErsparnisProzent(vipa), sonstigeFoerderung, legendeTexte,
                    weg.getArbeitgeberFoerderungProzent(vipa), hatAGZuschuss, true);
                // Whether the chart is drawn in colour follows the print setting; only
                // GraphicsColor.FARBE gives true.
                chart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);

                // A visible chart is exported as JPEG bytes. Otherwise an empty byte array is
                // passed for the same image placeholder.
                if (chart.Visible)
                {
                    setTxCGrafikIfExists("<IMAGE_AngespartesKapital" + varWeg + vipaTextPalt + ">",
                        ImageUtil.ImageToByteArray(chart.Image, System.Drawing.Imaging.ImageFormat.Jpeg));
                }
                else
                {
                    setTxCGrafikIfExists("<IMAGE_AngespartesKapital" + varWeg + vipaTextPalt + ">", new byte[0]);
                }
            }

            // The subsidy chart is exported whatever the interest sign, at 580×200 with the legend
            // on the left. Its image name has no person suffix, so a PA call writes the same
            // placeholder as the VI call.
            setTxCGrafikIfExists("<IMAGE_AngesparteFoerderung" + varWeg + ">",
                TeeChartUtil.exportChart(ChartFactory.createPieChartAngesparteFoerderung(weg.getNettoBeitraegeProzent(vipa), weg.getSteuerErsparnisProzent(vipa), sonstigeFoerderung,
                        legendeTexte, true, weg.getArbeitgeberFoerderungProzent(vipa), hatAGZuschuss), 580,
                    200, LegendPlacement.LEFT));
        }


        /// <summary> Setzt die Variablen für Versorgungswege vom Typ VersorgungswegRente </summary>
		/// <param name="alleWege"> Liste aller Versorgungwege </param>
		protected void setVersorgungswegeRente(IListJN<VersorgungswegRente> alleWege)
        {
            // Defaults druckFoerderung to false.
            setVersorgungswegeRente(alleWege, false);
        }

        /// <summary> Setzt die Variablen für Versorgungswege vom Typ VersorgungswegRente </summary>
        /// <param name="alleWege"> Liste aller Versorgungwege </param>
        protected void setVersorgungswegeRente(IListJN<VersorgungswegRente> alleWege, bool druckFoerderung)
        {
            // Assigned in each case below. A Rententyp not listed in the switch leaves the path
            // unprocessed.
            string varWeg;

            foreach (var weg in alleWege)
            {
                // Several Rententyp values share one prefix, so a later path in the list writes
                // the same placeholders after an earlier one.
                switch (weg.getRententyp())
                {
                    case Rententyp.BASISRENTE:
                        varWeg = "Basisrente";
                        setVersorgungsweg(varWeg, weg, druckFoerderung);

                        break;

                    case Rententyp.BAV:
                        varWeg = "BAV";

                        // For a married customer, each person is processed only if BAV-eligible;
                        // VI goes first and both can run. If neither is eligible, nothing is
                        // written for this path.
                        if (getKunde().isVerheiratet())
                        {
                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                            {
                                // The social-insurance saving is written before the path's own
                                // figures.
                                setBAVSozialversicherung(varWeg, weg, VIPA.VI);
                                setVersorgungsweg(varWeg, weg, druckFoerderung,
                                    VIPA.VI);
                            }

                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                            {
                                setBAVSozialversicherung(varWeg, weg, VIPA.PA);
                                setVersorgungsweg(varWeg, weg, druckFoerderung,
                                    VIPA.PA);
                            }
                        }
                        else
                        {
                            // Unmarried: no eligibility check. VI is written through the virtual
                            // three-argument overload.
                            setBAVSozialversicherung(varWeg, weg, VIPA.VI);
                            setVersorgungsweg(varWeg, weg, druckFoerderung);
                        }

                        break;
                    // Same pattern as BAV with prefix "DZ", one of the prefixes that
                    // setVersorgungsweg checks by string.
                    case Rententyp.DIREKTZUSAGE:
                        varWeg = "DZ";

                        if (getKunde().isVerheiratet())
                        {
                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                            {
                                setBAVSozialversicherung(varWeg, weg, VIPA.VI);
                                setVersorgungsweg(varWeg, weg, druckFoerderung,
                                    VIPA.VI);
                            }

                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                            {
                                setBAVSozialversicherung(varWeg, weg, VIPA.PA);
                                setVersorgungsweg(varWeg, weg, druckFoerderung,
                                    VIPA.PA);
                            }
                        }
                        else
                        {
                            setBAVSozialversicherung(varWeg, weg, VIPA.VI);
                            setVersorgungsweg(varWeg, weg, druckFoerderung);
                        }
                        break;
                    // Same pattern with prefix "PF".
                    case Rententyp.PENSIONSFONDS:
                        varWeg = "PF";

                        if (getKunde().isVerheiratet())
                        {
                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                            {
                                setBAVSozialversicherung(varWeg, weg, VIPA.VI);
                                setVersorgungsweg(varWeg, weg, druckFoerderung,
                                    VIPA.VI);
                            }

                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                            {
                                setBAVSozialversicherung(varWeg, weg, VIPA.PA);
                                setVersorgungsweg(varWeg, weg, druckFoerderung,
                                    VIPA.PA);
                            }
                        }
                        else
                        {
                            setBAVSozialversicherung(varWeg, weg, VIPA.VI);
                            setVersorgungsweg(varWeg, weg, druckFoerderung);
                        }

                        break;
                    // Same pattern with prefix "PK".
                    case Rententyp.PENSIONSKASSE:
                        varWeg = "PK";

                        if (getKunde().isVerheiratet())
                        {
                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                            {
                                setBAVSozialversicherung(varWeg, weg, VIPA.VI);

                                setVersorgungsweg(varWeg, weg, druckFoerderung,
                                    VIPA.VI);
                            }

                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                            {
                                setBAVSozialversicherung(varWeg, weg, VIPA.PA);
                                setVersorgungsweg(varWeg, weg, druckFoerderung,
                                    VIPA.PA);
                            }
                        }
                        else
                        {
                            setBAVSozialversicherung(varWeg, weg, VIPA.VI);
                            setVersorgungsweg(varWeg, weg, druckFoerderung);
                        }

                        break;
                    // Same pattern with prefix "UK".
                    case Rententyp.UNTERSTUETZUNGSKASSE:
                        varWeg = "UK";

                        if (getKunde().isVerheiratet())
                        {
                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                            {
                                setBAVSozialversicherung(varWeg, weg, VIPA.VI);

                                setVersorgungsweg(varWeg, weg, druckFoerderung,
                                    VIPA.VI);
                            }

                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                            {
                                setBAVSozialversicherung(varWeg, weg, VIPA.PA);
                                setVersorgungsweg(varWeg, weg, druckFoerderung,
                                    VIPA.PA);
                            }
                        }
                        else
                        {
                            setBAVSozialversicherung(varWeg, weg, VIPA.VI);
                            setVersorgungsweg(varWeg, weg, druckFoerderung);
                        }

                        break;

                    // Three Rententyp values share the prefix "PrivateRente" and are always
                    // written for VI only.
                    case Rententyp.PRIVATE_RENTE:
                    case Rententyp.PENSION:
                    case Rententyp.KLASSISCHE_RENTE_KAPITAL:
                        varWeg = "PrivateRente";
                        setVersorgungsweg(varWeg, weg, druckFoerderung);

                        break;

                    // Four fund-based Rententyp values share the prefix "Investmentfonds". In
                    // setVersorgungsweg, the "(nach Steuern)" legend depends on the runtime type
                    // of the path, not on this prefix.
                    case Rententyp.INDEXMATCH:
                    case Rententyp.FONDSMATCH:
                    case Rententyp.SINFONIA:
                    case Rententyp.FINANCIAL_ENGINEERING:
                        varWeg = "Investmentfonds";
                        setVersorgungsweg(varWeg, weg, druckFoerderung);

                        break;

                    // Riester is written for VI always and for PA when married, with no BAV-type
                    // eligibility check.
                    case Rententyp.RIESTER:
                        varWeg = "Riester";

						setVersorgungswegRiester(varWeg, weg, VIPA.VI);

                        if (getKunde().isVerheiratet())
                        {
                            setVersorgungswegRiester(varWeg, weg, VIPA.PA);
                        }

                        break;
                }
            }

            // Written once after the loop, even for an empty list.
            setTxCTextIfExists("<varSteigerungBetrieblichPrivatRenten>", FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten()));
        }

        /// <summary> Setzt die Variablen für Versorgungswege vom Typ VersorgungsWegRiester </summary>
		/// <param name="varWeg"> Variablenname des Versorgungswegs, z.B. "Riester" </param>
		/// <param name="weg"> Riesterprodukt </param>
		/// <param name="vipa"> Personentyp (VI oder PA) </param>
		protected void setVersorgungswegRiester(string varWeg,
												VersorgungswegRente weg,
												VIPA vipa)
        {
            // An explicit cast, so a path that is not a VersorgungsWegRiester throws
            // InvalidCastException. Only RIESTER paths are passed here.
            var riesterWeg = (VersorgungsWegRiester)weg;
            string vipaText;

            // Any vipa other than VI, including VIPA.VIPA, is treated as PA for both suffix forms.
            if (vipa == VIPA.VI)
            {
                vipaText = "_{VI}";
            }
            else
            {
                vipaText = "_{PA}";
            }

            string vipaKurz;
            if (vipa == VIPA.VI)
            {
                vipaKurz = "VI";
            }
            else
            {
                vipaKurz = "PA";
            }

            // Riester Beitragsvariante
            hideTxCTextConditional("<var" + vipaKurz + "ZahltBeitraegeStart>",
				"<var" + vipaKurz + "ZahltBeitraegeEnde>",
				riesterWeg.getRiesterauswahl(vipa) == Riesterauswahl
					.KEINE);

			// These blocks and the following cost placeholders have no person suffix, so the PA
			// call rewrites what the VI call set.
			hideTxCTextConditional("<var" + varWeg + "UmgesetztStart>",
				"<var" + varWeg + "UmgesetztEnde>",
				!weg.isUmsetzung() || weg.isIgnore());

			hideTxCTextConditional("<var" + varWeg + "GewaehltJaStart>",
				"<var" + varWeg + "GewaehltJaEnde>",
				weg.isIgnore());

			setTxCTextIfExists(
				"<varVerwaltungskosten" + varWeg
					+ "ProduktvarianteRelevant>",
				FormatJN
					.ProzentWert(
						getKunde().getBerechnungsparameter()
							.getRenditen().getRentenprodukteParameter()
							.getVerwaltungskostenSatz(
								weg.getProduktVariante(),
								weg.getRententyp())));

			setTxCTextIfExists(
				"<varAbschlusskosten" + varWeg
					+ "ProduktvarianteRelevant>",
				FormatJN
					.ProzentWert(
						getKunde().getBerechnungsparameter()
							.getRenditen().getRentenprodukteParameter()
							.getAbschlusskostenSatz(
								weg.getProduktVariante(),
								weg.getRententyp())));

			var anzahlVerteiljahre = getKunde()
				.getBerechnungsparameter().getRenditen()
				.getRentenprodukteParameter().getAnzahlVerteiljahre(
					weg.getProduktVariante(), weg.getRententyp());

			setTxCTextIfExists(
				"<varVerteiljahre" + varWeg + "ProduktvarianteRelevant>",
				anzahlVerteiljahre.ToString());

			setTxCTextIfExists("<varProduktvarianteRelevant" + varWeg
				+ ">", weg.getProduktVarianteText());

			// Unlike setVersorgungsweg, the yields here come from the supply of the given person
			// and carry that person's suffix.
			setTxCTextIfExists(
				"<varBruttorenditeAnsparphaseRelevant" + varWeg
					+ vipaText + ">",
				FormatJN.ProzentWert(riesterWeg
					.getVersorgungsweg().getVersorgung(vipa)
					.getBruttorenditeAnsparphase()));

			setTxCTextIfExists(
				"<varBruttorenditeRentenphaseRelevant" + varWeg
					+ vipaText + ">",
				FormatJN.ProzentWert(riesterWeg
					.getVersorgungsweg().getVersorgung(vipa)
					.getBruttorenditeRentenphase()));

			// The capital-adjustment flag is read per person: isKapitalAnpassen for VI,
			// isKapitalAnpassenPA for PA.
			var kapitalanpassen = weg.isKapitalAnpassen();
        	if (vipa == VIPA.PA)
        	{
        		kapitalanpassen = weg.isKapitalAnpassenPA();
        	}

			// The person suffix comes before "_BekanntJaStart". Example:
			// "<varAblaufleistungRenteRiester_{PA}_BekanntJaStart>".
			hideTxCTextConditional(
				"<varAblaufleistungRente" + varWeg + vipaText
					+ "_BekanntJaStart>",
				"<varAblaufleistungRente" + varWeg + vipaText
					+ "_BekanntJaEnde>",
				!kapitalanpassen);

			hideTxCTextConditional(
				"<varAblaufleistungRente" + varWeg + vipaText
					+ "_BerechnetJaStart>",
				"<varAblaufleistungRente" + varWeg + vipaText
					+ "_BerechnetJaEnde>",
				kapitalanpassen);

			setTxCTextIfExists("<varBezeichnung" + varWeg + ">",
				weg.getProduktDruckName());

			hideTxCTextConditional(
				"<varProduktvariante" + varWeg + "Start>",
				"<varProduktvariante" + varWeg + "Ende>",
				weg.isHideVarianteInReport());

            // Everything from here on is written only for implemented paths.
            if (!weg.isUmsetzung())
            {
                return;
            }

			setTxCTextIfExists("<varBezeichnung" + varWeg + ">",
				weg.getProduktDruckName());

            hideTxCTextConditional("<varProduktvariante" + varWeg + "Start>", "<varProduktvariante" + varWeg + "Ende>", weg.isHideVarianteInReport());
            setTxCTextIfExists("<varProdukt" + varWeg + ">", weg.getProdukt());
            setTxCTextIfExists("<varProduktVariante" + varWeg + ">", weg.getProduktVarianteText());

			// Riester values are annual and are divided by 12 for the "/12" placeholders. Example:
			// gross contribution 2100 gives 175. The placeholders without "/12" below get the
			// annual amount.
			setTxCTextIfExists(
				"<var" + varWeg + "BruttoBeitrag" + vipaText
					+ "/12>",
				FormatJN.EUROWert(riesterWeg
					.getBruttoBeitrag(vipa) / 12));

			setTxCTextIfExists(
				"<var" + varWeg + "Zulagen" + vipaText + "/12>",
				FormatJN.EUROWert(riesterWeg.getZulage(vipa) / 12));

			setTxCTextIfExists(
				"<var" + varWeg + "EigenBeitrag" + vipaText + "/12>",
				FormatJN.EUROWert(riesterWeg.getEigenbeitrag(vipa)
					/ 12));

			setTxCTextIfExists("<var" + varWeg + "Steuerersparnis"
				+ vipaText + "/12>",
				FormatJN.EUROWert(riesterWeg.getSteuerErsparnis(vipa)
					/ 12));

			setTxCTextIfExists(
				"<var" + varWeg + "BruttoBeitrag" + vipaText + ">",
				FormatJN.EUROWert(riesterWeg
					.getBruttoBeitrag(vipa)));

			setTxCTextIfExists(
				"<var" + varWeg + "Zulagen" + vipaText + ">",
				FormatJN.EUROWert(riesterWeg.getZulage(vipa)));
			setTxCTextIfExists("<var" + varWeg + "EigenBeitrag"
				+ vipaText + ">",
				FormatJN.EUROWert(riesterWeg.getEigenbeitrag(vipa)));
			setTxCTextIfExists("<var" + varWeg + "Steuerersparnis"
				+ vipaText + ">",
				FormatJN.EUROWert(riesterWeg.getSteuerErsparnis(vipa)));
			setTxCTextIfExists("<var" + varWeg + "NettoBeitrag"
				+ vipaText + ">",
				FormatJN.EUROWert(riesterWeg.getNettoBeitrag(vipa)));

			setTxCTextIfExists(
				"<var" + varWeg + "NettoBeitrag" + vipaText
					+ "/12>",
				FormatJN.EUROWert(riesterWeg.getNettoBeitrag(vipa)
					/ 12));

			// The total capital uses a placeholder shared by VI and PA, with the suffix _{Gesamt}.
			setTxCTextIfExists(
				"<varKapitalwertRentenbeginnRiesterRente_{Gesamt}>",
				FormatJN.EUROWert(weg.getAngespartesKapital()));

			// First-year pension figures (gross, tax, health insurance, net) are annual and are
			// divided by 12 for the monthly placeholders.
			setTxCTextIfExists(
				"<var" + varWeg + "Bruttorente" + vipaText + "/12>",
				FormatJN.EUROWert(riesterWeg
					.getRenteBruttoErstesJahr(vipa) / 12));

			setTxCTextIfExists(
				"<var" + varWeg + "Steuerbelastung" + vipaText
					+ "/12>",
				FormatJN.EUROWert(riesterWeg
					.getRenteSteuerbelastungErstesJahr(vipa) / 12));

			setTxCTextIfExists(
				"<var" + varWeg + "KVBeitrag" + vipaText + "/12>",
				FormatJN.EUROWert(riesterWeg
					.getRenteKVBeitragErstesJahr(vipa) / 12));

			setTxCTextIfExists(
				"<var" + varWeg + "Nettorente" + vipaText + "/12>",
				FormatJN.EUROWert(riesterWeg
					.getRenteNettoErstesJahr(vipa) / 12));

			setTxCTextIfExists("<varZins" + varWeg + ">",
				FormatJN.ProzentWert(riesterWeg.getZinsAnsparphase()));

			setTxCTextIfExists("<varProduktvariante" + varWeg + ">",
				riesterWeg.getProduktVarianteText());

			// Capital value at pension start for the given person only.
			setTxCTextIfExists(
				"<varKapitalwertRentenbeginnRiesterRente"
					+ vipaText + ">",
				FormatJN.EUROWert(riesterWeg.getKapitalWert(vipa)));

			setTxCTextIfExists(
				"<varKapitalwertRentenbeginnRiesterRente_{Gesamt}>",
				FormatJN.EUROWert(riesterWeg.getAngespartesKapital()));

			setTxCTextIfExists(
				"<varSteigerung" + varWeg + vipaText + ">",
				FormatJN.ProzentWert(weg
					.getRentensteigerung(vipa)));

            // The child-allowance block depends only on whether the customer has children, not on
            // vipa.
            hideTxCTextConditional("<varHatKinderzulageStart>", "<varHatKinderzulageEnde>", !getKunde().isHatKinder());

            // "Interessent" if VI receives the child allowance, otherwise "Partner".
            setTxCTextConditional("<varInteressentEhepartner>", riesterWeg.isViHatKinderzulage(), "Interessent", "Partner");
            setTxCTextIfExists("<varVarianteRiester" + vipaText + ">", EnumTextPairProvider.getEnumTextPair(riesterWeg.getRiesterauswahl(vipa)).getText());

			// STEUEROPTIMIERT and ZULAGENOPTIMIERT get their own adjective. Any other choice,
			// KEINE included, gets "individuellen".
			switch (riesterWeg.getRiesterauswahl(vipa))
			{
				case Riesterauswahl.STEUEROPTIMIERT:
					setTxCTextIfExists(
						"<varRiesterBeitragsvariante"
							+ vipaText + ">",
						"steueroptimierten");
					break;
				case Riesterauswahl.ZULAGENOPTIMIERT:
					setTxCTextIfExists(
						"<varRiesterBeitragsvariante"
							+ vipaText + ">",
						"zulagenoptimierten");
					break;
				default:
					setTxCTextIfExists(
						"<varRiesterBeitragsvariante"
							+ vipaText + ">",
						"individuellen");
					break;
			}

            // Four fixed legend entries. There is no employer entry, so setData below gets 0 and
            // false for the employer share.
            var legendeTexte = new ListJN<string>();
            legendeTexte.add("Nettobeiträge");
            legendeTexte.add("Erträge");
            legendeTexte.add("Steuerersparnis");
            legendeTexte.add("Zulagen");

            // The marker uses the short person code without braces, e.g.
            // "<varErtraegeRiesterPAGroesserNullStart>". The interest comes from the parameterless
            // getZinsen, not per person.
            hideTxCTextConditional("<varErtraege" + varWeg + vipaKurz + "GroesserNullStart>", "<varErtraege" + varWeg + vipaKurz + "GroesserNullEnde>", weg.getZinsen() < 0);
            if (weg.getZinsen() >= 0)
            {
                var chart = new PieChart3DAngespartesKapital
                {
                    Width = 580,
                    Height = 225
                };

                // The chart shares are per person; the fourth share is the path's other subsidy
                // for vipa.
                chart.setData(weg.getNettoBeitraegeProzent(vipa), weg.getZinsenProzent(vipa), weg.getSteuerErsparnisProzent(vipa), weg.getSonstigeFoerderung(vipa), legendeTexte, 0,
                    false, true);
                chart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);

                if (chart.Visible)
                {
                    // The image placeholder ends in "_VI" or "_PA".
                    setTxCGrafikIfExists("<IMAGE_AngespartesKapitalRiesterRente_" + vipaKurz + ">",
                        ImageUtil.ImageToByteArray(chart.Image, System.Drawing.Imaging.ImageFormat.Jpeg));
                }
                else
                {
                    // An invisible chart still writes the placeholder, with an empty byte array.
                    setTxCGrafikIfExists("<IMAGE_AngespartesKapitalRiesterRente_" + vipaKurz + ">", new byte[0]);
                }
            }
        }


        /// <summary> Setzt die Variablen zur Sozialversicherungsersparnis eines BAV-Versorgungswegs </summary>
		private void setBAVSozialversicherung(string varWeg,
											  VersorgungswegRente weg,
											  VIPA vipa)
        {
            // Suffix per person: VI gets none, PA gets "_{PA}", VIPA gets "_{Gesamt}".
            var vipaText = string.Empty;
            if (vipa == VIPA.PA)
            {
                vipaText = "_{PA}";
            }
            if (vipa == VIPA.VIPA)
            {
                vipaText = "_{Gesamt}";
            }

            // Only the first saving-phase entry (index 0) is used. Its annual social-insurance
            // saving is divided by 12. Example: 1200 gives 100.
            if (weg.getVersorgungsweg().getVersorgung(vipa).getAnsparphase().size() > 0)
            {
                setTxCTextIfExists(
					"<var" + varWeg + "Sozialversicherungsersparnis"
						+ vipaText + "/12>",
					FormatJN.EUROWert(weg.getVersorgungsweg()
						.getVersorgung(vipa).getAnsparphase().get(0)
						.getSozialversicherungsersparnis() / 12));

                setTxCTextIfExists(
					"<var" + varWeg
						+ "SozialversicherungsersparnisVersicherungsbeginn"
						+ vipaText + "/12>",
					FormatJN.EUROWert(weg.getVersorgungsweg()
						.getVersorgung(vipa).getAnsparphase().get(0)
						.getSozialversicherungsersparnis() / 12));
            }
            else
            {
                // With an empty saving phase, both placeholders get a formatted 0.
                setTxCTextIfExists(
					"<var" + varWeg + "Sozialversicherungsersparnis"
						+ vipaText + "/12>",
					FormatJN.EUROWert(0));

                setTxCTextIfExists(
					"<var" + varWeg
						+ "SozialversicherungsersparnisVersicherungsbeginn"
						+ vipaText + "/12>",
					FormatJN.EUROWert(0));
            }
        }


        /// <summary> Setzt die Variablen und die Grafik zum Steuerersparnis-Effekt </summary>
		private void setSteuerErsparnisEffekt()
        {
            // The tax-saving output comes from a service built from the customer. All figures and
            // the bar chart below read this one output.
            IInputSteuerersparnis input = new InputSteuerersparnis(getKunde());
            var service = new SteuerersparnisService(input);
            var output = service.getOutputSteuerersparnis();
            // The total decides below whether the block is flagged and whether the amounts are
            // written.
            decimal ersparnisGesamt = output.getSteuerersparnisAlterseinkuenftegesetzGesamt();

            // The cohort tax rate is read from the core parameters of the calculation year, for
            // the year of VI's pension start.
            setTxCTextIfExists(
				"<varKohortensteuersatzRentenBeginnjahr>",
				FormatJN
					.ProzentWert(KernparameterST
						.getKernparameter(
							AppContextProvider
								.getApplicationContext()
								.getBerechnungsdatum().getYear()).getKohortensteuerSatz(
							getKunde()
								.getGrunddatenOutputs()
								.getRentenbeginnDatum(
									VIPA.VI).getYear())));

            // The flag is true when the total tax saving is 0 or negative.
            hideTxCTextConditional("<varGRVErsparnisStart>", "<varGRVErsparnisEnde>", ersparnisGesamt <= 0m);

			// The flag is true when the net-cost calculation is set to FIXIERT.
			hideTxCTextConditional(
				"<varAlternativeBeitragDynamischStart>",
				"<varAlternativeBeitragDynamischEnde>",
				getKunde()
					.getBerechnungsparameter()
					.getNettoaufwand()
					.getNettoaufwandBerechnung() == NettoaufwandBerechnung.FIXIERT);

            // Amounts are written only for a positive total. Otherwise these placeholders are not
            // set here.
            if (ersparnisGesamt > 0)
            {
				setTxCTextIfExists("<varGRVErspGesamt>",
					FormatJN.EUROWert(ersparnisGesamt));

				// The average is annual and is divided by 12. Example: an average of 2400 gives
				// 200 per month.
				setTxCTextIfExists(
					"<varGRVErspProMonatDurchschnitt>",
					FormatJN.EUROWert(output
						.getSteuerersparnisAlterseinkuenftegesetzSchnitt() / 12));
            }

            // The bar chart of per-year tax savings plus their average is exported at 600×300
            // whatever the sign of the total.
            setTxCGrafikIfExists("<IMAGE_STEUERERSPARNISEFFEKT>",
                TeeChartUtil.exportChart(ChartFactory
					.createBarChartErsparnisGRV(
						output
							.getSteuerersparnisAlterseinkuenftegesetz(),
						output
							.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
						true), 600, 300));
        }
    }
}
