/*
 * Fills a report template on existing provision with one tier of the customer's stored entries.
 * The tier is chosen by comparing the selected item's name with three fixed strings.
 * ErsetzeTextvariablen runs the base replacements and then, for the matching tier, builds the
 * table of the main person and, for married customers, of the partner. generateVersorgungschicht
 * reads the stored entries of one person for one tier and writes them as newline-joined columns
 * into the template placeholders. Every tier block whose number is not selected is hidden, so a
 * name matching none of the three hides all of them.
 */
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using EvraRia.Util;
using System.Text;

namespace Common_Print.TextGenerators
{
    public class TXTextGenReportBestehendeVersorgung : TXTextGenReportBasis
    {
        /// <summary>
        /// Its name selects which single tier is printed.
        /// </summary>
        private readonly AuswertungDataObjekt selectedItem;

        /// <summary>
        /// Only stores the item; its name is first read when ErsetzeTextvariablen runs.
        /// </summary>
        public TXTextGenReportBestehendeVersorgung(AuswertungDataObjekt selectedItem)
        {
            this.selectedItem = selectedItem;
        }

        public override string getFilePathVorlage()
        {
            // The file name is appended with no separator added, so the configured template
            // directory string must already end with one.
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonBestehendeVersorgung.doc";
        }

        protected override void ErsetzeTextvariablen()
        {
            // The shared base replacements run before any tier-specific placeholder is set or
            // hidden.
            base.ErsetzeTextvariablen();

            // Exactly one tier block is shown per report; the other tiers' display ranges are
            // hidden.
            bool schichtGewaehlt = selectedItem.getName() == "SCHICHT_EINS";

            if (schichtGewaehlt)
            {
                generateVersorgungschicht(VIPA.VERSORGUNG, "1");
                // The partner table is only generated and shown for married customers.
                if (getKunde().isVerheiratet())
                {
                    generateVersorgungschicht(VIPA.PA, "1");
                }
                hideTxCTextConditional("<var1SchichtPAStart>", "<var1SchichtPAEnde>", !getKunde().isVerheiratet());
            }
            // Hidden whenever the name is not the first tier; for example, "SCHICHT_ZWEI" hides
            // this block, shows the second one and hides the third one.
            hideTxCTextConditional("<var1SchichtAnzeigeStart>", "<var1SchichtAnzeigeEnde>", !schichtGewaehlt);

            // The same flag is reused for each tier, so every hide call below uses only its own
            // tier's comparison.
            schichtGewaehlt = selectedItem.getName() == "SCHICHT_ZWEI";

            if (schichtGewaehlt)
            {
                generateVersorgungschicht(VIPA.VERSORGUNG, "2");
                if (getKunde().isVerheiratet())
                {
                    generateVersorgungschicht(VIPA.PA, "2");
                }
                hideTxCTextConditional("<var2SchichtPAStart>", "<var2SchichtPAEnde>", !getKunde().isVerheiratet());
            }
            hideTxCTextConditional("<var2SchichtAnzeigeStart>", "<var2SchichtAnzeigeEnde>", !schichtGewaehlt);

            schichtGewaehlt = selectedItem.getName() == "SCHICHT_DREI";

            if (schichtGewaehlt)
            {
                generateVersorgungschicht(VIPA.VERSORGUNG, "3");
                if (getKunde().isVerheiratet())
                {
                    generateVersorgungschicht(VIPA.PA, "3");
                }
                hideTxCTextConditional("<var3SchichtPAStart>", "<var3SchichtPAEnde>", !getKunde().isVerheiratet());
            }
            hideTxCTextConditional("<var3SchichtAnzeigeStart>", "<var3SchichtAnzeigeEnde>", !schichtGewaehlt);
        }

