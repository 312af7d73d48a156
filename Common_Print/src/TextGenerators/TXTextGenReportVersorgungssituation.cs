/*
 * Builds the Versorgungssituation report by filling a Word template with column texts for several
 * tables and by showing or hiding template sections. ErsetzeTextvariablen first runs the base
 * replacement. For each section it then computes a hide flag, which is true unless the selected
 * item's name matches that section, and calls the matching generator. Every generator runs
 * whatever the flag says, so the selection changes only which block is visible, not which values
 * are written. Each generator fetches rows from the customer's scenario tables, builds one
 * newline-joined string per column and writes it under a placeholder key. faktor is passed to most
 * table queries and at the end decides the Monat/Jahr wording.
 */
using System;
using System.Text;
using Common_Base.Config;
using Common_Base.Types.Finance;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Common_Print.TextGenerators
{

    public class TXTextGenReportVersorgungssituation : TXTextGenReportBasis
    {
        /// <summary>
        /// Item chosen by the caller. Only its getName() is read, compared against fixed names such
        /// as "NETTOVERSORGUNG_ALTER" to decide which section block stays visible.
        /// </summary>
        private readonly AuswertungDataObjekt selectedItem;
        /// <summary>
        /// Supplied by the caller. Its only use is the null check in ErsetzeTextvariablen that
        /// decides whether the Versorgungsluecke im Alter table is generated; the rows themselves
        /// are fetched again from the scenario tables.
        /// </summary>
        private readonly IListJN<VersorgungsLueckeImAlter> versorgungsLuecke;
        /// <summary>
        /// Fetched once in the constructor from the scenario tables.
        /// generateVersorgungslueckeNachUmsetzung iterates this stored list instead of querying
        /// again, so later changes to the scenario are not seen by it.
        /// </summary>
        private readonly IListJN<VersorgungsLueckeNachUmsetzung> versorgungsLueckeNachUmsetzung;

        /// <summary>
        /// Handed to the table queries and compared with 12 for the Monat/Jahr text. The
        /// initializer value is always overwritten by the constructor argument.
        /// </summary>
        private readonly int faktor = 12;

        public TXTextGenReportVersorgungssituation(AuswertungDataObjekt selectedItem, int faktor,
            IListJN<VersorgungsLueckeImAlter> versorgungsluecke)
        {
            this.selectedItem = selectedItem;
            this.faktor = faktor;
            this.versorgungsLuecke = versorgungsluecke;
            // Dereferences getKunde() and its scenario during construction, so the customer must
            // already be available when this object is created. If the table query returns null,
            // the nach-Umsetzung section is skipped later by the null guard.
            versorgungsLueckeNachUmsetzung = getKunde().getSzenario().getTabellen().getTabelleVersorgungsLueckeNachUmsetzung();
        }

        /// <summary>
        /// The template file name is appended directly to the configured common template directory
        /// with no separator inserted, so that configured path must already end with one.
        /// </summary>
        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() +
                   "ReportvorlageCommonVersorgungssituation.doc";
        }

        protected override void ErsetzeTextvariablen()
        {
            // Base replacements run before the report-specific sections below.
            base.ErsetzeTextvariablen();

            // hide is true for every selection except NETTOVERSORGUNG_ALTER. The table below is
            // still generated in both cases; only the marked block's visibility changes.
            var hide = selectedItem.getName() != "NETTOVERSORGUNG_ALTER";
            hideTxCTextConditional("<varNettoversorgungImAlterAnzeigeStart>", "<varNettoversorgungImAlterAnzeigeEnde>", hide);
            generateNettoVersorgungImAlter();

            // The same pattern repeats for each section: one name comparison, one start/end marker
            // pair, then the generator.
            hide = selectedItem.getName() != "VERSORGUNGSLUECKE_ALTER";
            hideTxCTextConditional("<varVersorgungslueckeImAlterAnzeigeStart>",
                "<varVersorgungslueckeImAlterAnzeigeEnde>", hide);
            // The guard tests the list passed to the constructor, but
            // generateVersorgungslueckeImAlter fetches its own rows from the scenario tables.
            if (versorgungsLuecke != null)
            {
                generateVersorgungslueckeImAlter();
            }

            hide = selectedItem.getName() != "KRANKENPFLEGEVERSICHERUNG";
            hideTxCTextConditional("<varKrankenPflegeversicherungAnzeigeStart>", "<varKrankenPflegeversicherungAnzeigeEnde>",
                hide);
            generateKrankenVersicherung();

            // Exactly one of the two VI blocks ends up hidden. With GESETZLICH status hide is
            // false, so the Privat block receives !hide = true and is hidden; any other status
            // hides the Gesetzlich block instead.
            hide = !(getKunde().getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung() ==
                     Krankenversicherung.GESETZLICH);
            hideTxCTextConditional("<varStatusKrankenversicherungVIGesetzlichStart>", "<varStatusKrankenversicherungVIGesetzlichEnde>", hide);
            hideTxCTextConditional("<varStatusKrankenversicherungVIPrivatStart>", "<varStatusKrankenversicherungVIPrivatEnde>", !hide);

            // For a married customer the spouse's status picks one PA block in the same way.
            // Otherwise both PA blocks are hidden, matching generateKrankenVersicherung, which
            // writes no PA values for an unmarried customer.
            if (getKunde().isVerheiratet())
            {
                hide = !(getKunde().getEhegatte().getSozialversicherungsdaten().getStatusKrankenversicherung() ==
                         Krankenversicherung.GESETZLICH);
                hideTxCTextConditional("<varStatusKrankenversicherungPAGesetzlichStart>", "<varStatusKrankenversicherungPAGesetzlichEnde>", hide);
                hideTxCTextConditional("<varStatusKrankenversicherungPAPrivatStart>", "<varStatusKrankenversicherungPAPrivatEnde>", !hide);
            }
            else
            {
                hideTxCTextConditional("<varStatusKrankenversicherungPAGesetzlichStart>", "<varStatusKrankenversicherungPAGesetzlichEnde>", true);
                hideTxCTextConditional("<varStatusKrankenversicherungPAPrivatStart>", "<varStatusKrankenversicherungPAPrivatEnde>", true);
            }

            // The Einkommen and Steuerlast sections below both write
            // <varTabZuVersteuerndesEinkommen_{Gesamt}>, so their call order decides which write
            // comes last.
            hide = selectedItem.getName() != "ZU_VERSTEUERNDES_EINKOMMEN";
            hideTxCTextConditional("<varErmittlungZuVersteuerndesEinkommenAnzeigeStart>",
                "<varErmittlungZuVersteuerndesEinkommenAnzeigeEnde>", hide);
            generateZuVersteuerndesEinkommen();

            hide = selectedItem.getName() != "STEUERLAST_ALTER";
            hideTxCTextConditional("<varSteuerlastImAlterAnzeigeStart>", "<varSteuerlastImAlterAnzeigeEnde>", hide);
            generateSteuerlastImAlter();

            hide = selectedItem.getName() != "VERSORGUNGSLUECKE_NACHUMSETZUNG";
            hideTxCTextConditional("<varVersorgungslueckeNachUmsetzungStart>", "<varVersorgungslueckeNachUmsetzungEnde>", hide);
            // This is null when the scenario table query returned null at construction; in that
            // case this class leaves the section's placeholders untouched.
            if (versorgungsLueckeNachUmsetzung != null)
            {
                generateVersorgungslueckeNachUmsetzung();
            }

            // This runs last and selects one of the two words "Monat" and "Jahr" depending on
            // whether faktor equals 12; any other faktor gives the other word.
            setTxCTextConditional("<varJahrMonat>", faktor == 12, "Monat", "Jahr");
        }

        #region Nettoversorgung im Alter
        /// <summary>
        /// Every value is prefixed with Environment.NewLine, so each column string starts with a
        /// line break and has one line per row. With newline N, rows 2030 and 2031 give
        /// "N2030N2031". An empty list yields empty strings, which are still passed on.
        /// </summary>
        private void generateNettoVersorgungImAlter()
        {
            var jahre = new StringBuilder();

            var bruttoversorgung = new StringBuilder();

            var steuerlast = new StringBuilder();
            
            var sozialversicherung = new StringBuilder();

            var nettoversorgung = new StringBuilder();

            var neueZeile = Environment.NewLine;

            // Each row appends exactly once to all five builders, so line k of every column
            // belongs to the same year.
            var list = getKunde().getSzenario().getTabellen().getTabelleVersorgungNettoImAlter(faktor);
            foreach (var item in list)
            {
                jahre.Append(neueZeile + item.getJahr());
                bruttoversorgung.Append(neueZeile + FormatJN.EUROWert(item.getBruttoversorgung()));
                steuerlast.Append(neueZeile + FormatJN.EUROWert(item.getSteuern()));
                sozialversicherung.Append(neueZeile + FormatJN.EUROWert(item.getKrankenpflegeVersicherung()));
                nettoversorgung.Append(neueZeile + FormatJN.EUROWert(item.getNettoVersorgung()));
            }

            // These keys carry suffixes such as _{VI} or _{Gesamt} and must match the template
            // placeholders literally. They are written even when the section is hidden.
            setTxCTextIfExists("<varTabJahrLeistungsphase_{VI}>", jahre.ToString());
            setTxCTextIfExists("<varTabSummeEinnahmen_{Gesamt}>", bruttoversorgung.ToString());
            setTxCTextIfExists("<varTabSozialversicherung_{Gesamt}>", sozialversicherung.ToString());
            setTxCTextIfExists("<varTabSteuern_{Gesamt}>", steuerlast.ToString());
            setTxCTextIfExists("<varTabSummeNettoeinnahmen_{Gesamt}>", nettoversorgung.ToString());
        }
        #endregion

        #region Versorgungsluecke im Alter
        /// <summary>
        /// Same column-building pattern as the other generators, with rentenbedarf, Deckung, Luecke
        /// and Ueberversorgung per year.
        /// </summary>
        private void generateVersorgungslueckeImAlter()
        {
            var jahre = new StringBuilder();

            var rentenbedarf = new StringBuilder();

            var altersdeckung = new StringBuilder();

            var versorgungsluecke = new StringBuilder();

            var ueberversorgung = new StringBuilder();

            var neueZeile = Environment.NewLine;

            // Unlike the other generators, this query uses a fixed 12 rather than faktor, so these
            // amounts do not follow the faktor given to the constructor.
            var list = getKunde().getSzenario().getTabellen().getTabelleVersorgungsLueckeImAlter(12);
            foreach (var item in list)
            {
                jahre.Append(neueZeile + item.getJahr());
                rentenbedarf.Append(neueZeile + FormatJN.EUROWert(item.getRentenbedarf()));
                altersdeckung.Append(neueZeile + FormatJN.EUROWert(item.getAltersDeckungBestehendeVersorgung()));
                versorgungsluecke.Append(neueZeile + FormatJN.EUROWert(item.getAltersVersorgungsluecke()));
                ueberversorgung.Append(neueZeile +
                                       FormatJN.EUROWert(item.getAltersUeberversorgungBestehendeVersorgung()));
            }

            // "<varTabJahr>" is also written by the Krankenversicherung, Einkommen and Steuerlast
            // generators, which ErsetzeTextvariablen calls after this one, so several tables share
            // this year key.
            setTxCTextIfExists("<varTabJahr>", jahre.ToString());
            setTxCTextIfExists("<varTabRentenbedarf_{Gesamt}/12>", rentenbedarf.ToString());
            setTxCTextIfExists("<varTabAltersDeckungBestehendeVersorgungJahrI_{VI}>", altersdeckung.ToString());
            setTxCTextIfExists("<varTabAltersUeberversorgungBestehendeVersorgungJahrI_{VI}>", ueberversorgung.ToString());
            setTxCTextIfExists("<varTabAltersVersorgungslueckeJahrI_{VI}>", versorgungsluecke.ToString());
        }
        #endregion

        #region KrankenPflegeversicherung
        /// <summary>
        /// Picks the gesetzlich or private table for the applicant, then repeats the choice for the
        /// spouse only if the customer is married. The same GESETZLICH test drives block visibility
        /// in ErsetzeTextvariablen, so the generated columns match the block that stays visible.
        /// </summary>
        private void generateKrankenVersicherung()
        {
            //Antragssteller
            var gesetzlich = getKunde().getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung() ==
                             Krankenversicherung.GESETZLICH;
            if (gesetzlich)
            {
                generateGesetzlicheKrankenVersicherung(VIPA.VI);
            }
            else
            {
                generatePrivateKrankenVersicherung(VIPA.VI);
            }

            //Ehepartner
            if (!getKunde().isVerheiratet()) return;

            gesetzlich = getKunde().getEhegatte().getSozialversicherungsdaten().getStatusKrankenversicherung() ==
                         Krankenversicherung.GESETZLICH;
            if (gesetzlich)
            {
                generateGesetzlicheKrankenVersicherung(VIPA.PA);
            }
            else
            {
                generatePrivateKrankenVersicherung(VIPA.PA);
            }
        }

        /// <summary>
        /// Builds the year column plus six amount columns from the statutory table for one person.
        /// Only &lt;varTabJahr&gt; carries no suffix, so for a married customer the PA run writes
        /// that key after the VI run.
        /// </summary>
        private void generateGesetzlicheKrankenVersicherung(VIPA vipa)
        {
            var jahre = new StringBuilder();

            var rentenversicherung = new StringBuilder();

            var alterskasse = new StringBuilder();

            var versorgungsbezuege = new StringBuilder();

            var sonstigebezuege = new StringBuilder();

            var beitragsbemessung = new StringBuilder();

            var beitrag = new StringBuilder();

            // Rows are requested per person and with faktor, so the applicant and the spouse each
            // get their own row list.
            var list = getKunde().getSzenario().getTabellen().getTabelleKrankenPflegeVersicherungGesetzlich(vipa, faktor);

            var neueZeile = Environment.NewLine;

            // VIPA.VI maps to "VI" and any other value to "PA". The applicant's and spouse's
            // columns therefore land under separate keys, e.g. <varTabAlterskasse_{VI}> versus
            // <varTabAlterskasse_{PA}>.
            var suffix = "PA";
            if (vipa == VIPA.VI)
            {
                suffix = "VI";
            }

            foreach (var item in list)
            {
                jahre.Append(neueZeile + item.getJahr());
                rentenversicherung.Append(neueZeile + FormatJN.EUROWert(item.getGesetzlicheAltersRente()));
                alterskasse.Append(neueZeile + FormatJN.EUROWert(item.getLandwirtschaftlicheAlterkasse()));
                versorgungsbezuege.Append(neueZeile + FormatJN.EUROWert(item.getSozialversicherungsVersorgungsbezuege()));
                beitragsbemessung.Append(neueZeile + FormatJN.EUROWert(item.getBeitragsbemessungsgrenzeKrankenversicherung()));
                beitrag.Append(neueZeile + FormatJN.EUROWert(item.getBeitragKrankenPflegeVersicherung()));
                sonstigebezuege.Append(neueZeile + FormatJN.EUROWert(item.getSonstigeBezuege()));
            }

            setTxCTextIfExists("<varTabJahr>", jahre.ToString());
            setTxCTextIfExists("<varTabGesetzlicheAltersrente_{" + suffix + "}>", rentenversicherung.ToString());
            setTxCTextIfExists("<varTabAlterskasse_{" + suffix + "}>", alterskasse.ToString());
            setTxCTextIfExists("<varTabSozialversicherungsVersorgungsbezuege_{" + suffix + "}>",
                versorgungsbezuege.ToString());
            setTxCTextIfExists("<varTabSonstigeBezuege_{" + suffix + "}>", sonstigebezuege.ToString());
            setTxCTextIfExists("<varTabBeitragsbemessungsgrenzeKrankenversicherung_{" + suffix + "}>",
                beitragsbemessung.ToString());
            setTxCTextIfExists("<varTabBeitragKrankenPflegeVersicherung_{" + suffix + "}>", beitrag.ToString());
        }

        /// <summary>
        /// Private variant with year, Beitrag, Zuschuss and total contribution per row. The total
        /// goes to the same &lt;varTabBeitragKrankenPflegeVersicherung_{suffix}&gt; key that the
        /// statutory variant uses, so the template has one contribution placeholder per person
        /// whatever the insurance status.
        /// </summary>
        private void generatePrivateKrankenVersicherung(VIPA vipa)
        {
            var jahre = new StringBuilder();

            var beitrag = new StringBuilder();

            var zuschuss = new StringBuilder();

            var gesamt = new StringBuilder();

            // Same VIPA-to-suffix mapping as the statutory variant: VI gives "VI", every other
            // value "PA".
            var list = getKunde().getSzenario().getTabellen().getTabelleKrankenPflegeVersicherungPrivat(vipa, faktor);

            var neueZeile = Environment.NewLine;

            var suffix = "PA";
            if (vipa == VIPA.VI)
            {
                suffix = "VI";
            }

            foreach (var item in list)
            {
                jahre.Append(neueZeile + item.getJahr());
                beitrag.Append(neueZeile + FormatJN.EUROWert(item.getBeitragPrivateKrankenPflegeVersicherung()));
                zuschuss.Append(neueZeile +
                                FormatJN.EUROWert(item.getZuschussPrivateKrankenPflegeRentenversicherungstraeger()));
                gesamt.Append(neueZeile + FormatJN.EUROWert(item.getBeitragKrankenPflegeVersicherung()));
            }

            setTxCTextIfExists("<varTabJahr>", jahre.ToString());
            setTxCTextIfExists("<varTabBeitragPrivateKrankenPflegeVersicherung_{" + suffix + "}>", beitrag.ToString());
            setTxCTextIfExists("<varTabZuschussPrivateKrankenPflegeRentenversicherungstraeger_{" + suffix + "}>",
                zuschuss.ToString());
            setTxCTextIfExists("<varTabBeitragKrankenPflegeVersicherung_{" + suffix + "}>", gesamt.ToString());
        }
        #endregion

        #region Zu versteuerndes Einkommen
        /// <summary>
        /// Rows come from the Einkommen table with faktor. Each row adds one line to all six
        /// builders, keeping the columns aligned by year.
        /// </summary>
        private void generateZuVersteuerndesEinkommen()
        {
            var jahre = new StringBuilder();

            var summeEinkuenfte = new StringBuilder();

            var altersentlastung = new StringBuilder();

            var vorsorgeaufwendungen = new StringBuilder();

            var sonderausgaben = new StringBuilder();

            var zuVersteuern = new StringBuilder();

            var list = getKunde().getSzenario().getTabellen().getTabelleErmittlungZuVersteuerndesEinkommen(faktor);

            var neueZeile = Environment.NewLine;

            foreach (var item in list)
            {
                jahre.Append(neueZeile + item.getJahr());
                summeEinkuenfte.Append(neueZeile + FormatJN.EUROWert(item.getSummeEinkuenfte()));
                altersentlastung.Append(neueZeile + FormatJN.EUROWert(item.getAltersentlastungsbetrag()));
                vorsorgeaufwendungen.Append(neueZeile + FormatJN.EUROWert(item.getVorsorgeaufwendungen()));
                sonderausgaben.Append(neueZeile + FormatJN.EUROWert(item.getSonderausgabenOhneVorsorgeaufwendungen()));
                zuVersteuern.Append(neueZeile + FormatJN.EUROWert(item.getZuVersteuerndesEinkommen()));
            }

            setTxCTextIfExists("<varTabJahr>", jahre.ToString());
            setTxCTextIfExists("<varTabSummeEinkuenfte_{Gesamt}>", summeEinkuenfte.ToString());
            // This key carries _{Gesamt} twice and must match the template placeholder exactly for
            // the value to be placed.
            setTxCTextIfExists("<varTabAltersentlastungsbetrag_{Gesamt}_{Gesamt}>", altersentlastung.ToString());
            setTxCTextIfExists("<varTabVorsorgeaufwendungen_{Gesamt}>", vorsorgeaufwendungen.ToString());
            setTxCTextIfExists("<varTabSonderausgabenOhneVorsorgeaufwendungen_{Gesamt}>", sonderausgaben.ToString());
            setTxCTextIfExists("<varTabZuVersteuerndesEinkommen_{Gesamt}>", zuVersteuern.ToString());
        }
        #endregion

        #region Steuerlast im Alter
        /// <summary>
        /// Same per-row pattern for the tax table. Its zu versteuerndes Einkommen column uses the
        /// same key as generateZuVersteuerndesEinkommen, which ErsetzeTextvariablen calls just
        /// before this method.
        /// </summary>
        private void generateSteuerlastImAlter()
        {
            var jahre = new StringBuilder();

            var zuVersteuern = new StringBuilder();

            var einkommensteuer = new StringBuilder();

            var kirchensteuer = new StringBuilder();

            var solidaritaetszuschlag = new StringBuilder();

            var list = getKunde().getSzenario().getTabellen().getTabelleSteuerlastImAlter(faktor);

            var neueZeile = Environment.NewLine;

            foreach (var item in list)
            {
                jahre.Append(neueZeile + item.getJahr());
                zuVersteuern.Append(neueZeile + FormatJN.EUROWert(item.getZuVersteuerndesEinkommen()));
                einkommensteuer.Append(neueZeile + FormatJN.EUROWert(item.getEinkommensteuer()));
                kirchensteuer.Append(neueZeile + FormatJN.EUROWert(item.getKirchensteuer()));
                solidaritaetszuschlag.Append(neueZeile + FormatJN.EUROWert(item.getSolidaritaetszuschlag()));
            }

            setTxCTextIfExists("<varTabJahr>", jahre.ToString());
            setTxCTextIfExists("<varTabZuVersteuerndesEinkommen_{Gesamt}>", zuVersteuern.ToString());
            setTxCTextIfExists("<varTabEinkommensteuer_{Gesamt}>", einkommensteuer.ToString());
            setTxCTextIfExists("<varTabKirchensteuer_{Gesamt}> ", kirchensteuer.ToString());
            setTxCTextIfExists("<varTabSolidaritaetszuschlag_{Gesamt}>", solidaritaetszuschlag.ToString());
        }
        #endregion

        #region Versorgungsluecke nach Umsetzung
        /// <summary>
        /// Walks the list stored at construction by index. Each column calls get(i) for the same i,
        /// so line i of all nine strings refers to the same element.
        /// </summary>
        private void generateVersorgungslueckeNachUmsetzung()
        {
            var jahre = new StringBuilder();

            var rentenbedarfNachUmsetzung = new StringBuilder();

            var altersdeckungBestVers = new StringBuilder();

            var altersueberversorgungBestVers = new StringBuilder();

            var altersdeckungRentenprodukte = new StringBuilder();

            var altersueberversorgungRentenprodukte = new StringBuilder();

            var altersdeckungKapitalprodukte = new StringBuilder();

            var altersueberversorgungKapitalprodukte = new StringBuilder();

            var altersversorgungsluecke = new StringBuilder();

            var neueZeile = Environment.NewLine;

            for (var i = 0; i < versorgungsLueckeNachUmsetzung.size(); ++i)
            {
                jahre.Append(neueZeile + versorgungsLueckeNachUmsetzung.get(i).getJahr());
                rentenbedarfNachUmsetzung.Append(neueZeile +
                                                 FormatJN.EUROWert(versorgungsLueckeNachUmsetzung.get(i).getRentenbedarf()));
                altersdeckungBestVers.Append(neueZeile +
                                             FormatJN.EUROWert(versorgungsLueckeNachUmsetzung.get(i).getAltersDeckungBestehendeVersorgung()));
                altersueberversorgungBestVers.Append(neueZeile +
                                                     FormatJN.EUROWert(versorgungsLueckeNachUmsetzung.get(i).
                                                         getAltersUeberversorgungBestehendeVersorgung()));
                altersdeckungRentenprodukte.Append(neueZeile +
                                                   FormatJN.EUROWert(versorgungsLueckeNachUmsetzung.get(i).getAltersDeckungRentenprodukte()));
                altersueberversorgungRentenprodukte.Append(neueZeile +
                                                           FormatJN.EUROWert(versorgungsLueckeNachUmsetzung.get(i).getAltersUeberversorgungRentenprodukte()));
                altersdeckungKapitalprodukte.Append(neueZeile +
                                                    FormatJN.EUROWert(versorgungsLueckeNachUmsetzung.get(i).
                                                        getAltersDeckungKapitalprodukte()));
                altersueberversorgungKapitalprodukte.Append(neueZeile +
                                                            FormatJN.EUROWert(versorgungsLueckeNachUmsetzung.get(i).
                                                                getAltersUeberversorgungKapitalprodukte()));
                altersversorgungsluecke.Append(neueZeile +
                                               FormatJN.EUROWert(versorgungsLueckeNachUmsetzung.get(i).getVersorgungsluecke()));
            }

            // Years go to <varTabJahrNachUmsetzung>, separate from the shared <varTabJahr>, so
            // this table keeps its own year column. The amount keys end in /12 and must match the
            // template literally.
            setTxCTextIfExists("<varTabJahrNachUmsetzung>", jahre.ToString());
            setTxCTextIfExists("<varTabRentenbedarf_NachUmsetzung{Gesamt}/12>", rentenbedarfNachUmsetzung.ToString());
            setTxCTextIfExists("<varTabAltersDeckungBestehendeVersorgungJahrI_{VI}/12>", altersdeckungBestVers.ToString());
            setTxCTextIfExists("<varTabAltersUeberversorgungBestehendeVersorgungJahrI_{VI}/12>", altersueberversorgungBestVers.ToString());
            setTxCTextIfExists("<varTabAltersDeckungRentenprodukteJahrI_{VI}/12>", altersdeckungRentenprodukte.ToString());
            setTxCTextIfExists("<varTabAltersUeberversorgungRentenprodukteJahrI_{VI}/12>",
                altersueberversorgungRentenprodukte.ToString());
            setTxCTextIfExists("<varTabAltersDeckungKapitalprodukteJahrI_{VI}/12>", altersdeckungKapitalprodukte.ToString());
            setTxCTextIfExists("<varTabAltersUeberversorgungKapitalprodukteJahrI_{VI}/12>",
                altersueberversorgungKapitalprodukte.ToString());
            setTxCTextIfExists("<varTabAltersVersorgungslueckeNachUmsetzungJahrI_{VI}/12>",
                altersversorgungsluecke.ToString());
        }
        #endregion
    }
}
