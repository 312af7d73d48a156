/*
 * Fills a report template that lists the customer's personal insurances and property insurances in
 * two sections. The constructor stores the PersonenSachVers object, and ErsetzeTextvariablen runs
 * the base replacements before this report's own. For each group, six column texts are built, and
 * each contract adds one "\n"-ended line to every column, so line n of each column describes the
 * same contract. All twelve columns are then written to their placeholders, and a section is
 * hidden when its list is empty.
 */
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Core.Model.Basisdaten.PersonenSachVersicherungen;
using Common_Core.Util;
using EvraRia.Util;

namespace Common_Print.TextGenerators
{
    public class TXTextGenPersSachVersicherungen : TXTextGenReportBasis
    {
        /// <summary>
        /// Holds both insurance lists; the constructor sets it from its argument.
        /// </summary>
        private readonly PersonenSachVers personenSachVers = new PersonenSachVers();

        public TXTextGenPersSachVersicherungen(PersonenSachVers personensachvers)
        {
            personenSachVers = personensachvers;
        }

        public override string getFilePathVorlage()
        {
            // The fixed file name is appended without a separator, so the configured template
            // directory must end with one.
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlagePersonenSachVersicherungen.doc";
        }

        protected override void ErsetzeTextvariablen()
        {
            // The base replacements run first; after them this report's table columns, the
            // calculation date and the form-feed for "<Seitenumbruch>" are filled.
            base.ErsetzeTextvariablen();
            setPersonenSachVersDaten();
            setTxCTextIfExists("<varDatum>", AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString());
            setTxCTextIfExists("<Seitenumbruch>", "\f");
        }

        protected override void ErsetzeGrafiken() { }

        protected override void ErsetzeTabellen() { }

        private void setPersonenSachVersDaten()
        {
            var versPersonen = personenSachVers.getPersonenVersicherungen();
            var versSachen = personenSachVers.getSachVersicherungen();
            var persTextVertragsende = string.Empty;
            var persTextVersicherungsart = string.Empty;
            var persTextGesellschaft = string.Empty;
            var persTextZahlungsweise = string.Empty;
            var persTextBeitragZahlungsweise = string.Empty;
            var persZuordnung = string.Empty;

            // Each personal insurance adds one line to each of the six columns, in list order.
            if (versPersonen.size() != 0)
                foreach (var versicherung in versPersonen)
                {
                    persTextVertragsende += (versicherung.getVertragsende().getDateTime().ToShortDateString()) + "\n";
                    persTextVersicherungsart += (EnumTextPairProvider.getEnumTextPair(versicherung.getVersicherungsArt()).getText() + "\n");
                    persTextGesellschaft += (versicherung.getGesellschaft()) + "\n";
                    persTextZahlungsweise += (versicherung.getZahlungsweise()) + "\n";
                    // The premium for the payment interval is formatted by FormatJN.EUROWertLong.
                    persTextBeitragZahlungsweise += FormatJN.EUROWertLong((versicherung).getBeitragGemZahlungsweise()) + "\n";
                    // A contract without a VIPA value gets "keine Zuordnung", so this column still
                    // has one line per contract and stays aligned with the others.
                    if (versicherung.getVipa() != null)
                        persZuordnung += (EnumTextPairProvider.getEnumTextPair(versicherung.getVipa()).getText() + "\n");
                    else
                        persZuordnung += ("keine Zuordnung" + "\n");
                }
            var sachTextVertragsende = string.Empty;
            var sachTextVersicherungsart = string.Empty;
            var sachTextGesellschaft = string.Empty;
            var sachTextZahlungsweise = string.Empty;
            var sachTextBeitragZahlungsweise = string.Empty;
            var sachZuordnung = string.Empty;

            // Same column building as for personal insurances, applied to the property insurance
            // list.
            if (versSachen.size() != 0)
                foreach (var versicherung in versSachen)
                {
                    sachTextVertragsende += (versicherung.getVertragsende().getDateTime().ToShortDateString()) + "\n";
                    sachTextVersicherungsart += (EnumTextPairProvider.getEnumTextPair(versicherung.getVersicherungsArt()).getText() + "\n");
                    sachTextGesellschaft += (versicherung.getGesellschaft()) + "\n";
                    sachTextZahlungsweise += (versicherung.getZahlungsweise()) + "\n";
                    sachTextBeitragZahlungsweise += (FormatJN.EUROWertLong(versicherung.getBeitragGemZahlungsweise())) + "\n";
                    if (versicherung.getVipa() != null)
                        sachZuordnung += (EnumTextPairProvider.getEnumTextPair(versicherung.getVipa()).getText() + "\n");
                    else
                        sachZuordnung += ("keine Zuordnung" + "\n");
                }

            // All placeholders are written even for an empty list; they then receive empty
            // strings.
            setTxCTextIfExists("<varTabVertragsendePV>", persTextVertragsende);
            setTxCTextIfExists("<varTabVersicherungsartPV>", persTextVersicherungsart);
            setTxCTextIfExists("<varTabGesellschaftPV>", persTextGesellschaft);
            setTxCTextIfExists("<varTabZahlungsweisePV>", persTextZahlungsweise);
            setTxCTextIfExists("<varTabBeitragZahlungsweisePV>", persTextBeitragZahlungsweise);
            setTxCTextIfExists("<varZuordnungPV>", persZuordnung);

            setTxCTextIfExists("<varTabVertragsendeSV>", sachTextVertragsende);
            setTxCTextIfExists("<varTabVersicherungsartSV>", sachTextVersicherungsart);
            setTxCTextIfExists("<varTabGesellschaftSV>", sachTextGesellschaft);
            setTxCTextIfExists("<varTabZahlungsweiseSV>", sachTextZahlungsweise);
            setTxCTextIfExists("<varTabBeitragZahlungsweiseSV>", sachTextBeitragZahlungsweise);
            setTxCTextIfExists("<varZuordnungSV>", sachZuordnung);

            // A section is hidden when its list has no entries; its columns were already filled
            // with empty text above.
            hideTxCTextConditional("<varPersonenversicherungenStart>", "<varPersonenversicherungenEnde>", (versPersonen.size() <= 0));
            hideTxCTextConditional("<varSachversicherungenStart>", "<varSachversicherungenEnde>", (versSachen.size() <= 0));
        }
    }
}