        /// <summary>
        /// Writes one person's table for one tier; nummer is the tier digit used in placeholder
        /// names and, converted to a number, to pick the tier's way types.
        /// </summary>
        private void generateVersorgungschicht(VIPA vipa, string nummer)
        {
            StringBuilder textJahr = new StringBuilder();
            StringBuilder textBezeichnung = new StringBuilder();
            StringBuilder textBruttoeinnahmen = new StringBuilder();
            StringBuilder textRentenSteigerung = new StringBuilder();
            StringBuilder textKapitalwertRentenAnsparEnde = new StringBuilder();
            StringBuilder textKapitalwertRentenStart = new StringBuilder();
            var enter = System.Environment.NewLine;
            // Placeholder names carry VI for the main person and PA for the partner.
            var schichtTextID = vipa == VIPA.VERSORGUNG ? "VI" : "PA";

            // nummer must be a numeric string such as "1", "2" or "3", because Convert.ToInt32
            // throws on any other text.
            var versorgungswegType_ = EnumHelper.getValuesSchicht(System.Convert.ToInt32(nummer));
            // The entries come from the chosen person's stored ways, narrowed to the types of this
            // tier.
            var versorgungswegBestand = ListUtil.getVersorgungswegBestandListe(getKunde().getVersorgungssituation().getVersorgungswegeVIPA(vipa),
                                                                            versorgungswegType_, false);

            // A tier without stored entries hides its table and returns before any placeholder is
            // set.
            hideTxCTextConditional("<var" + nummer + "Schicht" + schichtTextID + "Start>", "<var" + nummer + "Schicht" + schichtTextID + "Ende>",
                versorgungswegBestand.size() <= 0);
            if (versorgungswegBestand.size() <= 0)
                return;

            // Row i of every column comes from the same entry, so all columns keep the same order
            // and length.
            for (int i = 0; i < versorgungswegBestand.size(); i++)
            {
                // Each value is prefixed with a newline, so every column starts with an empty line
                // and rows stay aligned.
                textJahr.Append(enter + versorgungswegBestand.get(i).getFaellig());
                textBezeichnung.Append(enter + versorgungswegBestand.get(i).getBezeichnung());
                // The annual gross income is divided by 12 to print a monthly amount, e.g. 12000
                // becomes 1000.
                textBruttoeinnahmen.Append(enter + FormatJN.EUROWert(versorgungswegBestand.get(i).getBruttoeinnahmen() / 12));
                // The pension increase is printed as a percentage, while the other money values
                // are printed in euro format.
                textRentenSteigerung.Append(enter + FormatJN.ProzentWert(versorgungswegBestand.get(i).getRentensteigerung()));
                // Both capital values are collected for every tier but are written only for the
                // third tier below.
                textKapitalwertRentenAnsparEnde.Append(enter + FormatJN.EUROWert(versorgungswegBestand.get(i).getKapitalwertAnsparEndJahrFuerMaske()));
                textKapitalwertRentenStart.Append(enter + FormatJN.EUROWert(versorgungswegBestand.get(i).getKapitalwertRentenStartJahrFuerMaske()));
            }

            setTxCTextIfExists("<varTabJahr" + nummer + "_" + schichtTextID + ">", textJahr.ToString());
            setTxCTextIfExists("<varTabBezeichnung" + nummer + "_" + schichtTextID + ">", textBezeichnung.ToString());
            // This placeholder name contains literal braces and the text "/12", and it must match
            // the template exactly; setTxCTextIfExists is used because a tier's template may lack
            // some of these placeholders.
            setTxCTextIfExists("<varTabBruttoeinnahmen" + nummer + "_{RentenStartJahr}" + "_{" + schichtTextID + "}/12>", textBruttoeinnahmen.ToString());
            setTxCTextIfExists("<varTabRentenSteigerung" + nummer + "_{" + schichtTextID + "}>", textRentenSteigerung.ToString());

            // Capital value columns exist only in the third tier template, so other tiers stop
            // here.
            if (nummer != "3")
                return;

            // Both capital value placeholders use only the person code and not the tier number,
            // since only the third tier reaches this point.
            setTxCTextIfExists("<varTabKapitalWert_{RentenAnsparEndJahr}_{" + schichtTextID + "}>", textKapitalwertRentenAnsparEnde.ToString());
            setTxCTextIfExists("<varTabKapitalWert_{RentenStartJahr}_{" + schichtTextID + "}>", textKapitalwertRentenStart.ToString());
        }
    }
}
