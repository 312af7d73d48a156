/*
 * Fills the Vorsorgeaufwendungen report template by overriding the template path and the
 * text-variable step of TXTextGenReportBasis. ErsetzeTextvariablen first runs the base step. It
 * then builds one OutputVorsorgeaufwendungen from the stored input and hands it to helpers that
 * write formatted euro and percent values into named placeholders, section by section: shared
 * values, the AEG part, the BEG part, the 2004-rule comparison, and the tax savings. Between those
 * steps, calls to hideTxCTextConditional receive flags computed from isSER, isVER, year and the
 * two section switches. From 2020 on, unless isSER is set, the 2004-rule amounts are written as
 * zero, and spouse placeholders are written only for married clients.
 */
using System;
using System.Windows.Forms;
using Common_Base;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Core.Util;
using EvraRia.Util;
using TXTextControl;
using ZaldeNor.Vorsorgeaufwendungen;
using ZaldeNor.Vorsorgeaufwendungen.Base;
using ZaldeNor.Vorsorgeaufwendungen.AD2009;
using ZaldeNor.Vorsorgeaufwendungen.AD2010;
using Common_Core.Model.Adapter;

namespace Common_Print.TextGenerators
{
    /// <summary>
    /// Derives from TXTextGenReportBasis and overrides only the template path and
    /// ErsetzeTextvariablen; every setting is a readonly field fixed by the constructor.
    /// </summary>
    public class TxTextGenVorsorgeaufwendungen : TXTextGenReportBasis
    {
        /// <summary>
        /// Written into &lt;varTitel&gt; as given.
        /// </summary>
        private readonly string titel;
        /// <summary>
        /// Feeds several hide flags and, when false, switches the 2004-rule amounts to zero for
        /// years after 2019.
        /// </summary>
        private readonly Boolean isSER;
        /// <summary>
        /// Read only in hideTxCTextConditional flags; it never affects the zeroing of the 2004-rule
        /// amounts.
        /// </summary>
        private readonly Boolean isVER;
        /// <summary>
        /// Written into &lt;varJahrI&gt; and compared with 2009 and 2019 to build hide flags and to
        /// decide whether 2004-rule amounts are zeroed.
        /// </summary>
        private readonly int year;
        /// <summary>
        /// Negated into the hide flag for its block: false gives true, true gives false.
        /// </summary>
        private readonly Boolean altersvorsorgeaufwendungen;
        /// <summary>
        /// Negated into the hide flag for its block in the same way.
        /// </summary>
        private readonly Boolean sonstigeVorsorgeaufwendungen;
        /// <summary>
        /// Passed to helpers typed as the base, 2009 and 2010 input interfaces, so its type must
        /// convert to each of them; it is also the source of the output object.
        /// </summary>
        private readonly InputVorsorgeaufwendungen inputVorsorgeaufwendungen;

        /// <summary>
        /// Only stores the arguments; no calculation runs here, as the output object is created in
        /// ErsetzeTextvariablen.
        /// </summary>
        public TxTextGenVorsorgeaufwendungen(InputVorsorgeaufwendungen inputVorsorgeaufwendungen, string titel, Boolean isSER, Boolean isVER, int year, Boolean altersvorsorgeaufwendungen, Boolean sonstigeVorsorgeaufwendungen)
        {
            this.inputVorsorgeaufwendungen = inputVorsorgeaufwendungen;
            this.titel = titel;
            this.isSER = isSER;
            this.isVER = isVER;
            this.year = year;
            this.altersvorsorgeaufwendungen = altersvorsorgeaufwendungen;
            this.sonstigeVorsorgeaufwendungen = sonstigeVorsorgeaufwendungen;
        }

        /// <summary>
        /// Concatenates the configured common templates path with the fixed file name; no separator
        /// is inserted, so the configured path must already end with one.
        /// </summary>
        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageVorsorgeaufwendungen.doc";
        }

        /// <summary>
        /// The base replacement runs first, then every helper works on one shared output object, so
        /// all displayed figures come from the same result.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            base.ErsetzeTextvariablen();
            // Built anew on each call from the stored input; helpers read its 2009, 2010 and 2004
            // parts.
            OutputVorsorgeaufwendungen output = new OutputVorsorgeaufwendungen(inputVorsorgeaufwendungen);

