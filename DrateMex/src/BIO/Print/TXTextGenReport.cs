/*
 * Fills the report template for one client's scenario by writing text into named placeholders,
 * hiding blocks between start and end markers, and placing images and charts. ErsetzeTextvariablen
 * drives everything: it runs the base replacements, caches the scenario in a field, shows or hides
 * whole sections from the print settings, then calls one helper per report area in a fixed order.
 * The statutory pension result is computed once, and its amounts are handed to each product helper
 * that nets its gap against them. The product helpers pick arrow images from traffic-light lists
 * by a fixed product index and hide blocks when a rating is GRAU or a product is not taken up.
 * Section numbering and all charts and images are written last.
 */
using System;
using System.Diagnostics.CodeAnalysis;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using EvnoTo.BIO.Types.Enum;
using DrateMex.Util;
using Common_Base.Charting;
using Common_Base.Charting.PieChart3D;
using Common_Base.Enums;
using Common_Base.Print;
using Common_Base.Types.Chart.Enums;
using Common_Core.Util;
using Common_Print.TextGenerators;
using ZaldeNor.GRV.Input;
using ZaldeNor.GRV.Output;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Infragistics.Win.UltraWinChart;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace DrateMex.BIO.Print
{
    /// <summary>
    /// Fills the BIO report template from the client's scenario. The three pyramid images are
    /// supplied by the caller and embedded unchanged.
    /// </summary>
    public class TXTextGenReport : TXTextGenReportBasis
    {
        /// <summary>
        /// The three pyramid images are readonly and stay as the caller gave them until setGrafiken
        /// encodes each one as BMP. Nothing here checks them for null, but AddPyramidenImage calls
        /// Save on each, so each must be a real image by then.
        /// </summary>
        private readonly Image imagePyramideAbsicherungsbedarf;
        private readonly Image imagePyramideAbsicherungsluecke;
        private readonly Image imagePyramideNachUmsetzung;
        /// <summary>
        /// Null until ErsetzeTextvariablen assigns it. Every private set helper below reads this
        /// field, so none of them may run before that assignment.
        /// </summary>
        private BIOSzenario szenario;

        /// <summary>
        /// Only stores the caller's three images. It does not copy or check them, and none of them
        /// is used until setGrafiken runs.
        /// </summary>
        public TXTextGenReport(Image pyramideAbsicherungsbedarf, Image pyramideAbsicherungsluecke, Image pyramideNachUmsetzung)
        {
            imagePyramideAbsicherungsbedarf = pyramideAbsicherungsbedarf;
            imagePyramideAbsicherungsluecke = pyramideAbsicherungsluecke;
            imagePyramideNachUmsetzung = pyramideNachUmsetzung;
        }

        /// <summary>
        /// The template path is the configured common template folder with the file name appended
        /// by plain concatenation. No separator is inserted, so the configured folder value has to
        /// end with one for the path to point inside the folder.
        /// </summary>
        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonBIO.doc";
        }

        /// <summary>
        /// The override that fills the document. The order of steps matters: base replacements
        /// first, then the scenario field, then the section toggles, the statutory pension
        /// calculation, the product helpers, the overview, the numbering and finally the graphics.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            // The base class does its replacements before any report-specific placeholder is
            // touched, so the report-specific steps below always run on a document the base has
            // already processed.
            base.ErsetzeTextvariablen();

            // The scenario is cached here before any set* helper runs, because they all read the
            // field. Moving the helpers above this line would leave it null.
            szenario = (BIOSzenario)getKunde().getSzenario();

            // Each ticked print setting shows its section (false = do not hide); an unticked
            // setting hides it (true).
            if (PrintSettingsDetail.getPrintSetting(PrintSettings.getInstance().getPrintSettingsDetailListe(), "chkAuswertung"))
            {
                // The same print setting key, chkAuswertung, also decides in setTextNummer whether
                // this section gets a number. A visible section is therefore always numbered, and
                // a hidden one never takes a number.
                hideTxCTextConditional("<varAuswertungStart>", "<varAuswertungEnde>", false);
            }
            else
            {
                hideTxCTextConditional("<varAuswertungStart>", "<varAuswertungEnde>", true);
            }

            // chkUmsetzung controls the alternatives block here and the "Neue Absicherung" entry
            // in the contents, so both stay in step.
            if (PrintSettingsDetail.getPrintSetting(PrintSettings.getInstance().getPrintSettingsDetailListe(), "chkUmsetzung"))
            {
                hideTxCTextConditional("<varAbsicherungsalternativenStart>", "<varAbsicherungsalternativenEnde>", false);
            }
            else
            {
                hideTxCTextConditional("<varAbsicherungsalternativenStart>", "<varAbsicherungsalternativenEnde>", true);
            }

            // chkAbsicherungsbedarf is read both here and in setTextNummer. Ticking it shows the
            // need section and gives it the next free number.
            if (PrintSettingsDetail.getPrintSetting(PrintSettings.getInstance().getPrintSettingsDetailListe(), "chkAbsicherungsbedarf"))
            {
                hideTxCTextConditional("<varAbsicherungsbedarfStart>", "<varAbsicherungsbedarfEnde>", false);
            }
            else
            {
                hideTxCTextConditional("<varAbsicherungsbedarfStart>", "<varAbsicherungsbedarfEnde>", true);
            }

            // This shared block is hidden only when neither term life nor sick pay is taken up.
            // One of the two is enough to show it.
            hideTxCTextConditional("<varAnzeigeKTGRLSStart>", "<varAnzeigeKTGRLSEnde>", !szenario.getRLS().isUmsetzen() && !szenario.getUmsetzungKrankentagegeld().isUmsetzen());

            // These three helpers need no pension figures. They read only the client and the
            // cached scenario, so they can run before the statutory calculation below.
            setPersonendaten();
            setRisikoprofil();
            setLebenseinkommen();

            // The statutory pension calculation is done once, and its full and partial disability
            // pensions and partial BU amount are passed to every product that reduces its gap by
            // them.
            IInputGRV input = new InputGRV(getKunde(), VIPA.VI);
            // The calculation runs once here. Its getters are then called again for each helper
            // below rather than stored in locals, and the BU figure is divided by 12 only for the
            // one placeholder on the following lines.
            IOutputGRV output = new GRVService(input).getOutputGRV();

            // The work-capacity section receives only the full and partial reduced-earnings
            // pensions. The partial BU amount is not part of this helper and is used separately on
            // the next lines.
            setArbeitskraftabsicherung(output.getVolleErwerbsminderungsrente(), output.getTeilweiseErwerbsminderungsrente());
            // The BU pension is annual and is printed per month here.
            setTxCTextIfExists("<varRentenhoeheteilweiseBUCL_{VI}/12>", FormatJN.EUROWertLong(output.getRentenhoeheteilweiseBU() / 12));
            // SKV, BUS, GFV and RLS each take all three pension figures and EU takes two. The
            // accident, care and sick-pay helpers take none, because their gap getters are called
            // without pension arguments.
            setSKV(output.getVolleErwerbsminderungsrente(), output.getTeilweiseErwerbsminderungsrente(), output.getRentenhoeheteilweiseBU());
            setUnfall();
            setBUS(output.getVolleErwerbsminderungsrente(), output.getTeilweiseErwerbsminderungsrente(), output.getRentenhoeheteilweiseBU());
            setGFV(output.getVolleErwerbsminderungsrente(), output.getTeilweiseErwerbsminderungsrente(), output.getRentenhoeheteilweiseBU());
            setEU(output.getVolleErwerbsminderungsrente(), output.getTeilweiseErwerbsminderungsrente());
            setPFI();
            setKTG();
            setRLS(output.getVolleErwerbsminderungsrente(), output.getTeilweiseErwerbsminderungsrente(), output.getRentenhoeheteilweiseBU());
            // The overview runs after the product helpers but only reads scenario getters. Its
            // totals therefore do not depend on anything the earlier helpers wrote into the
            // document.
            setUebersichtArbeitskraft();
            // Numbering runs after every block has been shown or hidden. It writes only the
            // heading numbers and the contents text.
            setTextNummer();
            // Graphics come last. They use the three constructor images, the cached scenario, the
            // client and the colour print setting.
            setGrafiken();
        }

        /// <summary>
        /// Fills no values. It only decides which personal and health-insurance blocks stay
        /// visible, based on the job group and the health-insurance status.
        /// </summary>
        private void setPersonendaten()
        {
            // The employee block is hidden for self-employed, freelancers and managing directors.
            hideTxCTextConditional("<varBerufsgruppeANStart>", "<varBerufsgruppeANEnde>",
                getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.SELBSTAENDIGER
                || getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.FREIBERUFLER
                || getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.GESCHAEFTSFUEHRER);

            // The statutory and private health cover blocks are each hidden unless the status
            // matches exactly, so another status hides both.
            hideTxCTextConditional("<varKVgesSTART>", "<VARKVgesENDE>", !(getKunde().getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GESETZLICH));
            hideTxCTextConditional("<varKVprivatSTART>", "<varKVprivatENDE>", !(getKunde().getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.PRIVAT));
        }

        /// <summary>
        /// Fills the risk-profile answers. Yes/no answers become "ja" or "nein" through
        /// setTxCTextConditional, and enum answers are turned into display text through
        /// EnumTextPairProvider.
        /// </summary>
        private void setRisikoprofil()
        {
            // For pensioners and children (isRentnerKind true), the education and job block is
            // hidden and the four placeholders inside it are not filled at all.
            hideTxCTextConditional("<varVInichtRentnerKindStart>", "<varVInichtRentnerKindEnde>", szenario.isRentnerKind());

            if (!szenario.isRentnerKind())
            {
                // Education and desk-work share come from the BUS object as enum values and print
                // as their paired display text. The two job names are printed as stored.
                setTxCTextIfExists("<varBildungsBerufsabschluss>", EnumTextPairProvider.getEnumTextPair(szenario.getBUS().getEducation()).getText());
                setTxCTextIfExists("<varBerufBUS>", szenario.getBerufBU());
                setTxCTextIfExists("<varBerufGFVSKV>", szenario.getBerufGFVSKV());
                setTxCTextIfExists("<varAnteilBuerotaetigkeit>", EnumTextPairProvider.getEnumTextPair(szenario.getBUS().getDeskWorkAllocation()).getText());
            }

            // These three answers are printed for every client, whatever the job group or age
            // group.
            setTxCTextConditional("<varGefaehrlicheHobbys>", szenario.getPunkteverteilung().getRisikofragen().isGefaehrlicheHobbys(), "ja", "nein");
            setTxCTextConditional("<varMotorradfahrer>", szenario.getRLS().isMotorcyclist(), "ja", "nein");
            setTxCTextConditional("<varRaucher>", getKunde().getInteressent().isRaucher(), "ja", "nein");

            // Height and weight use plain ToString rather than FormatJN, so no currency or unit is
            // added. Only the number itself goes into the placeholder.
            setTxCTextIfExists("<varKoerpergroesse>", szenario.getPunkteverteilung().getRisikofragen().getKoerpergroesse().ToString());
            setTxCTextIfExists("<varGewicht>", szenario.getPunkteverteilung().getRisikofragen().getGewicht().ToString());

            // The property answer is nullable: true, false or not answered. It is read once and
            // reused for the text, the owner block and the paid-off question below.
            bool? isImmobilienbesitz = szenario.getPunkteverteilung().getRisikofragen().isImmobilienbesitz();
            setTxCTextConditional("<varImmobilienbesitz>", isImmobilienbesitz, "ja", "nein");
            // A null answer about property is passed through as null rather than a decision. A
            // known answer hides the owner block when it is false.
            hideTxCTextConditional("<varImmobilieneigentuemerJaStart>", "<varImmobilieneigentuemerJaEnde>", isImmobilienbesitz != null ? !isImmobilienbesitz : null);
            // Whether the property is paid off is only filled when property ownership is answered
            // yes.
            if (isImmobilienbesitz == true)
            {
                setTxCTextConditional("<varImmobilienbesitzAbbezahlt>", szenario.getPunkteverteilung().getRisikofragen().isImmobilienbesitzAbbezahlt(), "ja", "nein");
            }

            // Wealth situation is an enum, mapped to its display text in the same way as education
            // above.
            setTxCTextIfExists("<varVermoegenssituation>", EnumTextPairProvider.getEnumTextPair(szenario.getPunkteverteilung().getRisikofragen().getVermoegenssituation()).getText());

            // The single-person block is hidden for married clients, and the partnership question
            // is only asked of unmarried ones.
            hideTxCTextConditional("<varVILedigStart>", "<varVILedigEnde>", getKunde().isVerheiratet());
            if (!getKunde().isVerheiratet())
            {
                setTxCTextConditional("<varEheaehnlichePartnerschaft>", szenario.getPunkteverteilung().getRisikofragen().isEheaehnlichePartnerschaft(), "ja", "nein");
            }

            // The spouse or partner block is hidden only when the client is neither married nor in
            // a marriage-like partnership. Example: unmarried with the partnership answer false
            // hides it, and unmarried with the answer true keeps it.
            hideTxCTextConditional("<varVIVerheiratetEheaehnlicheGemeinschaftStart>", "<varVIVerheiratetEheaehnlicheGemeinschaftEnde>", !getKunde().isVerheiratet() && !szenario.getPunkteverteilung().getRisikofragen().isEheaehnlichePartnerschaft());
            // Earnings are only compared when there is a spouse or partner. An unmatched value
            // leaves the placeholder as it is.
            if (getKunde().isVerheiratet() || szenario.getPunkteverteilung().getRisikofragen().isEheaehnlichePartnerschaft())
            {
                switch (szenario.getPunkteverteilung().getRisikofragen().getVerdienstsituation())
                {
                    case EnumVerdienstsituation.Gleichverdiener:
                        setTxCTextIfExists("<varVerdienstsituation>", "beide verdienen in etwa gleich viel");
                        break;
                    case EnumVerdienstsituation.Hauptverdiener:
                        setTxCTextIfExists("<varVerdienstsituation>", "Sie sind Hauptverdiener");
                        break;
                    case EnumVerdienstsituation.PartnerHauptverdiener:
                        setTxCTextIfExists("<varVerdienstsituation>", "Partner ist Hauptverdiener");
                        break;
                }
            }
        }

        /// <summary>
        /// Shows or hides the income blocks by gross salary and job group. The lifetime-income
        /// chart for this section is added later in setGrafiken.
        /// </summary>
        private void setLebenseinkommen()
        {
            // The gross salary block is hidden for zero or negative salaries.
            hideTxCTextConditional("<varVIHatBruttogehaltJaStart>", "<varVIHatBruttogehaltJaEnde>", getKunde().getInteressent().getEinnahmen().getBruttogehalt().getBetragswert() <= 0);
            // The with-net block is hidden for the same three job groups that lose the employee
            // block in setPersonendaten: self-employed, freelancers and managing directors.
            hideTxCTextConditional("<varKundeMitNettogehaltSTART>", "<varKundeMitNettogehaltENDE>",
                getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.SELBSTAENDIGER
                || getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.FREIBERUFLER
                || getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.GESCHAEFTSFUEHRER);

            // These two checks use disjoint job groups. A group in neither list keeps both the
            // with-net and without-net blocks.
            hideTxCTextConditional("<varKundeOhneNettogehaltSTART>", "<varKundeOhneNettogehaltENDE>",
                getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.OEFFENTLICHER_DIENST
                || getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.ANGESTELLTER
                || getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.ARBEITER
                || getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.BEAMTER_VERBEAMTET
                || getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.AUSZUBILDENDER
                || getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.SOLDAT);
        }

        /// <summary>
        /// Fills the work-capacity section. The annual reduced-earnings pension of the chosen kind
        /// is turned into a monthly amount that fills two placeholders.
        /// </summary>
        private void setArbeitskraftabsicherung(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente)
        {
            // The indexes into getEignung match the product sections below: 2 is GFV, 3 is BUS and
            // 7 is EU. Only when all three are GRAU is the whole block hidden and nothing else in
            // it filled.
            if (szenario.getPunkteverteilung().getEignung().get(2) == Ampel.Grau && szenario.getPunkteverteilung().getEignung().get(3) == Ampel.Grau && szenario.getPunkteverteilung().getEignung().get(7) == Ampel.Grau)
            {
                hideTxCTextConditional("<varArbeitskraftabsicherungJaStart>", "<varArbeitskraftabsicherungJaEnde>", true);
                return;
            }

            // When at least one of the three ratings is not GRAU, the block is explicitly shown,
            // so its markers are handled in both branches.
            hideTxCTextConditional("<varArbeitskraftabsicherungJaStart>", "<varArbeitskraftabsicherungJaEnde>", false);

            // The desired work-capacity cover is printed as stored. It is not netted against the
            // pension here.
            setTxCTextIfExists("<varGewuenschteArbeitskraftabsicherung>", FormatJN.EUROWertLong(szenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung()));

            // The word test checks for teilweise, while the amount below checks for volle. For the
            // two listed kinds they agree, so "teilweise" goes with the partial amount and "volle"
            // with the full one.
            setTxCTextConditional("<varvolleteilweiseEMR>", szenario.getArbeitskraftabsicherung().getErwerbsminderungsArt() == Erwebsminderungsrente.teilweise, "teilweise", "volle");

            decimal erwerbsminderungsrente;
            // The pension output is annual, and the chosen kind (full or partial) is turned into a
            // monthly figure. Example: 14,400 a year gives 1,200 a month. Any value other than
            // VOLLE takes the partial pension.
            if (((BIOSzenario)getKunde().getSzenario()).getArbeitskraftabsicherung().getErwerbsminderungsArt() == Erwebsminderungsrente.volle)
            {
                erwerbsminderungsrente = volleErwerbsminderungsrente / 12;
            }
            else
            {
                erwerbsminderungsrente = teilweiseErwerbsminderungsrente / 12;
            }

            // When this setting is off, the GFV variant shows 0 instead of the pension. The plain
            // variant below always shows the monthly pension.
            if (szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Erwerbsminderungsrente)
            {
                setTxCTextIfExists("<varVolleErwerbsminderungsrente_{VI}/TeilweiseErwerbsminderungsrente_GFV_{VI}>", FormatJN.EUROWertLong(erwerbsminderungsrente));
            }
            else
            {
                setTxCTextIfExists("<varVolleErwerbsminderungsrente_{VI}/TeilweiseErwerbsminderungsrente_GFV_{VI}>", FormatJN.EUROWertLong(0));
            }

            // This plain variant prints the monthly pension whatever the GFV setting is. Example:
            // a full pension of 14,400 a year prints 1,200.
            setTxCTextIfExists("<varVolleErwerbsminderungsrente_{VI}/TeilweiseErwerbsminderungsrente_{VI}>", FormatJN.EUROWertLong(erwerbsminderungsrente));
        }

        /// <summary>
        /// Fills the SKV product section. Existing cover, open gap and gap after implementation are
        /// computed by the SKV object from the three pension figures passed in, so SKV nets against
        /// the same statutory baseline as the other products.
        /// </summary>
        private void setSKV(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            // Eignung index 0 is SKV. A GRAU rating hides the need block, but the placeholders
            // below are still filled whether or not the block is visible.
            hideTxCTextConditional("<varAbsicherungsbedarfNichtGrauSKVStart>", "<varAbsicherungsbedarfNichtGrauSKVEnde>", szenario.getPunkteverteilung().getEignung().get(0) == Ampel.Grau);
            // The premium-for-gap block is hidden when the open gap is below the product minimum,
            // because no policy below the minimum can be quoted.
            hideTxCTextConditional("<varBeitragAbsicherungslueckeSKVAnzeigenStart>", "<varBeitragAbsicherungslueckeSKVAnzeigenEnde>", szenario.getSKV().getMinLeistung() > szenario.getSKV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU));

            // A lifelong policy prints "lebenslangen". Otherwise the target term in years is used,
            // e.g. 20 gives "20 jährigen".
            setTxCTextConditional("<varTextZiellaufzeitSKV>", szenario.getSKV().isLebenslang(), "lebenslangen", string.Concat(szenario.getSKV().getZiellaufzeit(), " jährigen"));
            // Example for the premium block above: with a minimum of 10,000 and an open gap of
            // 6,000 it is hidden, and with a gap of 12,000 it is shown. The limits themselves are
            // printed in either case.
            setTxCTextIfExists("<varMindestversicherungssummeCLSKV>", FormatJN.EUROWertLong(szenario.getSKV().getMinLeistung()));
            setTxCTextIfExists("<varMindestVersBeitragCLSKV>", FormatJN.EUROWertLong(szenario.getSKV().getMinBeitrag()));
            setTxCTextIfExists("<varHoechstversicherungssummeCLSKV>", FormatJN.EUROWertLong(szenario.getSKV().getMaxLeistung()));
            setTxCTextIfExists("<varHoechstversicherungssummeMtlBeitragCLSKV>", FormatJN.EUROWertLong(szenario.getSKV().getMaxBeitrag()));
            setTxCTextIfExists("<varGewuenschteVersicherungssummeCLSKV>", FormatJN.EUROWertLong(szenario.getSKV().getGewuenschteVersicherungssumme()));
            setTxCTextIfExists("<varBestehendeAbsicherungCLSKV>", FormatJN.EUROWertLong(szenario.getSKV().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU)));
            setTxCTextIfExists("<varOffeneAbsicherungCLSKV>", FormatJN.EUROWertLong(szenario.getSKV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU)));
            // The premium for the open gap is called with no pension arguments, unlike the gap
            // getter on the line before it.
            setTxCTextIfExists("<varBeitragOffeneAbsicherungCLSKV>", FormatJN.EUROWertLong(szenario.getSKV().getBeitragOffeneAbsicherungCL()));
            // The start date uses its short date format. The increase gets a literal percent sign
            // appended, for example 2 prints "2%".
            setTxCTextIfExists("<varVersicherungsbeginnSKV>", szenario.getSKV().getVersicherungsbeginn().toShortDateString());
            setTxCTextIfExists("<varErhoehungSKV>", szenario.getSKV().getErhoehung() + "%");

            // Arrow index 0 is the SKV product, in the same order the Eignung lists use for the
            // other products.
            setTxCGrafikIfExists("<IMAGE_Pfeil_SKV_bestehend>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(0))));
            setTxCGrafikIfExists("<IMAGE_Pfeil_SKV_umgesetzt>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(0))));
            // Hidden when SKV is not taken up. The implementation placeholders after it are still
            // filled either way.
            hideTxCTextConditional("<varAnzeigeSKVStart>", "<varAnzeigeSKVEnde>", !szenario.getSKV().isUmsetzen());

            // The desired cover, premium, implemented sum and remaining gap come from the same SKV
            // object. Only the remaining gap uses the pension figures.
            setTxCTextIfExists("<varGewuenschteVorsorgeCLSKV>", FormatJN.EUROWertLong(szenario.getSKV().getLeistung()));
            setTxCTextIfExists("<varMtlBeitragumgesetzteVersicherungssummeSKV>", FormatJN.EUROWertLong(szenario.getSKV().getBeitrag()));
            setTxCTextIfExists("<varUmgesetzteVersicherungssummeCLSKV>", FormatJN.EUROWertLong(szenario.getSKV().getUmgesetzteVersicherungssummeGesamt()));
            setTxCTextIfExists("<varAbsicherungslueckeNachUmsetzungCLSKV>", FormatJN.EUROWertLong(szenario.getSKV().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU)));
        }

        /// <summary>
        /// Accident cover uses no pension figures. The needs come from getUnfall and the policy
        /// taken up comes from getUmsetzungUnfall, which are two separate objects.
        /// </summary>
        private void setUnfall()
        {
            setTxCTextIfExists("<varEmpfohleneVersicherungssummeCLUnfall>", FormatJN.EUROWertLong(szenario.getUnfall().getEmpfohleneVersicherungssummeCL()));
            setTxCTextIfExists("<varGewuenschteVersicherungssummeCLUnfall>", FormatJN.EUROWertLong(szenario.getUnfall().getGewuenschteVersicherungssummeCl()));
            setTxCTextIfExists("<varBestehendeAbsicherungCLUnfall>", FormatJN.EUROWertLong(szenario.getUnfall().getBestehendeAbsicherungCl()));
            setTxCTextIfExists("<varOffeneAbsicherungCLUnfall>", FormatJN.EUROWertLong(szenario.getUnfall().getOffeneAbsicherungCL()));

            // Index 1 in both gap lists is the accident product.
            setTxCGrafikIfExists("<IMAGE_Pfeil_Unfall_bestehend>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(1))));
            setTxCGrafikIfExists("<IMAGE_Pfeil_Unfall_umgesetzt>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(1))));
            hideTxCTextConditional("<varAnzeigeUnfallStart>", "<varAnzeigeUnfallEnde>", !szenario.getUmsetzungUnfall().isUmsetzen());

            // The same implemented sum fills both the desired-cover placeholder and the
            // implemented-sum placeholder further down.
            setTxCTextIfExists("<varGewuenschteVorsorgeCLUnfall>", FormatJN.EUROWertLong(szenario.getUmsetzungUnfall().getUmgesetzteVersicherungssumme()));
            setTxCTextIfExists("<varNameVersichererUnfall>", szenario.getUmsetzungUnfall().getVersicherer());
            setTxCTextIfExists("<varMtlBeitragumgesetzteVersicherungssummeUnfall>", FormatJN.EUROWertLong(szenario.getUmsetzungUnfall().getMonatlicherBeitrag()));
            setTxCTextIfExists("<varUmgesetzteVersicherungssummeCLUnfall>", FormatJN.EUROWertLong(szenario.getUmsetzungUnfall().getUmgesetzteVersicherungssumme()));
            setTxCTextIfExists("<varAbsicherungslueckeNachUmsetzungCLUnfall>", FormatJN.EUROWertLong(szenario.getUnfall().getAbsicherungslueckeNachUmsetzungCL()));
        }

        /// <summary>
        /// Fills the BUS product section. The gaps are netted against all three pension figures,
        /// the enum settings are mapped to printed text, and a monthly premium is quoted for the
        /// open gap only when the existing-cover rating is not GRAU.
        /// </summary>
        private void setBUS(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            // Two existing-cover figures are printed: the BUS cover itself and the GFV-related
            // cover held by the BUS object.
            setTxCTextIfExists("<varBestehendeAbsicherungCLBUS>", FormatJN.EUROWertLong(szenario.getBUS().getBestehendeAbsicherung()));
            setTxCTextIfExists("<varBestehendeAbsicherungCLGFVBUS>", FormatJN.EUROWertLong(szenario.getBUS().getBestehendeAbsicherungGFV()));
            setTxCTextIfExists("<varOffeneAbsicherungCLBUS>", FormatJN.EUROWertLong(szenario.getBUS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU)));

            // Index 3 is BUS both in the gap lists and in the Eignung list used for the need block
            // below.
            setTxCGrafikIfExists("<IMAGE_Pfeil_BUS_bestehend>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3))));
            hideTxCTextConditional("<varAbsicherungsbedarfNichtGrauBUSStart>", "<varAbsicherungsbedarfNichtGrauBUSEnde>", szenario.getPunkteverteilung().getEignung().get(3) == Ampel.Grau);

            setTxCTextIfExists("<varBestehendeBUSAbsicherungGesamt>", FormatJN.EUROWertLong(szenario.getBUS().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU)));

            setTxCGrafikIfExists("<IMAGE_Pfeil_BUS_umgesetzt>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(3))));
            hideTxCTextConditional("<varAnzeigeBUSStart>", "<varAnzeigeBUSEnde>", !szenario.getBUS().isUmsetzen());

            // The desired benefit uses the rounding formatter EUROWertLongRound, while every other
            // BUS amount uses EUROWertLong.
            setTxCTextIfExists("<varGewuenschteVorsorgeCLBUS>", FormatJN.EUROWertLongRound(szenario.getBUS().getLeistung()));
            setTxCTextIfExists("<varMtlBeitragumgesetzteVersicherungssummeCLBUS>", FormatJN.EUROWertLong(szenario.getBUS().getBeitrag()));
            setTxCTextIfExists("<varUmgesetzteVersicherungssummeGesamtCLBUS>", FormatJN.EUROWertLong(szenario.getBUS().getUmgesetzteVersicherungssummeGesamt()));
            setTxCTextIfExists("<varAbsicherungslueckeNachUmsetzungCLBUS>", FormatJN.EUROWertLong(szenario.getBUS().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU)));

            setTxCTextIfExists("<varVersicherungsbeginnBUS>", szenario.getBUS().getVersicherungsbeginn().toShortDateString());

            // Unmatched enum values fall back to the initial "0", so the placeholder is never left
            // unfilled. The same applies to the escalation and end-age switches below.
            string deferredPeriod = "0";
            // The waiting period is printed as a month count: ZERO_DAYS gives "0", THREE_MONTHS
            // "3" and SIX_MONTHS "6".
            switch (szenario.getBUS().getDeferredPeriod())
            {
                case SyraNor.Quotes.QuariNia.Enums.DeferredPeriod.ZERO_DAYS:
                    deferredPeriod = "0";
                    break;
                case SyraNor.Quotes.QuariNia.Enums.DeferredPeriod.THREE_MONTHS:
                    deferredPeriod = "3";
                    break;
                case SyraNor.Quotes.QuariNia.Enums.DeferredPeriod.SIX_MONTHS:
                    deferredPeriod = "6";
                    break;
            }
            setTxCTextIfExists("<varKarenzzeitBUS>", deferredPeriod);

            // Matched escalation values carry a percent sign ("0%" or "3%"), while the fallback is
            // the bare "0".
            string postClaimEscalation = "0";
            switch (szenario.getBUS().getPostClaimEscalation())
            {
                case SyraNor.Quotes.QuariNia.Products.BUS.PostClaimEscalation.ZERO_PERCENT:
                    postClaimEscalation = "0%";
                    break;
                case SyraNor.Quotes.QuariNia.Products.BUS.PostClaimEscalation.THREE_PERCENT:
                    postClaimEscalation = "3%";
                    break;
            }
            setTxCTextIfExists("<varErhoehungNachLeistungBUS>", postClaimEscalation);

            string preClaimEscalation = "0";
            switch (szenario.getBUS().getPreClaimIndexation())
            {
                case SyraNor.Quotes.QuariNia.Products.BUS.PreClaimIndexation.ZERO_PERCENT:
                    preClaimEscalation = "0%";
                    break;
                case SyraNor.Quotes.QuariNia.Products.BUS.PreClaimIndexation.THREE_PERCENT:
                    preClaimEscalation = "3%";
                    break;
            }
            setTxCTextIfExists("<varErhoehungVorLeistungBUS>", preClaimEscalation);

            // Entry age and end age are printed as plain numbers through ToString.
            setTxCTextIfExists("<varLebensjahrVersicherungsdauerBUS>", szenario.getBUS().getVersicherungsalter().ToString());
            setTxCTextIfExists("<varLebensjahrLeistungsdauerBUS>", szenario.getBUS().getEndalter().ToString());

            // This check reads the BUS entry (index 3) of the existing-cover gap list, not the
            // Eignung list that decides the need block above.
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3) == Ampel.Grau)
            {
                // When the existing cover is GRAU, the placeholder is cleared so no stale marker
                // stays in the document.
                setTxCTextIfExists("<varBeitragBUpm>", "");
            }
            else
            {
                // Only when the existing cover is not GRAU is a premium quoted. The benefit is the
                // open gap, clamped into the product's min..max range before pricing. Example:
                // with a gap of 800, min 1,000 and max 3,000, the premium is priced for 1,000.
                var leistung = szenario.getBUS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
                if (leistung < szenario.getBUS().getMinLeistung())
                {
                    leistung = szenario.getBUS().getMinLeistung();
                }

                // The maximum check runs second. Example: a gap of 4,000 with a minimum of 1,000
                // and a maximum of 3,000 is priced at 3,000.
                if (leistung > szenario.getBUS().getMaxLeistung())
                {
                    leistung = szenario.getBUS().getMaxLeistung();
                }

                // berechneBeitrag prices the clamped benefit. The open gap printed earlier at
                // varOffeneAbsicherungCLBUS stays unclamped.
                decimal beitragBUpm = szenario.getBUS().berechneBeitrag(leistung);
                setTxCTextIfExists("<varBeitragBUpm>", FormatJN.EUROWertLong(beitragBUpm));
            }
        }

        /// <summary>
        /// Fills the GFV product section. It works like setBUS, but the tariff name, the lifetime
        /// option and the waiting period depend on GFV-specific fields, and the premium is always
        /// priced.
        /// </summary>
        private void setGFV(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            // The tariff name depends only on isPremium. The same flag decides the lifetime text
            // further down.
            if (szenario.getGFV().isPremium())
            {
                setTxCTextIfExists("<varTarifGFV>", "Premium Grundfähigkeitsschutz");
            }
            else
            {
                setTxCTextIfExists("<varTarifGFV>", "Grundfähigkeitsversicherung");
            }

            // Three existing-cover figures are printed, all taken from the GFV object: the
            // BU-related one, the GFV cover itself and the EU-related one.
            setTxCTextIfExists("<varBestehendeAbsicherungCLBUSGFV>", FormatJN.EUROWertLong(szenario.getGFV().getBestehendeAbsicherungBU()));
            setTxCTextIfExists("<varBestehendeAbsicherungCLGFV>", FormatJN.EUROWertLong(szenario.getGFV().getBestehendeAbsicherung()));
            setTxCTextIfExists("<varBestehendeAbsicherungCLEUGFV>", FormatJN.EUROWertLong(szenario.getGFV().getBestehendeAbsicherungEU()));
            setTxCTextIfExists("<varOffeneAbsicherungCLGFV>", FormatJN.EUROWertLong(szenario.getGFV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU)));

            // Index 2 is GFV in the gap lists and in the Eignung list.
            setTxCGrafikIfExists("<IMAGE_Pfeil_GFV_bestehend>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2))));
            hideTxCTextConditional("<varAbsicherungsbedarfNichtGrauGFVStart>", "<varAbsicherungsbedarfNichtGrauGFVEnde>", szenario.getPunkteverteilung().getEignung().get(2) == Ampel.Grau);

            setTxCTextIfExists("<varBestehendeGFVAbsicherungGesamt>", FormatJN.EUROWertLong(szenario.getGFV().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU)));

            setTxCGrafikIfExists("<IMAGE_Pfeil_GFV_umgesetzt>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(2))));
            hideTxCTextConditional("<varAnzeigeGFVStart>", "<varAnzeigeGFVEnde>", !szenario.getGFV().isUmsetzen());

            // Implementation figures come from the GFV object. The remaining gap is netted against
            // the three pension figures.
            setTxCTextIfExists("<varGewuenschteVorsorgeCLGFV>", FormatJN.EUROWertLong(szenario.getGFV().getLeistung()));
            setTxCTextIfExists("<varMtlBeitragumgesetzteVersicherungssummeCLGFV>", FormatJN.EUROWertLong(szenario.getGFV().getBeitrag()));
            setTxCTextIfExists("<varUmgesetzteVersicherungssummeGesamtCLGFV>", FormatJN.EUROWertLong(szenario.getGFV().getUmgesetzteVersicherungssummeGesamt()));
            setTxCTextIfExists("<varAbsicherungslueckeNachUmsetzungCLGFV>", FormatJN.EUROWertLong(szenario.getGFV().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU)));

            setTxCTextIfExists("<varVersicherungsbeginnGFV>", szenario.getGFV().getVersicherungsbeginn().toShortDateString());

            // A lifelong term can only be printed for the premium tariff. The other tariff always
            // reads "nicht möglich".
            if (szenario.getGFV().isPremium())
            {
                setTxCTextConditional("<varLebenslangGFV>", szenario.getGFV().isLebenslang(), "ja", "nein");
            }
            else
            {
                setTxCTextIfExists("<varLebenslangGFV>", "nicht möglich");
            }

            // The GFV waiting period is stored as a code (0, 1, 2) and printed in months (0, 6,
            // 12). Any other code prints "0".
            string karenzzeit = "0";
            switch (szenario.getGFV().getKarenzzeit())
            {
                case 0:
                    karenzzeit = "0";
                    break;
                case 1:
                    karenzzeit = "6";
                    break;
                case 2:
                    karenzzeit = "12";
                    break;
            }

            setTxCTextIfExists("<varKarenzzeitGFV>", karenzzeit);
            // Only an increase value of exactly 1 prints "1%". Every other value prints "0%".
            setTxCTextConditional("<varErhoehungNachLeistungGFV>", szenario.getGFV().getErhoehungNachLeistung() == 1, "1%", "0%");
            // The pre-claim increase is a yes/no value here: true prints "3%" and false prints
            // "0%".
            setTxCTextConditional("<varErhoehungVorLeistungGFV>", szenario.getGFV().getErhoehungVorLeistung(), "3%", "0%");

            // Five cessation-age enum values map to their ages. Any other value prints "0".
            string endAlter = "0";
            switch (szenario.getGFV().getEndAlter())
            {
                case EnumCessationAge.CessationAge_55:
                    endAlter = "55";
                    break;
                case EnumCessationAge.CessationAge_60:
                    endAlter = "60";
                    break;
                case EnumCessationAge.CessationAge_62:
                    endAlter = "62";
                    break;
                case EnumCessationAge.CessationAge_65:
                    endAlter = "65";
                    break;
                case EnumCessationAge.CessationAge_67:
                    endAlter = "67";
                    break;
            }
            setTxCTextIfExists("<varEndalterGFV>", endAlter);

            // The same clamp as for BUS, but it is applied without a GRAU check, so a GFV premium
            // is always priced. The minimum is applied before the maximum.
            var leistung = szenario.getGFV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            // The open gap is read here a second time, separately from the value printed at
            // varOffeneAbsicherungCLGFV.
            if (leistung < szenario.getGFV().getMinLeistung())
            {
                leistung = szenario.getGFV().getMinLeistung();
            }

            if (leistung > szenario.getGFV().getMaxLeistung())
            {
                leistung = szenario.getGFV().getMaxLeistung();
            }

            // The GFV premium is priced on the clamped benefit, just as in setBUS.
            decimal beitragGFpm = szenario.getGFV().berechneBeitrag(leistung);
            setTxCTextIfExists("<varBeitragGFpm>", FormatJN.EUROWertLong(beitragGFpm));
        }

        /// <summary>
        /// Fills the EU product section. Its gap getters take only the two reduced-earnings
        /// pensions, with no BU argument.
        /// </summary>
        private void setEU(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente)
        {
            // The BU-related existing cover printed in the EU section comes from getBUS and is the
            // same value setBUS prints as varBestehendeAbsicherungCLBUS.
            setTxCTextIfExists("<varBestehendeAbsicherungCLBUSEU>", FormatJN.EUROWertLong(szenario.getBUS().getBestehendeAbsicherung()));
            setTxCTextIfExists("<varBestehendeAbsicherungCLGFVEU>", FormatJN.EUROWertLong(szenario.getErwerbsunfaehigkeit().getBestehendeAbsicherungGFV()));
            setTxCTextIfExists("<varBestehendeAbsicherungCLEU>", FormatJN.EUROWertLong(szenario.getErwerbsunfaehigkeit().getBestehendeAbsicherung()));
            setTxCTextIfExists("<varOffeneAbsicherungCLEU>", FormatJN.EUROWertLong(szenario.getErwerbsunfaehigkeit().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente)));

            // Index 7 is EU in the gap lists and in the Eignung list.
            setTxCGrafikIfExists("<IMAGE_Pfeil_EU_bestehend>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(7))));
            hideTxCTextConditional("<varAbsicherungsbedarfNichtGrauEUStart>", "<varAbsicherungsbedarfNichtGrauEUEnde>", szenario.getPunkteverteilung().getEignung().get(7) == Ampel.Grau);

            setTxCTextIfExists("<varBestehendeEUAbsicherungGesamt>", FormatJN.EUROWertLong(szenario.getErwerbsunfaehigkeit().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente)));

            setTxCGrafikIfExists("<IMAGE_Pfeil_EU_umgesetzt>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(7))));
            hideTxCTextConditional("<varAnzeigeEUStart>", "<varAnzeigeEUEnde>", !szenario.getUmsetzungEu().isUmsetzen());

            // The implemented figures come from getUmsetzungEu, while the total and the remaining
            // gap come from getErwerbsunfaehigkeit.
            setTxCTextIfExists("<varGewuenschteVorsorgeCLEU>", FormatJN.EUROWertLong(szenario.getUmsetzungEu().getUmgesetzteVersicherungssumme()));
            setTxCTextIfExists("<varNameVersichererCLEU>", szenario.getUmsetzungEu().getVersicherer());
            setTxCTextIfExists("<varMtlBeitragumgesetzteVersicherungssummeCLEU>", FormatJN.EUROWertLong(szenario.getUmsetzungEu().getMonatlicherBeitrag()));
            setTxCTextIfExists("<varUmgesetzteVersicherungssummeGesamtCLEU>", FormatJN.EUROWertLong(szenario.getErwerbsunfaehigkeit().getUmgesetzteVersicherungssummeGesamt()));
            setTxCTextIfExists("<varAbsicherungslueckeNachUmsetzungCLEU>", FormatJN.EUROWertLong(szenario.getErwerbsunfaehigkeit().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente)));
        }

        /// <summary>
        /// Fills only care level I. The care-level lists are read at index 0, and the overall care
        /// gap is requested for level 1.
        /// </summary>
        private void setPFI()
        {
            // The care duration is printed through ToString with no currency format.
            setTxCTextIfExists("<varPflegedauer>", szenario.getVersorgungslueckePflegefall().getZeitraum_erhoehtesRisiko().ToString());
            setTxCTextIfExists("<varPflegekostenGesamtI>", FormatJN.EUROWertLong(szenario.getPflegefall_I().getGesamtkosten()));

            setTxCTextIfExists("<varBestehendePflegeabsicherung_{PflegestufeI}>", FormatJN.EUROWertLong(szenario.getPflegefall_I().getBestehendePflegeabsicherung()));
            setTxCTextIfExists("<varPflegelueckeMonatlichIMitBestand>", FormatJN.EUROWertLong(szenario.getPflegefall_I().getPflegelueckeMonatlichMitBestand()));

            // The care arrows use the separate care-level lists, where index 0 is care level I.
            setTxCGrafikIfExists("<IMAGE_Pfeil_PflegeI_bestehend>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungPflegestufenNachBestehenderVersorgung().get(0))));

            setTxCTextIfExists("<varBestehendePflegeabsicherungGesamt_{PflegestufeI}>", FormatJN.EUROWertLong(szenario.getPflegefall_I().getBestehendeAbsicherunggesamt()));

            setTxCTextIfExists("<varPflegeEigenanteil>", FormatJN.EUROWertLong(szenario.getPflegefall_I().getPflegeKosten()));
            setTxCTextIfExists("<varPflegeUnterkunftVerpflegung>", FormatJN.EUROWertLong(szenario.getPflegefall_I().getKostenUKVP()));
            setTxCTextIfExists("<varPflegeInvestitionskosten>", FormatJN.EUROWertLong(szenario.getPflegefall_I().getInvestitionsKosten()));

            setTxCGrafikIfExists("<IMAGE_Pfeil_PflegeI_umgesetzt>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungPflegestufenNachUmsetzung().get(0))));
            hideTxCTextConditional("<varAnzeigePflegeStart>", "<varAnzeigePflegeEnde>", !szenario.getUmsetzungPflegefallI().isUmsetzen());

            setTxCTextIfExists("<varGewuenschteVorsorgeCLPflegeI>", FormatJN.EUROWertLong(szenario.getUmsetzungPflegefallI().getUmgesetzteVersicherungssumme()));
            setTxCTextIfExists("<varNameVersichererCLPflegeI>", szenario.getUmsetzungPflegefallI().getVersicherer());
            setTxCTextIfExists("<varMtlBeitragumgesetzteVersicherungssummeCLPflegeI>", FormatJN.EUROWertLong(szenario.getUmsetzungPflegefallI().getMonatlicherBeitrag()));
            setTxCTextIfExists("<varUmgesetzteVersicherungssummeCLPflegestufeI>", FormatJN.EUROWertLong(szenario.getUmsetzungPflegefallI().getUmgesetzteVersicherungssumme()));
            setTxCTextIfExists("<varAbsicherungslueckeNachUmsetzungCLPflegestufeI>", FormatJN.EUROWertLong(szenario.getPflegefall_I().getAbsicherungslueckeNachUmsetzung()));
            // The overall care gap is asked for level 1 by number, while the care-level lists use
            // index 0 for the same level.
            setTxCTextIfExists("<varGesamtePflegelueckeI>", FormatJN.EUROWertLong(szenario.getVersorgungslueckePflegefall().getPflegelueckeInsgesamt(1)));
        }

        /// <summary>
        /// Fills the sick-pay section. The statutory sick pay printed depends on whether the manual
        /// net field is enabled, and the arrows use index 5 of the gap lists.
        /// </summary>
        private void setKTG()
        {
            // The sick-pay section is hidden for pensioners, children, pupils and students.
            hideTxCTextConditional("<varVInichtKindSchuelerStudentRentnerStart>", "<varVInichtKindSchuelerStudentRentnerEnde>", szenario.isRentnerKindSchuelerStudent() || szenario.isBusSchuelerOderStudent());

            // The known net wage is printed as held in the sick-pay data.
            setTxCTextIfExists("<varNettolohnBekannt>", FormatJN.EUROWertLong(szenario.getKrankentagegeld().getNettolohnBekannt()));

            // When the statutory net sick pay field is enabled, the amount typed in for the
            // current year is printed. Otherwise the calculated amount is printed.
            setTxCTextConditional("<varGesetzBestehendeAbsicherungCLKTG>", !szenario.getKrankentagegeld().isEnabledGesetzlKrankengeldNetto(),
                FormatJN.EUROWertLong(szenario.getKrankentagegeld().getGesetzlKrankengeldNetto()),
                FormatJN.EUROWertLong(szenario.getKrankentagegeld().getGesetzlKrankengeldNettoAktuellesJahrEingegeben()));

            // Existing cover and the gap are read without pension figures, unlike the
            // work-capacity products.
            setTxCTextIfExists("<varBestehendeAbsicherungCLKTG>", FormatJN.EUROWertLong(szenario.getKrankentagegeld().getBestehendeAbsicherung()));
            setTxCTextIfExists("<varVersorgungslueckeKTG>", FormatJN.EUROWertLong(szenario.getKrankentagegeld().getOffeneAbsicherung()));

            setTxCGrafikIfExists("<IMAGE_PFeil_KTG_bestehend>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(5))));

            setTxCTextIfExists("<varBestehendeKTGAbsicherungGesamt>", FormatJN.EUROWertLong(szenario.getKrankentagegeld().getBestehendeAbsicherunggesamt()));

            setTxCGrafikIfExists("<IMAGE_PFeil_KTG_umgesetzt>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(5))));
            // Sick pay's own block is hidden by its take-up flag. The shared block for sick pay
            // and term life was already decided in ErsetzeTextvariablen.
            hideTxCTextConditional("<varAnzeigeKTGStart>", "<varAnzeigeKTGEnde>", !szenario.getUmsetzungKrankentagegeld().isUmsetzen());

            setTxCTextIfExists("<varGewuenschteVorsorgeCLKTG>", FormatJN.EUROWertLong(szenario.getUmsetzungKrankentagegeld().getUmgesetzteVersicherungssumme()));
            setTxCTextIfExists("<varNameVersichererKTG>", szenario.getUmsetzungKrankentagegeld().getVersicherer());
            setTxCTextIfExists("<varMtlBeitragumgesetzteVersicherungssummeKTG>", FormatJN.EUROWertLong(szenario.getUmsetzungKrankentagegeld().getMonatlicherBeitrag()));
            setTxCTextIfExists("<varUmgesetzteVersicherungssummeCLKTG>", FormatJN.EUROWertLong(szenario.getUmsetzungKrankentagegeld().getUmgesetzteVersicherungssumme()));
            setTxCTextIfExists("<varAbsicherungslueckeNachUmsetzungCLKTG>", FormatJN.EUROWertLong(szenario.getKrankentagegeld().getAbsicherungslueckeNachUmsetzung()));
        }

        /// <summary>
        /// Follows the same pattern as setSKV, with index 6 in the Eignung list and in both gap
        /// lists. The premium block is hidden when the open gap is below the minimum benefit.
        /// </summary>
        private void setRLS(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            hideTxCTextConditional("<varAbsicherungsbedarfNichtGrauRLSStart>", "<varAbsicherungsbedarfNichtGrauRLSEnde>", szenario.getPunkteverteilung().getEignung().get(6) == Ampel.Grau);
            hideTxCTextConditional("<varBeitragAbsicherungslueckeRLSAnzeigenStart>", "<varBeitragAbsicherungslueckeRLSAnzeigenEnde>", (szenario.getRLS().getMinLeistung() > szenario.getRLS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU)));

            // The term is printed as a plain number. Unlike SKV, there is no lifelong wording
            // here.
            setTxCTextIfExists("<varVersicherungsdauerRLS>", szenario.getRLS().getZiellaufzeit().ToString());
            setTxCTextIfExists("<varMindestversicherungssummeCLRLS>", FormatJN.EUROWertLong(szenario.getRLS().getMinLeistung()));
            setTxCTextIfExists("<varMindestVersBeitragCLRLS>", FormatJN.EUROWertLong(szenario.getRLS().getMinBeitrag()));
            setTxCTextIfExists("<varHoechstversicherungssummeCLRLS>", FormatJN.EUROWertLong(szenario.getRLS().getMaxLeistung()));
            setTxCTextIfExists("<varHoechstversicherungssummeMtlBeitragCLRLS>", FormatJN.EUROWertLong(szenario.getRLS().getMaxBeitrag()));
            setTxCTextIfExists("<varGewuenschteVersicherungssummeCLRLS>", FormatJN.EUROWertLong(szenario.getRLS().getGewuenschteVersicherungssumme()));
            setTxCTextIfExists("<varBestehendeAbsicherungCLRLS>", FormatJN.EUROWertLong(szenario.getRLS().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU)));
            setTxCTextIfExists("<varOffeneAbsicherungCLRLS>", FormatJN.EUROWertLong(szenario.getRLS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU)));
            setTxCTextIfExists("<varBeitragOffeneAbsicherungCLRLS>", FormatJN.EUROWertLong(szenario.getRLS().getBeitragOffeneAbsicherungCL()));

            // The RLOptimal calculator type prints the optimal tariff name. Every other calculator
            // type prints the komfort name.
            setTxCTextConditional("<varTarifRLS>", szenario.getRLS().getCalculatorType() == SyraNor.Quotes.QuariNia.Enums.Calculator_Types.RLOptimal, "RISIKOLEBEN optimal", "RISIKOLEBEN komfort");

            setTxCTextIfExists("<varVersicherungsbeginnRLS>", szenario.getRLS().getVersicherungsbeginn().toShortDateString());
            setTxCTextIfExists("<varErhoehungRLS>", szenario.getRLS().getErhoehung() + "%");

            setTxCGrafikIfExists("<IMAGE_Pfeil_RLS_bestehend>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(6))));
            setTxCGrafikIfExists("<IMAGE_Pfeil_RLS_umgesetzt>", LoadImageInStream(getPfeil(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(6))));
            hideTxCTextConditional("<varAnzeigeRLSStart>", "<varAnzeigeRLSEnde>", !szenario.getRLS().isUmsetzen());

            // The desired benefit is rounded with EUROWertLongRound, as for BUS.
            setTxCTextIfExists("<varGewuenschteVorsorgeCLRLS>", FormatJN.EUROWertLongRound(szenario.getRLS().getLeistung()));
            setTxCTextIfExists("<varMtlBeitragumgesetzteVersicherungssummeRLS>", FormatJN.EUROWertLong(szenario.getRLS().getBeitrag()));
            setTxCTextIfExists("<varUmgesetzteVersicherungssummeCLRLS>", FormatJN.EUROWertLong(szenario.getRLS().getUmgesetzteVersicherungssummeGesamt()));
            setTxCTextIfExists("<varAbsicherungslueckeNachUmsetzungCLRLS>", FormatJN.EUROWertLong(szenario.getRLS().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU)));
        }

        /// <summary>
        /// Fills the combined-cover overview table. Each cell adds an existing cover to an
        /// implemented sum, and some cells are summed only when the matching work-capacity setting
        /// is on.
        /// </summary>
        private void setUebersichtArbeitskraft()
        {
            // The implemented-cover overview is hidden only when none of BUS, GFV and EU is taken
            // up.
            hideTxCTextConditional("<varArbeitskraftabsicherungUmgesetztJaStart>", "<varArbeitskraftabsicherungUmgesetztJaEnde>", !szenario.getBUS().isUmsetzen() && !szenario.getGFV().isUmsetzen() && !szenario.getUmsetzungEu().isUmsetzen());

            // Existing BUS cover plus implemented BUS sum. The same sum also fills the EU-column
            // BUS placeholder further down.
            setTxCTextIfExists("<varBestehendeAbsicherungCLBUSPlusUmgesetzteVersicherungssummeCLBUS>", FormatJN.EUROWertLong(szenario.getBUS().getBestehendeAbsicherung() + szenario.getBUS().getUmgesetzteVersicherungssumme()));

            // Each combined total is only summed when its setting is on. Otherwise 0 is printed,
            // so the template cell is still filled.
            if (szenario.getArbeitskraftabsicherungEinstellungen().Bu_GFV)
            {
                setTxCTextIfExists("<varBestehendeAbsicherungCLGFVBUSPlusUmgesetzteVersicherungssummeCLGFV>", FormatJN.EUROWertLong(szenario.getBUS().getBestehendeAbsicherungGFV() + szenario.getGFV().getUmgesetzteVersicherungssumme()));
            }
            else
            {
                setTxCTextIfExists("<varBestehendeAbsicherungCLGFVBUSPlusUmgesetzteVersicherungssummeCLGFV>", FormatJN.EUROWertLong(0));
            }

            if (szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Berufsunfaehigkeitsrente)
            {
                setTxCTextIfExists("<varBestehendeAbsicherungCLBUSGFVPlusUmgesetzteVersicherungssummeCLBUS>", FormatJN.EUROWertLong(szenario.getGFV().getBestehendeAbsicherungBU() + szenario.getBUS().getUmgesetzteVersicherungssumme()));
            }
            else
            {
                setTxCTextIfExists("<varBestehendeAbsicherungCLBUSGFVPlusUmgesetzteVersicherungssummeCLBUS>", FormatJN.EUROWertLong(0));
            }

            if (szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Erwerbsunfaehigkeitsrente)
            {
                setTxCTextIfExists("<varBestehendeAbsicherungCLEUGFVPlusUmgesetzteVersicherungssummeCLEU>", FormatJN.EUROWertLong(szenario.getGFV().getBestehendeAbsicherungEU() + szenario.getUmsetzungEu().getUmgesetzteVersicherungssumme()));
            }
            else
            {
                setTxCTextIfExists("<varBestehendeAbsicherungCLEUGFVPlusUmgesetzteVersicherungssummeCLEU>", FormatJN.EUROWertLong(0));
            }

            // This GFV total and the EU total at the end are always summed, without any setting
            // check.
            setTxCTextIfExists("<varBestehendeAbsicherungCLGFVPlusUmgesetzteVersicherungssummeCLGFV>", FormatJN.EUROWertLong(szenario.getGFV().getBestehendeAbsicherung() + szenario.getGFV().getUmgesetzteVersicherungssumme()));
            setTxCTextIfExists("<varBestehendeAbsicherungCLBUSEUPlusUmgesetzteVersicherungssummeCLBUS>", FormatJN.EUROWertLong(szenario.getBUS().getBestehendeAbsicherung() + szenario.getBUS().getUmgesetzteVersicherungssumme()));
            if (szenario.getArbeitskraftabsicherungEinstellungen().Ewb_GFV)
            {
                setTxCTextIfExists("<varBestehendeAbsicherungCLGFVEUPlusUmgesetzteVersicherungssummeCLGFV>", FormatJN.EUROWertLong(szenario.getErwerbsunfaehigkeit().getBestehendeAbsicherungGFV() + szenario.getGFV().getUmgesetzteVersicherungssumme()));
            }
            else
            {
                setTxCTextIfExists("<varBestehendeAbsicherungCLGFVEUPlusUmgesetzteVersicherungssummeCLGFV>", FormatJN.EUROWertLong(0));
            }
            setTxCTextIfExists("<varBestehendeAbsicherungCLEUPlusUmgesetzteVersicherungssummeCLEU>", FormatJN.EUROWertLong(szenario.getErwerbsunfaehigkeit().getBestehendeAbsicherung() + szenario.getUmsetzungEu().getUmgesetzteVersicherungssumme()));
        }

        /// <summary>
        /// Adds every chart and image. The charts come from TXTTextGenReportChart, the accident
        /// chart is built here, and the legend images are loaded from resources.
        /// </summary>
        private void setGrafiken()
        {
            // Each chart builder takes the client, the scenario or both. AddChart then encodes the
            // resulting chart image as JPEG.
            AddChart(TXTTextGenReportChart.setChartLebenseinkommen(getKunde()), "<IMAGE_Lebenseinkommen>");
            AddChart(TXTTextGenReportChart.setChartPfegefall(szenario), "<IMAGE_Pflegefall>");
            AddChart(TXTTextGenReportChart.setChartArbeitskarftabsicherung(szenario, getKunde()), "<IMAGE_Arbeitskraftabsicherung>");
            AddChart(TXTTextGenReportChart.setChartKrankengeld(szenario, getKunde()), "<IMAGE_Krankentagegeld-Absicherung>");
            // The caller's pyramid images go in through AddPyramidenImage, so they are encoded as
            // BMP rather than JPEG.
            AddPyramidenImage(imagePyramideAbsicherungsbedarf, "<IMAGE_Pyramide_Absicherungsbedarf>");
            AddPyramidenImage(imagePyramideAbsicherungsluecke, "<IMAGE_Pyramide_Absicherungsluecke>");
            AddPyramidenImage(imagePyramideNachUmsetzung, "<IMAGE_Pyramide_AbsicherungslueckeNachUmsetzung>");
            // The SKV disease chart takes no client or scenario data.
            AddChart(TXTTextGenReportChart.setChartSKVRisken(), "<IMAGE_SKV_NEU-Erkrankungen>");

            // The accident chart is built here at a fixed size in pixels. The report flag asks for
            // colour when the colour graphic setting is configured.
            PieChart3DChartUnfall chartUnfallrisikenUebersicht = new PieChart3DChartUnfall { Width = 516, Height = 195 };
            // The data is set first, then the colour flag. Only after both does AddChart read the
            // chart image.
            chartUnfallrisikenUebersicht.setData();
            chartUnfallrisikenUebersicht.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);
            AddChart(chartUnfallrisikenUebersicht, "<IMAGE_Unfall_Statistik>");

            // The legend squares and arrows are filled separately from the per-product arrows, so
            // the colour key always appears.
            setTxCGrafikIfExists("<varFarbquadratDunkelrot>", LoadImageInStream(ResourceHelper.getResourceImage("KastenDunkelrot.png")));
            setTxCGrafikIfExists("<varFarbquadratRot>", LoadImageInStream(ResourceHelper.getResourceImage("KastenRot.png")));
            setTxCGrafikIfExists("<varFarbquadratGelb>", LoadImageInStream(ResourceHelper.getResourceImage("KastenGelb.png")));
            setTxCGrafikIfExists("<varFarbquadratGruen>", LoadImageInStream(ResourceHelper.getResourceImage("KastenGruen.png")));
            setTxCGrafikIfExists("<varFarbquadratGrau>", LoadImageInStream(ResourceHelper.getResourceImage("KastenGrau.png")));
            setTxCGrafikIfExists("<varPfeilDunkelrot>", LoadImageInStream(ResourceHelper.getResourceImage("PfeilDunkelRot.png")));
            setTxCGrafikIfExists("<varPfeilRot>", LoadImageInStream(ResourceHelper.getResourceImage("PfeilRot.png")));
            setTxCGrafikIfExists("<varPfeilGelb>", LoadImageInStream(ResourceHelper.getResourceImage("PfeilGelb.png")));
            setTxCGrafikIfExists("<varPfeilGruen>", LoadImageInStream(ResourceHelper.getResourceImage("PfeilGruen.png")));
            setTxCGrafikIfExists("<varKreisGrau>", LoadImageInStream(ResourceHelper.getResourceImage("KreisGrau.png")));
        }

        /// <summary>
        /// Pyramid images are embedded as BMP, while charts use JPEG. The stream is disposed by the
        /// using block, so the Close call adds nothing.
        /// </summary>
        private void AddPyramidenImage(Image image, string reportVariable)
        {
            // A new stream is used for each image. ToArray copies the bytes out before the using
            // block disposes the stream.
            using (MemoryStream stream = new MemoryStream())
            {
                image.Save(stream, ImageFormat.Bmp);
                setTxCGrafikIfExists(reportVariable, stream.ToArray());
                stream.Close();
            }
        }

        /// <summary>
        /// The chart's rendered image is encoded to JPEG bytes and placed at the placeholder, if
        /// the template contains it.
        /// </summary>
        private void AddChart(UltraChart chart, string reportVariable)
        {
            // The same pattern as AddPyramidenImage, but the chart image is saved as JPEG.
            using (MemoryStream stream = new MemoryStream())
            {
                chart.Image.Save(stream, ImageFormat.Jpeg);

                setTxCGrafikIfExists(reportVariable, stream.ToArray());
                stream.Close();
            }
        }

        /// <summary>
        /// Builds the table of contents and numbers each section heading from the same counter, so
        /// a section only takes a number when its print setting is ticked. Example: with only
        /// Risikofragen and Auswertung ticked, the text is "1. Risikoprofil", a line break, then
        /// "2. Gesamtergebnis", and both headings get "1." and "2.".
        /// </summary>
        private void setTextNummer()
        {
            // hilfsInhalt collects the contents text. hilfsString is the separator, which stays
            // empty until a second entry needs it. zaehler is the next number to hand out.
            string hilfsInhalt = string.Empty;
            string hilfsString = string.Empty;
            int zaehler = 1;

            // The list is read once and reused for all seven checks.
            IListJN<PrintSettingsDetail> printSettings = PrintSettings.getInstance().getPrintSettingsDetailListe();
            // The first section is written as "1." directly because it can only ever be the first
            // entry, so it needs no leading line break.
            if (PrintSettingsDetail.getPrintSetting(printSettings, "chkPersEinkommen"))
            {
                // The hard-coded "1." always matches zaehler, which is still 1 at this point.
                hilfsInhalt += "1. Persönliche Situation";
                setTxCTextIfExists("<varPersoenlicheSituation>", zaehler + ".");
                zaehler++;
            }

            if (PrintSettingsDetail.getPrintSetting(printSettings, "chkRisikofragen"))
            {
                // The line break goes before an entry only once an earlier entry exists (zaehler >
                // 1), so the list never starts with an empty line.
                if (zaehler > 1)
                {
                    // Once hilfsString is set to a line break, it stays one for every later entry.
                    hilfsString = Environment.NewLine;
                }

                hilfsInhalt += hilfsString + zaehler + ". Risikoprofil";
                setTxCTextIfExists("<varRisikofragen>", zaehler + ".");
                zaehler++;
            }

            if (PrintSettingsDetail.getPrintSetting(printSettings, "chkEinkommen"))
            {
                if (zaehler > 1)
                {
                    hilfsString = Environment.NewLine;
                }

                hilfsInhalt += hilfsString + zaehler + ". Lebenseinkommen";
                setTxCTextIfExists("<varLebenseinkommen>", zaehler + ".");
                zaehler++;
            }

            if (PrintSettingsDetail.getPrintSetting(printSettings, "chkAbsicherungsbedarf"))
            {
                if (zaehler > 1)
                {
                    hilfsString = Environment.NewLine;
                }

                hilfsInhalt += hilfsString + zaehler + ". Absicherungsbedarf";
                setTxCTextIfExists("<varAbsicherungsbedarf>", zaehler + ".");
                zaehler++;
            }

            if (PrintSettingsDetail.getPrintSetting(printSettings, "chkAbsicherungsluecke"))
            {
                if (zaehler > 1)
                {
                    hilfsString = Environment.NewLine;
                }

                hilfsInhalt += hilfsString + zaehler + ". Absicherungslücken";
                setTxCTextIfExists("<varAbsicherungsluecken>", zaehler + ".");
                // Setting the separator again here changes nothing, because zaehler is already
                // above 1 and the next entry's check sets the same value.
                hilfsString = Environment.NewLine;
                zaehler++;
            }

            if (PrintSettingsDetail.getPrintSetting(printSettings, "chkUmsetzung"))
            {
                if (zaehler > 1)
                {
                    hilfsString = Environment.NewLine;
                }

                hilfsInhalt += hilfsString + zaehler + ". Neue Absicherung";
                setTxCTextIfExists("<varAbsicherungsalternativen>", zaehler + ".");
                zaehler++;
            }

            if (PrintSettingsDetail.getPrintSetting(printSettings, "chkAuswertung"))
            {
                if (zaehler > 1)
                {
                    hilfsString = Environment.NewLine;
                }

                // Gesamtergebnis is always the last entry, so its number equals the count of
                // ticked sections.
                hilfsInhalt += hilfsString + zaehler + ". Gesamtergebnis";
                // The last section does not advance zaehler, because nothing after it is numbered.
                setTxCTextIfExists("<varAuswertung>", zaehler + ".");
            }

            // When no setting is ticked, hilfsInhalt stays empty and the contents placeholder
            // receives an empty string.
            setTxCTextIfExists("<varInhalt>", hilfsInhalt);
        }

        /// <summary>
        /// Maps a traffic-light value to its arrow. GRAU and any unlisted value give the grey
        /// circle.
        /// </summary>
        private Image getPfeil(Ampel ampel)
        {
            // The four coloured ratings map to the same arrow resources that setGrafiken loads for
            // the legend.
            switch (ampel)
            {
                case Ampel.Gruen:
                    return ResourceHelper.getResourceImage("PfeilGruen.png");
                case Ampel.Gelb:
                    return ResourceHelper.getResourceImage("PfeilGelb.png");
                case Ampel.Rot:
                    return ResourceHelper.getResourceImage("PfeilRot.png");
                case Ampel.DunkelRot:
                    return ResourceHelper.getResourceImage("PfeilDunkelRot.png");
                default:
                    return ResourceHelper.getResourceImage("KreisGrau.png");
            }
        }
    }
}