            setTxCTextIfExists("<varTitel>", titel);
            // The year goes in as plain integer text, e.g. 2010 becomes "2010".
            setTxCTextIfExists("<varJahrI>", year.ToString());

            // Globale Variablen
            setGlobaleVariablen(inputVorsorgeaufwendungen, output);

            // altersvorsorgeaufwendungen false gives a true flag for this block; true gives false.
            hideTxCTextConditional("<varAltersvorsorgeaufwendungenJaStart>", "<varAltersvorsorgeaufwendungenJaEnde>", !altersvorsorgeaufwendungen);
            hideTxCTextConditional("<varSonstigeVorsorgeaufwendungenJaStart>", "<varSonstigeVorsorgeaufwendungenJaEnde>", !sonstigeVorsorgeaufwendungen);

            // Flag is true only for years after 2009 with isSER and isVER both false: 2010 with
            // both false gives true, 2009 gives false, 2015 with isSER set gives false.
            hideTxCTextConditional("<varAltEinkGJaStart>", "<varAltEinkGJaEnde>", (year > 2009) && !isSER && !isVER);
            // Berechnung bis 2009 Alt. Einkg.
            setVorsorgeaufwendungenAEG(inputVorsorgeaufwendungen, output.getOutputVorsorgeaufwendungen2009());

            // Flag is true for any year up to 2009, or when isSER is set without isVER: 2009 gives
            // true; 2012 with isSER only gives true; 2012 with both set gives false.
            hideTxCTextConditional("<varBuergerEntlGJaStart>", "<varBuergerEntlGJaEnde>", (year <= 2009) || (isSER && !isVER));
            // Berechnung BErlG. 2010
            setVorsorgeaufwendungenBEG(inputVorsorgeaufwendungen, output);

            // Berechnung bis 2004
            setVorsorgeaufwendungenRecht2004(inputVorsorgeaufwendungen, output);

            // Flag is true when isSER or isVER is set; false only when both are false.
            hideTxCTextConditional("<varEinkommenVorsorgeaufwendungenAnzeigeStart>", "<varEinkommenVorsorgeaufwendungenAnzeigeEnde>", isSER || isVER);
            // Flag is false only when isSER is set and isVER is not; every other combination gives
            // true.
            hideTxCTextConditional("<varSteuerersparnisAltEinkGAnzeigeStart>", "<varSteuerersparnisAltEinGAnzeigeEnde>", !isSER || isVER);

            // Annual AEG savings plus a monthly twelfth of it.
            setSteuerersparnisAEG(output);

            // Steuerersparnis Vorsorge 2010
            hideTxCTextConditional("<varKVErsparnisAnzeigeStart>", "<varKVErsparnisAnzeigeEnde>", true);
            // Flag is true whenever isVER is false; the KV block just above always gets a true
            // flag.
            hideTxCTextConditional("<varVorsorgeErsparnisAnzeigeStart>", "<varVorsorgeErsparnisAnzeigeEnde>", !isVER);

            // BEG savings figures, again with a monthly twelfth.
            setSteuerersparnisBEG(output);
        }

        /// <summary>
        /// Writes keys shared by all sections, from the input interface, from the 2009, 2010 and
        /// 2004 parts of output, and from the client given by getKunde(); {VI} keys use
        /// VIPA.InteressentVI, {PA} keys VIPA.EhegattePA.
        /// </summary>
        private void setGlobaleVariablen(IInputVorsorgeaufwendungenBase input, OutputVorsorgeaufwendungen output)
        {
            // Text Pflichtversorgung VI
            setTxCTextIfExists("<varTextPflichtversorgung_{VI}>", VorsorgeaufwendungenTexte.getTextPflichtversorgung(getKunde().getInteressent().getPflichtversorgung()));

            // Summe Basisrente VI
            setTxCTextIfExists("<varSummeBeitragBasisrenteJahrI_{VI}>", FormatJN.EUROWert(output.getInputVorsorgeaufwendungen().getBeitragBasisrente(VIPA.InteressentVI)));

            // Alt.Vorsorgeaufwendungen Höchstbetrag
            setTxCTextIfExists("<varAltersvorsorgeaufwendungenHoechstbetragMitSatzJahrI>", FormatJN.EUROWert(output.getOutputVorsorgeaufwendungen2009().getMaximalAnrechenbareSummeAltersvorsorgeBeitraege2009()));

            // Alt.Vorsorgeaufwendungen vor Arbeitgeberanteil-Abzug
            setTxCTextIfExists("<varAltersvorsorgeaufwendungenVorArbeitgeberanteilAbzugJahrI>", FormatJN.EUROWert(output.getOutputVorsorgeaufwendungen2009().getAnrechenbareSummeAltersvorsorgeBeitraege2009()));

            // Arbeitgeberanteil
            decimal beitragRentenversicherungArbeitgeber = input.getSummeBeitragRentenversicherungArbeitgeber();
            // Read once into a local and formatted with FormatJN.EUROWert, like every amount key
            // here.
            setTxCTextIfExists("<varBeitragRentenversicherungArbeitgeberanteilJahrI_{VI+PA}>", FormatJN.EUROWert(beitragRentenversicherungArbeitgeber));

            // Alt.Vorsorgeaufwendungen i
            setTxCTextIfExists("<varAltersvorsorgeaufwendungenJahrI>", FormatJN.EUROWert(output.getOutputVorsorgeaufwendungen2009().getAbzugsfaehigeAltersvorsorgeAufwendungen2009()));

            // VorsorgeAufwendungen AEG
            setTxCTextIfExists("<varVorsorgeaufwendungenAltEinkGJahrI>", FormatJN.EUROWert(output.getOutputVorsorgeaufwendungen2009().getIngesamtAbzugsfaehig2009()));

            // VorsorgeAufwendungen BEG
            setTxCTextIfExists("<varVorsorgeaufwendungenBuergerEntlGJahrI>", FormatJN.EUROWert(output.getOutputVorsorgeaufwendungen2010().getIngesamtAbzugsfaehig2010()));

            // VorsorgeAufwendungen Guenstigerpruefung
            setTxCTextIfExists("<varVorsorgeaufwendungenGuenstigerpruefungJahrI>", FormatJN.EUROWert(output.getIngesamtAbzugsfaehig2004()));

            // VorsorgeAufwendungen i
            setTxCTextIfExists("<varVorsorgeaufwendungenJahrI>", FormatJN.EUROWert(output.getVorsorgeaufwendungen()));

            // Grenzsteuersatz heute [in %]
            decimal grenzsteuersatzGesamtHeute = Common_Core.Util.SteuerUtil.getGrenzsteuersatzGesamtHeute(getKunde());
            // Computed from the client via SteuerUtil and formatted with FormatJN.ProzentWert,
            // unlike the contribution rate below, which uses ProzentWertShort.
            setTxCTextIfExists("<varGrenzsteuersatzGesamtHeute>", FormatJN.ProzentWert(grenzsteuersatzGesamtHeute));

            // Ehegatte
            if (getKunde().isVerheiratet())
            {
                // Text Pflichtversorgung PA
                setTxCTextIfExists("<varTextPflichtversorgung_{PA}>", VorsorgeaufwendungenTexte.getTextPflichtversorgung(getKunde().getEhegatte().getPflichtversorgung()));

                // Summe Basisrente PA
                setTxCTextIfExists("<varSummeBeitragBasisrenteJahrI_{PA}>", FormatJN.EUROWert(output.getInputVorsorgeaufwendungen().getBeitragBasisrente(VIPA.EhegattePA)));
            }

            // Pflichtversorgung
            decimal beitragRentenversicherungArbeitnehmer = input.getSummeBeitragRentenversicherungArbeitnehmer();
            // Written for every client; for a single client this method leaves the {PA} keys above
            // unset, while {VI+PA} keys like this one always get a value.
            setTxCTextIfExists("<varBeitragPflichtversorgungAltersvorsorgeaufwendungenJahrI_{VI+PA}>", FormatJN.EUROWert(beitragRentenversicherungArbeitnehmer));

            // Basisrente
            decimal summeBeitragBasisrente = input.getBeitragBasisrente();
            // The overload without a person argument feeds the combined {VI+PA} key; the overload
            // taking a VIPA value feeds {VI} and {PA}.
            setTxCTextIfExists("<varSummeBeitragBasisrenteJahrI_{VI+PA}>", FormatJN.EUROWert(summeBeitragBasisrente));

            // Altersvorsorgeaufwendungen
            setTxCTextIfExists("<varBeitragAltersvorsorgeaufwendungenJahrI>", FormatJN.EUROWert(output.getInputVorsorgeaufwendungen().getSummeAltersvorsorgeBeitraege()));

            // Altersvorsorgeaufwendungen aktuelles Jahr Buerger Entl. G. in %
            setTxCTextIfExists("<varAltersvorsorgeaufwendungenSatzAktuellesJahrBEntlG>", FormatJN.ProzentWertShort(input.getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent()));
        }

        /// <summary>
        /// Monthly value is the annual one divided by 12m in decimal before formatting, e.g. 1,200
        /// gives 100 and 1,000 gives 83.333….
        /// </summary>
        private void setSteuerersparnisAEG(OutputVorsorgeaufwendungen output)
        {
            // Sonstige Vorsorgeaufwendungen AEG
            setTxCTextIfExists("<varVorsorgeaufwendungenPlusAltEinkGJahrI>", FormatJN.EUROWert(output.getSonstigeVorsorgeaufwenungenAEG()));

            // Steuerersparnis AEG
            setTxCTextIfExists("<varSteuerersparnisAlterseinkuenftegesetzJahrI>", FormatJN.EUROWert(output.getSteuerersparnisAltEinkG()));

            // SteuerersparnisAEG / 12
            setTxCTextIfExists("<varSteuerersparnisAlterseinkuenftegesetzJahrI/12>", FormatJN.EUROWert(output.getSteuerersparnisAltEinkG() / 12m));
        }

        /// <summary>
        /// Writes the BEG difference against 2009 and the KV/PV savings, the monthly value again
        /// being annual divided by 12m.
        /// </summary>
        private void setSteuerersparnisBEG(OutputVorsorgeaufwendungen output)
        {
            // Differenz BEG+2009
            setTxCTextIfExists("<varVorsorgeaufwendungenPlusBuergerEntlGJahrI_{VarianteAlt}>", FormatJN.EUROWert(output.getDifferenzVorsorgeaufwendungen20102009()));

            // Steuerersparnis BEG (KV+PV)
            setTxCTextIfExists("<varSteuerersparnisKVPVBeitraegeJahrI>", FormatJN.EUROWert(output.getSteuerersparnisKVPVBeitraege()));

            // Steuerersparnis BEG (KV+PV) / 12
            setTxCTextIfExists("<varSteuerersparnisKVPVBeitraegeJahrI /12>", FormatJN.EUROWert(output.getSteuerersparnisKVPVBeitraege() / 12m));
        }

        /// <summary>
        /// Called whatever flag the AEG block received, so its keys are filled even when that block
        /// is hidden.
        /// </summary>
        private void setVorsorgeaufwendungenAEG(IInputVorsorgeaufwendungen2009 input, OutputVorsorgeaufwendungen2009 output)
        {
            setAnzusetzendenVorsorgeaufwendungenAEG();
            setAbzugsfaehigeAltersvorsorgeaufwendungenAEG();
            setAbzugsfaehigeSonstigeVorsorgeaufwendungenAEG(input, output);
        }

        private void setAnzusetzendenVorsorgeaufwendungenAEG()
        {
        }

        private void setAbzugsfaehigeAltersvorsorgeaufwendungenAEG()
        {
        }

        /// <summary>
        /// Pairs the cap, taken from the 2009 input view, with the deductible amount taken from the
        /// 2009 output.
        /// </summary>
        private void setAbzugsfaehigeSonstigeVorsorgeaufwendungenAEG(IInputVorsorgeaufwendungen2009 input, OutputVorsorgeaufwendungen2009 output)
        {
            // Sonstige Vorsorgeaufwendungen G. Aufw hoechst AEG
            setTxCTextIfExists("<varSonstigeVorsorgeaufwendungenAltEinkGHoechstJahrI>", FormatJN.EUROWert(input.getMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2009()));

            // Sonstige Vorsorgeaufwendungen G. Aufw AEG
            setTxCTextIfExists("<varSonstigeVorsorgeaufwendungenAltEinkGJahrI>", FormatJN.EUROWert(output.getAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2009()));
        }

        /// <summary>
        /// Receives the whole output and passes on only its 2010 part; like the AEG section it runs
        /// whether or not the BEG block is hidden.
        /// </summary>
        private void setVorsorgeaufwendungenBEG(IInputVorsorgeaufwendungen2010 input, OutputVorsorgeaufwendungen output)
        {
            setAnzusetzendenVorsorgeaufwendungenBEG();
            setAbzugsfaehigeAltersvorsorgeaufwendungenBEG();
            setAbzugsfaehigeSonstigeVorsorgeaufwendungenBEG(input, output.getOutputVorsorgeaufwendungen2010());
        }

        private void setAnzusetzendenVorsorgeaufwendungenBEG()
        {
        }

        private void setAbzugsfaehigeAltersvorsorgeaufwendungenBEG()
        {
        }

        /// <summary>
        /// Writes the BEG KV/PV and other-expense figures: contribution, non-deductible part and
        /// basic-tariff deductible part, then the cap from the input and two results from the 2010
        /// output.
        /// </summary>
        private void setAbzugsfaehigeSonstigeVorsorgeaufwendungenBEG(IInputVorsorgeaufwendungen2010 input, OutputVorsorgeaufwendungen2010 output)
        {
            // 'Beitrag einschließlich Arbeitgeberzuschuss'
            decimal beitragKrankenPflegeVersicherung = input.getBeitragKrankenPflegeVersicherungGerundet();
            // The rounded KV/PV contribution is read once and used only for this combined {VI+PA}
            // key.
            setTxCTextIfExists("<varBeitragKrankenPflegeversicherungJahrI_{VI+PA}>", FormatJN.EUROWert(beitragKrankenPflegeVersicherung));

            // Nicht abzugsfähiger Krankenversicherungsbeitrag
            setTxCTextIfExists("<varNichtAbzugsfaehigerKrankenVersicherungsbeitragJahrI_{VI+PA}>", FormatJN.EUROWert(input.getNichtAbzugsfaehigeKrankenPflegeVersicherung()));

            // Abzugsfähiger Krankenversicherungsbeitrag Basistarif
            setTxCTextIfExists("<varBeitragKrankenPflegeVersicherungBasistarifJahrI_{VI+PA}>", FormatJN.EUROWert(output.getAbzugsfaehigeKrankenPflegeversicherung2010()));

            // Beitrag Sonstige Vorsorgeaufwendungen
            decimal beitraegeAllerSonstigenVorsorgeaufwendungen = input.getBeitraegeAllerSonstigenVorsorgeaufwendungen();
            // Same input value as the 2004-rule key for other expenses, which gets it again unless
            // the year cutoff replaces it with zero.
            setTxCTextIfExists("<varBeitragSonstigeVorsorgeaufwendungen_{VI+PA}>", FormatJN.EUROWert(beitraegeAllerSonstigenVorsorgeaufwendungen));

            // SonstigeVorsorgeaufwendungen G. Aufw hoechst BEG
            setTxCTextIfExists("<varSonstigeVorsorgeaufwendungenHoechstBuergerEntlGNummer3aJahrI>", FormatJN.EUROWert(input.getMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen()));

            // SonstigeVorsorgeaufwendungen G. Aufw BEG
            setTxCTextIfExists("<varSonstigeVorsorgeaufwendungenBuergerEntlGNummer3aJahrI>", FormatJN.EUROWert(output.getMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2010()));

            // SonstigeVorsorgeaufwendungen G. Aufw BEG
            setTxCTextIfExists("<varSonstigeVorsorgeaufwendungenBuergerEntlGJahrI>", FormatJN.EUROWert(output.getAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010()));
        }

        /// <summary>
        /// Three steps: contributions to be counted, deductible amounts from the 2004 output with
        /// its calculation variant, and the Basisrente increase; each step checks the cutoff !isSER
        /// &amp;&amp; year &gt; 2019 on its own.
        /// </summary>
        private void setVorsorgeaufwendungenRecht2004(IInputVorsorgeaufwendungenBase input, OutputVorsorgeaufwendungen output)
        {
            setAnzusetzendenVorsorgeaufwendungenRecht2004(input, output);
            setAbzugsfaehigeVorsorgeaufwendungenRecht2004(output.getOutputVorsorgeaufwendungen2004(), output.getVorsorgeBerechnungsvarianten2004());
            setErhoehungsbetragBasisrente(input, output.getOutputVorsorgeaufwendungen2004());
        }

        private void setAnzusetzendenVorsorgeaufwendungenRecht2004(IInputVorsorgeaufwendungenBase input, OutputVorsorgeaufwendungen output)
        {
            // isSER false with year 2020 or later writes zero into every contribution key; 2020
            // with isSER set, or 2019 with either flag, gives real values.
            if (!isSER && year > 2019)
            {
                setTxCTextIfExists("<varBeitragSonstigeVorsorgeaufwendungenGuenstigerpruefung_{VI+PA}>", FormatJN.EUROWert(decimal.Zero));
                setTxCTextIfExists("<varBeitragPflichtversorgungGuenstigerpruefungJahrI_{VI}>", FormatJN.EUROWert(decimal.Zero));
                setTxCTextIfExists("<varSummeBeitragBasisrenteGuenstigerpruefungJahrI_{VI}>", FormatJN.EUROWert(decimal.Zero));
                // Spouse keys are zeroed only for married clients, matching the branch below.
                if (getKunde().isVerheiratet())
                {
                    setTxCTextIfExists("<varBeitragPflichtversorgungGuenstigerpruefungJahrI_{PA}>", FormatJN.EUROWert(decimal.Zero));
                    setTxCTextIfExists("<varSummeBeitragBasisrenteGuenstigerpruefungJahrI_{PA}>", FormatJN.EUROWert(decimal.Zero));
                }
                // Returning keeps the real values below from overwriting the zeros.
                return;
            }

            // Sonstige Vorsorgeaufwendungen Kranken-/Pflegeversicherung
            decimal beitraegeAllerSonstigenVorsorgeaufwendungen = input.getBeitraegeAllerSonstigenVorsorgeaufwendungen();
            // This {VI+PA} value comes straight from the input; the {VI} and {PA} values come
            // through output.getInputVorsorgeaufwendungen() with a VIPA argument.
            setTxCTextIfExists("<varBeitragSonstigeVorsorgeaufwendungenGuenstigerpruefung_{VI+PA}>", FormatJN.EUROWert(beitraegeAllerSonstigenVorsorgeaufwendungen));

            // Summe Beitrag Pflichtversorgung I
            setTxCTextIfExists("<varBeitragPflichtversorgungGuenstigerpruefungJahrI_{VI}>", FormatJN.EUROWert(output.getInputVorsorgeaufwendungen().getBeitragRentenversicherungArbeitnehmer(VIPA.InteressentVI)));

            // Summe Basisrente I
            setTxCTextIfExists("<varSummeBeitragBasisrenteGuenstigerpruefungJahrI_{VI}>", FormatJN.EUROWert(output.getInputVorsorgeaufwendungen().getBeitragBasisrente(VIPA.InteressentVI)));

            // Ehegatte
            if (getKunde().isVerheiratet())
            {
                // Summe Beitrag Pflichtversorgung PA
                setTxCTextIfExists("<varBeitragPflichtversorgungGuenstigerpruefungJahrI_{PA}>", FormatJN.EUROWert(output.getInputVorsorgeaufwendungen().getBeitragRentenversicherungArbeitnehmer(VIPA.EhegattePA)));

                // Summe Basisrente PA
                setTxCTextIfExists("<varSummeBeitragBasisrenteGuenstigerpruefungJahrI_{PA}>", FormatJN.EUROWert(output.getInputVorsorgeaufwendungen().getBeitragBasisrente(VIPA.EhegattePA)));
            }
        }

        /// <summary>
        /// The variant is only compared with OhneBasisrente, so every other variant is treated as
        /// with Basisrente.
        /// </summary>
        private void setAbzugsfaehigeVorsorgeaufwendungenRecht2004(OutputVorsorgeaufwendungen2004 output, VorsorgeBerechnungsvarianten vorsorgeBerechnungsvarianten)
        {
            bool ohneBasisrente = (vorsorgeBerechnungsvarianten == VorsorgeBerechnungsvarianten.OhneBasisrente);
            // Set before the cutoff check, so this text is written in both branches.
            setTxCTextIfExists("<varohnemitBasisrente>", VorsorgeaufwendungenTexte.varohnemitBasisrente(ohneBasisrente));

            // Same cutoff as the other 2004 steps: the six computed amounts become zero, while the
            // keys after the branch are always filled from output.
            if (!isSER && year > 2019)
            {
                setTxCTextIfExists("<varAnzusetzendeBeitraegeGuenstigerpruefungJahrI>", FormatJN.EUROWert(decimal.Zero));
                setTxCTextIfExists("<varVorwegabzugJahrI>", FormatJN.EUROWert(decimal.Zero));
                setTxCTextIfExists("<varVorsorgeaufwendungenNachVorwegabzugJahrI>", FormatJN.EUROWert(decimal.Zero));
                setTxCTextIfExists("<varGrundhoechstbetragJahrI>", FormatJN.EUROWert(decimal.Zero));
                setTxCTextIfExists("<varVorsorgeaufwendungenNachGrundhoechstbetragJahrI>", FormatJN.EUROWert(decimal.Zero));
                setTxCTextIfExists("<varHaelftigerHoechstbetragJahrI>", FormatJN.EUROWert(decimal.Zero));
            }
            else
            {
                setTxCTextIfExists("<varAnzusetzendeBeitraegeGuenstigerpruefungJahrI>", FormatJN.EUROWert(output.getSummeBeitraege2004()));
                setTxCTextIfExists("<varVorwegabzugJahrI>", FormatJN.EUROWert(output.getVorwegabzugNachKuerzung2004()));
                setTxCTextIfExists("<varVorsorgeaufwendungenNachVorwegabzugJahrI>", FormatJN.EUROWert(output.getVerbleibendeBeitraegeNachKuerzung2004()));
                setTxCTextIfExists("<varGrundhoechstbetragJahrI>", FormatJN.EUROWert(output.getAnrechenbarerGrundhoechstbetrag2004()));
                setTxCTextIfExists("<varVorsorgeaufwendungenNachGrundhoechstbetragJahrI>", FormatJN.EUROWert(output.getVerbleibendeBeitraegeNachAbzugGrundhoechstbetrag2004()));
                setTxCTextIfExists("<varHaelftigerHoechstbetragJahrI>", FormatJN.EUROWert(output.getAnrechenbarerHaelftigerGrundhoechstbetrag2004()));
            }

            // Filled in every case, so after 2019 without isSER the caps and reduction still show
            // computed values beside zero amounts.
            setTxCTextIfExists("<varVorwegabzugHoechstJahrI>", FormatJN.EUROWert(output.getVorwegabzug2004()));
            setTxCTextIfExists("<varVorwegabzugKuerzungJahrI>", FormatJN.EUROWert(output.getKuerzung2004()));
            setTxCTextIfExists("<varVorwegabzugHoechstNachKuerzungJahrI>", FormatJN.EUROWert(output.getMaxVorwegabzugNachKuerzung2004()));
            setTxCTextIfExists("<varGrundhoechstbetragHoechstJahrI>", FormatJN.EUROWert(output.getMaxGrundhoechstbetrag2004()));
            setTxCTextIfExists("<varHaelftigerHoechstbetragHoechstJahrI>", FormatJN.EUROWert(output.getMaxHaelftigerGrundhoechstbetrag2004()));
        }

        /// <summary>
        /// Writes the Basisrente increase under the same cutoff, then the cap and percentage, which
        /// ignore it.
        /// </summary>
        private void setErhoehungsbetragBasisrente(IInputVorsorgeaufwendungenBase input, OutputVorsorgeaufwendungen2004 output)
        {
            if (!isSER && year > 2019)
            {
                setTxCTextIfExists("<varAnzusetzendeBeitraegeErhoehungsbetragJahrI>", FormatJN.EUROWert(decimal.Zero));
                setTxCTextIfExists("<varErhoehungsbetragBasisrenteJahrI>", FormatJN.EUROWert(decimal.Zero));
            }
            else
            {
                setTxCTextIfExists("<varAnzusetzendeBeitraegeErhoehungsbetragJahrI>", FormatJN.EUROWert(output.getAnrechenbarerBeitragBasisrenteVorpruefung2004()));
                setTxCTextIfExists("<varErhoehungsbetragBasisrenteJahrI>", FormatJN.EUROWert(output.getAnrechenbarerBeitragBasisrente2004()));
            }
            // The cap comes from the 2004 output in both branches.
            setTxCTextIfExists("<varBasisrenteHoechstbetragMitSatzJahrI>", FormatJN.EUROWert(output.getMaxAbzugsfaehigerBeitragBasisrente2004()));
            // Altersvorsorgeaufwendungen in % BEG
            setTxCTextIfExists("<varAltersvorsorgeaufwendungenSatzJahrI>", FormatJN.ProzentWertShort(input.getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent()));
        }
    }
}
