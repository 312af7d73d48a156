/*
 * Fills a report template's text placeholders, one image slot and its show-or-hide regions with
 * the mediator data stored in the user configuration. PrintData is the only public entry point. It
 * reads the Beraterdaten once from the UserConfigManager singleton and writes the general contact
 * fields. It then passes the same report object and data to private helpers for the intermediary
 * status, register office, licensing authority, participations and arbitrators. Regions are marked
 * by ...Start/...Ende marker pairs and go to hideTxCTextConditional with a boolean, where a true
 * condition hides the enclosed text. The class keeps no state of its own, so each call depends
 * only on its argument and the configuration read at that moment.
 */
using System;
using Common_Base.Enums;
using Common_Base.Types;
using Common_Print.TextGenerators;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Beraterdaten;
using Common_Core.UserConfig;

namespace Common_Print.TextGeneratorSubKlassen
{
    /// <summary>
    /// Stateless filler for the mediator section of a report; an instance can be reused for any
    /// number of templates, because every method works only on its parameters.
    /// </summary>
    public sealed class ReportBeraterdaten
    {
        
        /// <summary>
        /// Order matters only where two calls touch the same marker pair; otherwise each helper
        /// sets its own placeholders. The template may omit any placeholder, since the ...IfExists
        /// setters are used for all text and the image.
        /// </summary>
        public void PrintData(TXTextGenReportBasis textGenReportBasis)
        {
            // The whole method reads from this one object, so all fields come from the same
            // configuration snapshot taken here.
            Beraterdaten berater = UserConfigManager.getInstance().getBeraterdaten();


            // Berater allgemein

            textGenReportBasis.setTxCTextIfExists("<varBeraterFirma>", berater.getBerater().getFirma());
            // The branch name, qualification and the other plain fields below are copied through
            // unchanged, with no trimming or formatting.
            textGenReportBasis.setTxCTextIfExists("<varBeraterFiliale>", berater.getBerater().getFiliale());
            // The qualification placeholder is filled from the Abschluss value of the mediator.
            textGenReportBasis.setTxCTextIfExists("<varBeraterQualifikation>", berater.getBerater().getAbschluss());
            // The salutation is stored as an enum and is turned into display text through
            // EnumTextPairProvider before it is inserted.
            textGenReportBasis.setTxCTextIfExists("<varBeraterAnrede>", EnumTextPairProvider.getEnumTextPair(berater.getBerater().getAnrede()).getText());
            // The title is padded so that it can sit directly in front of the first name in the
            // template: for example "Dr." becomes "Dr. ".
            string vartitel = berater.getBerater().getTitel();
            // A null or empty title is left unchanged, so no stray space appears when the mediator
            // has no title.
            if (!string.IsNullOrEmpty(vartitel))
                vartitel += " ";
            // The possibly padded title goes to its own placeholder; the first name follows as a
            // separate placeholder.
            textGenReportBasis.setTxCTextIfExists("<varBeraterTitel>", vartitel);
            textGenReportBasis.setTxCTextIfExists("<varBeraterVorname>", berater.getBerater().getVorname());
            textGenReportBasis.setTxCTextIfExists("<varBeraterName>", berater.getBerater().getName());
            textGenReportBasis.setTxCTextIfExists("<varBeraterStrasse>", berater.getBerater().getAdresse().getStrasse());
            textGenReportBasis.setTxCTextIfExists("<varBeraterHausnummer>", berater.getBerater().getAdresse().getHausnummer());
            textGenReportBasis.setTxCTextIfExists("<varBeraterPLZ>", berater.getBerater().getAdresse().getPlz());
            textGenReportBasis.setTxCTextIfExists("<varBeraterOrt>", berater.getBerater().getAdresse().getOrt());
            // Telephon1 serves as the main phone number and Telephon2 as the mobile number; the
            // matching regions below test the same getters.
            textGenReportBasis.setTxCTextIfExists("<varBeraterTelefon>", berater.getBerater().getKontaktdaten().getTelefon1());
            textGenReportBasis.setTxCTextIfExists("<varBeraterFax>", berater.getBerater().getKontaktdaten().getFax());
            textGenReportBasis.setTxCTextIfExists("<varBeraterMobil>", berater.getBerater().getKontaktdaten().getTelefon2());
            textGenReportBasis.setTxCTextIfExists("<varBeraterMail>", berater.getBerater().getKontaktdaten().getEmail());
            // The post-box value is written here, and its surrounding region is hidden further
            // down when the value is empty.
            textGenReportBasis.setTxCTextIfExists("<varBeraterPostfach>", berater.getBerater().getAdresse().getPostfach());
            // Each optional contact line has its own region, hidden when the value equals
            // string.Empty. A null value does not compare equal to string.Empty, so it leaves the
            // region shown.
            textGenReportBasis.hideTxCTextConditional("<varTelefonVorhandenStart>", "<varTelefonVorhandenEnde>", berater.getBerater().getKontaktdaten().getTelefon1() == string.Empty);
            // The fax block follows the same rule as the telephone block, keyed on getFax.
            textGenReportBasis.hideTxCTextConditional("<varFaxVorhandenStart>", "<varFaxVorhandenEnde>", berater.getBerater().getKontaktdaten().getFax() == string.Empty);
            // The mobile block uses Telephon2, the same getter that fills the mobile placeholder
            // above.
            textGenReportBasis.hideTxCTextConditional("<varMobilVorhandenStart>", "<varMobilVorhandenEnde>", berater.getBerater().getKontaktdaten().getTelefon2() == string.Empty);
            // The e-mail block is hidden only for an exactly empty address.
            textGenReportBasis.hideTxCTextConditional("<varEmailVorhandenStart>", "<varEmailVorhandenEnde>", berater.getBerater().getKontaktdaten().getEmail() == string.Empty);
            // The post-box block uses the same post-box getter that filled the placeholder above.
            textGenReportBasis.hideTxCTextConditional("<varPostfachVorhandenStart>", "<varPostfachVorhandenEnde>", berater.getBerater().getAdresse().getPostfach() == string.Empty);

            //Firmenlogo
            string logo = berater.getBerater().getFirmenlogo();
            // The logo value stored with the mediator is loaded through the report object and the
            // result goes into the graphic slot, if the template has one.
            textGenReportBasis.setTxCGrafikIfExists("<varLogo>", textGenReportBasis.LoadImageInStream(logo));

            // Berater als
            textGenReportBasis.setTxCTextIfExists("<varFungiertBerater>", EnumTextPairProvider.getEnumTextPair(berater.getBeraterStatus().getVermittlerstatus()).getText());
            // Starts as true, meaning the restriction region is hidden, for every status except
            // the four agent and adviser kinds. For example AUSSCHLIESSLICHKEITSVERTRETER gives
            // true and hides it, while MEHRFACHAGENT gives false and shows it.
            bool banzahl1oder2 = (berater.getBeraterStatus().getVermittlerstatus() != Vermittlerstatus.MEHRFACHAGENT) && (berater.getBeraterStatus().getVermittlerstatus() != Vermittlerstatus.VERSICHERUNGSVERTRETER) && (berater.getBeraterStatus().getVermittlerstatus() != Vermittlerstatus.VERSICHERUNGSVERTRETER_341) && (berater.getBeraterStatus().getVermittlerstatus() != Vermittlerstatus.VERSICHERUNGSBERATER);
            // A broker's status is none of the four tested kinds, so the value is true at this
            // point and is then overridden here.
            if (berater.getBeraterStatus().getVermittlerstatus() == Vermittlerstatus.MAKLER)
                banzahl1oder2 = !berater.getBeraterStatus().getMakler().isCheckboxRat();
            // For a broker the region is shown only when the Rat checkbox is set: checkbox set
            // gives false, so the region is shown. The same checkbox also drives the broker's
            // market-analysis region.
            textGenReportBasis.hideTxCTextConditional("<varBeschränkungVorhandenStart>", "<varBeschränkungVorhandenEnde>", banzahl1oder2);

            // All six status helpers run whatever the actual status is. Each one hides its own
            // region unless the status equals its enum value, so only the matching section gets a
            // false condition. Each helper also reads its status sub-object, whether or not that
            // status is active.
            SetBeraterdatenMehrfachagent(textGenReportBasis, berater);
            // Same pattern as the helper above, for the insurance-representative status.
            SetBeraterdatenVersicherungsvertreter(textGenReportBasis, berater);
            // The 341 variant has its own sub-object and its own marker names, separate from the
            // plain representative.
            SetBeraterdatenVersicherungsvertreter341(textGenReportBasis, berater);
            // Same pattern as the helpers above, for the insurance-adviser status.
            SetBeraterdatenVersicherungsberater(textGenReportBasis, berater);
            // The exclusive representative has no information-sheet regions, only the visibility
            // region and the company name.
            SetBeratderdatenAusschliesslichkeitsvertreter(textGenReportBasis, berater);
            // The broker section reads the same Rat checkbox that decided the restriction region
            // above.
            SetBeraterdatenMakler(textGenReportBasis, berater);

            // Register und Aufsichtsbehorde
            SetRegisterstelle(textGenReportBasis, berater);
            // The licensing authority only fills placeholders and hides nothing.
            SetErlaubnisbehoerde(textGenReportBasis, berater);

            //Ombudsleute
            SetBeteiligungen(textGenReportBasis, berater);
            // The count is worked out from the ombudsman names and ranges from 0 to 2.
            if (CheckAnzahlOmbudsleute(berater.getOmbudsleute()) > 0)
            {
                // Both slots are filled whenever at least one ombudsman is named. The slot numbers
                // follow position, not which entry is filled, so with only the second entry named,
                // slot 1 still receives the empty first record.
                SetOmbudslleute(berater.getOmbudsleute().getErsterOmbuds(), "1", textGenReportBasis, berater);
                // The second call sets the same visibility regions again with identical conditions
                // and then fills the placeholders with suffix 2.
                SetOmbudslleute(berater.getOmbudsleute().getZweiterOmbuds(), "2", textGenReportBasis, berater);
            }
            else
            {
                // This branch runs only when the count is 0, so the condition is true and the
                // whole arbitrator region is hidden.
                textGenReportBasis.hideTxCTextConditional("<varSchlichterVorhandenStart>", "<varSchlichterVorhandenEnde>", CheckAnzahlOmbudsleute(berater.getOmbudsleute()) == 0);
            }
        }

        /// <summary>
        /// The two information-sheet regions take opposite conditions from one radio button, so
        /// exactly one of them gets false. For example, a set button shows the no-sheet region and
        /// hides the sheet region.
        /// </summary>
        private void SetBeraterdatenMehrfachagent(TXTextGenReportBasis textGenReportBasis, Beraterdaten berater)
        {
            // The condition is true for every status except MEHRFACHAGENT, so this section is
            // hidden for all other statuses.
            textGenReportBasis.hideTxCTextConditional("<varBeraterIstMehrfachagentStart>", "<varBeraterIstMehrfachagentEnde>", berater.getBeraterStatus().getVermittlerstatus() != Common_Base_Calc.Types.Enums.Vermittlerstatus.MEHRFACHAGENT);
            textGenReportBasis.hideTxCTextConditional("<varKeinInfoblattStart>", "<varKeinInfoblattEnde>", !berater.getBeraterStatus().getMehrfachagent().isRadioButtonKundenInformationNichtAusschliesslich());
            textGenReportBasis.hideTxCTextConditional("<InfoBlattStart>", "<InfoblattEnde>", berater.getBeraterStatus().getMehrfachagent().isRadioButtonKundenInformationNichtAusschliesslich());
            // The list of companies that are not represented exclusively is inserted as a single
            // stored value.
            textGenReportBasis.setTxCTextIfExists("<varGesellschaftMehrfachagent1>", berater.getBeraterStatus().getMehrfachagent().getGesellschaftenNichtAusschliesslichVertreten());
            // One of the two literal German phrases is chosen by the exclusive-representation
            // radio button.
            textGenReportBasis.setTxCTextConditional("<varAusschließlich>", berater.getBeraterStatus().getMehrfachagent().isRadioButtonVertretungAusschliesslich(), "ausschließlich", "nicht ausschließlich");
        }

        /// <summary>
        /// Mirrors the multiple-agent helper, with marker names carrying the Versicherungsvertreter
        /// suffix and data read from the representative sub-object.
        /// </summary>
        private void SetBeraterdatenVersicherungsvertreter(TXTextGenReportBasis textGenReportBasis, Beraterdaten berater)
        {
            // The section is hidden for every status except VERSICHERUNGSVERTRETER.
            textGenReportBasis.hideTxCTextConditional("<varBeraterIstVersicherungsvertreterStart>", "<varBeraterIstVersicherungsvertreterEnde>", berater.getBeraterStatus().getVermittlerstatus() != Common_Base_Calc.Types.Enums.Vermittlerstatus.VERSICHERUNGSVERTRETER);
            textGenReportBasis.hideTxCTextConditional("<varKeinInfoblattVersicherungsvertreterStart>", "<varKeinInfoblattVersicherungsvertreterEnde>", !berater.getBeraterStatus().getVersicherungsvertreter().isRadioButtonKundenInformationNichtAusschliesslich());
            textGenReportBasis.hideTxCTextConditional("<InfoBlattVersicherungsvertreterStart>", "<InfoblattVersicherungsvertreterEnde>", berater.getBeraterStatus().getVersicherungsvertreter().isRadioButtonKundenInformationNichtAusschliesslich());
            // The companies placeholder for this status ends in 1, like the multiple-agent one.
            textGenReportBasis.setTxCTextIfExists("<varGesellschaftVersicherungsvertreter1>", berater.getBeraterStatus().getVersicherungsvertreter().getGesellschaftenNichtAusschliesslichVertreten());
            textGenReportBasis.setTxCTextConditional("<varAusschließlichVersicherungsvertreter>", berater.getBeraterStatus().getVersicherungsvertreter().isRadioButtonVertretungAusschliesslich(), "ausschließlich", "nicht ausschließlich");
        }

        /// <summary>
        /// Same structure as the two helpers above, keyed on VERSICHERUNGSVERTRETER_341 and its own
        /// sub-object.
        /// </summary>
        private void SetBeraterdatenVersicherungsvertreter341(TXTextGenReportBasis textGenReportBasis, Beraterdaten berater)
        {
            textGenReportBasis.hideTxCTextConditional("<varBeraterIstVersicherungsvertreter341Start>", "<varBeraterIstVersicherungsvertreter341Ende>", berater.getBeraterStatus().getVermittlerstatus() != Common_Base_Calc.Types.Enums.Vermittlerstatus.VERSICHERUNGSVERTRETER_341);
            textGenReportBasis.hideTxCTextConditional("<varKeinInfoblattVersicherungsvertreter341Start>", "<varKeinInfoblattVersicherungsvertreter341Ende>", !berater.getBeraterStatus().getVersicherungsvertreter341().isRadioButtonKundenInformationNichtAusschliesslich());
            textGenReportBasis.hideTxCTextConditional("<InfoBlattVersicherungsvertreter341Start>", "<InfoblattVersicherungsvertreter341Ende>", berater.getBeraterStatus().getVersicherungsvertreter341().isRadioButtonKundenInformationNichtAusschliesslich());
            // This companies placeholder has no trailing 1, unlike the equivalent placeholders of
            // the other statuses.
            textGenReportBasis.setTxCTextIfExists("<varGesellschaftVersicherungsvertreter341>", berater.getBeraterStatus().getVersicherungsvertreter341().getGesellschaftenNichtAusschliesslichVertreten());
            textGenReportBasis.setTxCTextConditional("<varAusschließlichVersicherungsvertreter341>", berater.getBeraterStatus().getVersicherungsvertreter341().isRadioButtonVertretungAusschliesslich(), "ausschließlich", "nicht ausschließlich");
        }

        /// <summary>
        /// Same structure again, for VERSICHERUNGSBERATER, reading the adviser sub-object.
        /// </summary>
        private void SetBeraterdatenVersicherungsberater(TXTextGenReportBasis textGenReportBasis, Beraterdaten berater)
        {
            textGenReportBasis.hideTxCTextConditional("<varBeraterIstVersicherungsberaterStart>", "<varBeraterIstVersicherungsberaterEnde>", berater.getBeraterStatus().getVermittlerstatus() != Common_Base_Calc.Types.Enums.Vermittlerstatus.VERSICHERUNGSBERATER);
            textGenReportBasis.hideTxCTextConditional("<varKeinInfoblattVersicherungsberaterStart>", "<varKeinInfoblattVersicherungsberaterEnde>", !berater.getBeraterStatus().getVersicherungsberater().isRadioButtonKundenInformationNichtAusschliesslich());
            textGenReportBasis.hideTxCTextConditional("<InfoBlattVersicherungsberaterStart>", "<InfoblattVersicherungsberaterEnde>", berater.getBeraterStatus().getVersicherungsberater().isRadioButtonKundenInformationNichtAusschliesslich());
            textGenReportBasis.setTxCTextIfExists("<varGesellschaftVersicherungsberater1>", berater.getBeraterStatus().getVersicherungsberater().getGesellschaftenNichtAusschliesslichVertreten());
            textGenReportBasis.setTxCTextConditional("<varAusschließlichVersicherungsberater>", berater.getBeraterStatus().getVersicherungsberater().isRadioButtonVertretungAusschliesslich(), "ausschließlich", "nicht ausschließlich");
        }

        /// <summary>
        /// Only the company the exclusive representative works for is inserted.
        /// </summary>
        private void SetBeratderdatenAusschliesslichkeitsvertreter(TXTextGenReportBasis textGenReportBasis, Beraterdaten berater)
        {
            textGenReportBasis.hideTxCTextConditional("<varBeraterIstAusschließlichStart>", "<varBeraterIstAusschließlichEnde>", berater.getBeraterStatus().getVermittlerstatus() != Common_Base_Calc.Types.Enums.Vermittlerstatus.AUSSCHLIESSLICHKEITSVERTRETER);
            // The value is written even when the section is hidden, because the placeholder is set
            // regardless of status.
            textGenReportBasis.setTxCTextIfExists("<varGesellschaftAusschließlichkeitsvertreter>", berater.getBeraterStatus().getAusschliesslichkeitsvertreter().getTaetigFuerGesellschaft());
        }

        /// <summary>
        /// The broker companies are filled without any status check; visibility depends only on the
        /// region markers.
        /// </summary>
        private void SetBeraterdatenMakler(TXTextGenReportBasis textGenReportBasis, Beraterdaten berater)
        {
            textGenReportBasis.hideTxCTextConditional("<varBeraterIstMaklerStart>", "<varBeraterIstMaklerEnde>", berater.getBeraterStatus().getVermittlerstatus() != Common_Base_Calc.Types.Enums.Vermittlerstatus.MAKLER);
            textGenReportBasis.setTxCTextIfExists("<varGesellschaftMakler>", berater.getBeraterStatus().getMakler().getGesellschaftenDesMaklers());
            // The market-analysis region is hidden when the Rat checkbox is not set, and is shown
            // when it is.
            textGenReportBasis.hideTxCTextConditional("<KeineAusgewogeneMarktuntersuchungStart>", "<keineAusgewogeneMarktuntersuchungEnde>", !berater.getBeraterStatus().getMakler().isCheckboxRat());
        }

        /// <summary>
        /// Fills one arbitrator slot. The number string is appended to every placeholder name, so
        /// "1" targets for example &lt;varFirmaOmbuds1&gt; and "2" targets &lt;varFirmaOmbuds2&gt;.
        /// </summary>
        private void SetOmbudslleute(Berufstaetiger ombudsmann, string ombudsmannnummer, TXTextGenReportBasis textGenReportBasis, Beraterdaten berater)
        {
            // The count is recomputed for each condition and depends only on the two names, so it
            // is the same in both calls.
            textGenReportBasis.hideTxCTextConditional("<varSchlichterVorhandenStart>", "<varSchlichterVorhandenEnde>", CheckAnzahlOmbudsleute(berater.getOmbudsleute()) == 0);
            // With a count of 1 or 2 the condition is false and this region is shown. It is hidden
            // only at 0.
            textGenReportBasis.hideTxCTextConditional("<varEinSchlichterVorhandenStart>", "<varEinSchlichterVorhandenEnde>", CheckAnzahlOmbudsleute(berater.getOmbudsleute()) < 1);
            // Shown only for a count of exactly 1. For example, one named ombudsman gives 1 != 1,
            // which is false, so the region is shown.
            textGenReportBasis.hideTxCTextConditional("<varEinSchlichterTextStart>", "<varEinSchlichterTextEnde>", CheckAnzahlOmbudsleute(berater.getOmbudsleute()) != 1);
            // This region and the following one are shown only when both ombudsmen are named.
            textGenReportBasis.hideTxCTextConditional("<varZweiSchlichterVorhandenStart>", "<varZweiSchlichterVorhandenEnde>", CheckAnzahlOmbudsleute(berater.getOmbudsleute()) != 2);
            textGenReportBasis.hideTxCTextConditional("<varZweiSchlichterTextStart>", "<varZweiSchlichterTextEnde>", CheckAnzahlOmbudsleute(berater.getOmbudsleute()) != 2);
            // Every field of the slot is written, including empty values when that ombudsman has
            // no data.
            textGenReportBasis.setTxCTextIfExists("<varFirmaOmbuds" + ombudsmannnummer + ">", ombudsmann.getFirma());
            // As with the mediator, the salutation enum is converted to text through
            // EnumTextPairProvider.
            textGenReportBasis.setTxCTextIfExists("<varAnredeOmbuds" + ombudsmannnummer + ">", EnumTextPairProvider.getEnumTextPair(ombudsmann.getAnrede()).getText());
            textGenReportBasis.setTxCTextIfExists("<varVornameOmbuds" + ombudsmannnummer + ">", ombudsmann.getVorname());
            textGenReportBasis.setTxCTextIfExists("<varNameOmbuds" + ombudsmannnummer + ">", ombudsmann.getName());
            textGenReportBasis.setTxCTextIfExists("<varStraßeOmbuds" + ombudsmannnummer + ">", ombudsmann.getAdresse().getStrasse());
            textGenReportBasis.setTxCTextIfExists("<varNrOmbuds" + ombudsmannnummer + ">", ombudsmann.getAdresse().getHausnummer());
            textGenReportBasis.setTxCTextIfExists("<varPLZOmbuds" + ombudsmannnummer + ">", ombudsmann.getAdresse().getPlz());
            textGenReportBasis.setTxCTextIfExists("<varOrtOmbuds" + ombudsmannnummer + ">", ombudsmann.getAdresse().getOrt());
            textGenReportBasis.setTxCTextIfExists("<varTelOmbuds" + ombudsmannnummer + ">", ombudsmann.getKontaktdaten().getTelefon1());
            textGenReportBasis.setTxCTextIfExists("<varFaxOmbuds" + ombudsmannnummer + ">", ombudsmann.getKontaktdaten().getFax());
            textGenReportBasis.setTxCTextIfExists("<varMailOmbuds" + ombudsmannnummer + ">", ombudsmann.getKontaktdaten().getEmail());
            textGenReportBasis.setTxCTextIfExists("<varInternetOmbuds" + ombudsmannnummer + ">", ombudsmann.getKontaktdaten().getHomepage());
            // Both salutation-specific regions are passed a true condition, whatever the
            // ombudsman's salutation is.
            textGenReportBasis.hideTxCTextConditional("<varAnredeOmbudsleuteIstFrauStart>", "<varAnredeOmbudsleuteIstFrauEnde>", true);
            textGenReportBasis.hideTxCTextConditional("<varAnredeOmbudsleuteIstHerrStart>", "<varAnredeOmbudsleuteIstHerrEnde>", true);
        }

        /// <summary>
        /// Registration-number data and the register office's own address and contact fields are
        /// filled together.
        /// </summary>
        private void SetRegisterstelle(TXTextGenReportBasis textGenReportBasis, Beraterdaten berater)
        {
            // These two regions take opposite tests, so for any non-null number exactly one is
            // shown. A null number fails both comparisons to string.Empty in the same direction,
            // so the first region is shown and the second is hidden.
            textGenReportBasis.hideTxCTextConditional("<varRegistrierungsnummerVorhandenStart>", "<varRegistrierungsnummerVorhandenEnde>", berater.getRegisterstelle().getRegistrierungsnummer() == string.Empty);
            textGenReportBasis.hideTxCTextConditional("<varKeineRegistrierungsnummerStart>", "<varKeineRegistrierungsnummerEnde>", berater.getRegisterstelle().getRegistrierungsnummer() != string.Empty);
            // The office details come from a nested object inside the register data, separate from
            // the registration number.
            textGenReportBasis.setTxCTextIfExists("<varNameRegisterstelle>", berater.getRegisterstelle().getRegisterStelle().getName());
            textGenReportBasis.setTxCTextIfExists("<varPostfachRegisterstelle>", berater.getRegisterstelle().getRegisterStelle().getAdresse().getPostfach());
            textGenReportBasis.setTxCTextIfExists("<varStraßeRegisterstelle>", berater.getRegisterstelle().getRegisterStelle().getAdresse().getStrasse());
            textGenReportBasis.setTxCTextIfExists("<varNummerRegisterstelle>", berater.getRegisterstelle().getRegisterStelle().getAdresse().getHausnummer());
            textGenReportBasis.setTxCTextIfExists("<PLZRegisterstelle>", berater.getRegisterstelle().getRegisterStelle().getAdresse().getPlz());
            textGenReportBasis.setTxCTextIfExists("<varOrtRegisterstelle>", berater.getRegisterstelle().getRegisterStelle().getAdresse().getOrt());
            textGenReportBasis.setTxCTextIfExists("<varInternetRegisterstelle>", berater.getRegisterstelle().getRegisterStelle().getKontaktdaten().getHomepage());
            textGenReportBasis.setTxCTextIfExists("<varTelRegisterstelle>", berater.getRegisterstelle().getRegisterStelle().getKontaktdaten().getTelefon1());
            textGenReportBasis.setTxCTextIfExists("<varFaxRegisterstelle>", berater.getRegisterstelle().getRegisterStelle().getKontaktdaten().getFax());
            // The number is written even when its region is hidden.
            textGenReportBasis.setTxCTextIfExists("<varRegistrierungsnummer>", berater.getRegisterstelle().getRegistrierungsnummer());
        }

        /// <summary>
        /// Copies the authority's name and postal address; it has no contact-data placeholders and
        /// no conditional regions.
        /// </summary>
        private void SetErlaubnisbehoerde(TXTextGenReportBasis textGenReportBasis, Beraterdaten berater)
        {
            textGenReportBasis.setTxCTextIfExists("<varNameErlaubnisbehoerde>", berater.getErlaubnisbehoerde().getName());
            textGenReportBasis.setTxCTextIfExists("<varPostfachErlaubnisbehoerde>", berater.getErlaubnisbehoerde().getAdresse().getPostfach());
            textGenReportBasis.setTxCTextIfExists("<varStraßeErlaubnisbehoerde>", berater.getErlaubnisbehoerde().getAdresse().getStrasse());
            textGenReportBasis.setTxCTextIfExists("<varNummerErlaubnisbehoerde>", berater.getErlaubnisbehoerde().getAdresse().getHausnummer());
            textGenReportBasis.setTxCTextIfExists("<varPLZErlaubnisbehoerde>", berater.getErlaubnisbehoerde().getAdresse().getPlz());
            textGenReportBasis.setTxCTextIfExists("<varOrtErlaubnisbehoerde>", berater.getErlaubnisbehoerde().getAdresse().getOrt());
        }

        /// <summary>
        /// Decides which participation statements appear and fills the company names and the kind
        /// of participation.
        /// </summary>
        private void SetBeteiligungen(TXTextGenReportBasis textGenReportBasis, Beraterdaten berater)
        {
            // This first pass hides the participations block when the general has-participations
            // flag is false.
            textGenReportBasis.hideTxCTextConditional("<varBeteiligungenVorhandenStart>", "<varBeteiligungenVorhandenEnde>", !berater.getBeteiligungen().isHatBeteiligungen());
            // This is the exact logical negation of the next condition, by De Morgan's rule, so
            // exactly one of the two regions gets false. If any of the four parent or insurer
            // flags is set, the statement saying there is no participation is hidden.
            textGenReportBasis.hideTxCTextConditional("<varKeineBeteiligungVonMutterVersicherungsunternehmenStart>", "<varKeineBeteiligungVonMutterVersicherungsunternehmenEnde>",
                berater.getBeteiligungen().isMutterunternehmenBesitztMehrAlsZehnProzentKapital() ||
                berater.getBeteiligungen().isMutterunternehmenBesitztMehrAlsZehnProzentStimmrechte() ||
                berater.getBeteiligungen().isVersicherungsunternehmenBesitztMehrAlsZehnProzentKapital() ||
                berater.getBeteiligungen().isVersicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte());
            // Hidden only when all four parent and insurer flags are false; setting any one of
            // them shows this region.
            textGenReportBasis.hideTxCTextConditional("<varMutterVersicherungsunternehmenHatBeteiligungAmVermittlungsunternehmenStart>", "<varMutterVersicherungsunternehmenHatBeteiligungAmVermittlungsunternehmenEnde>",
                !berater.getBeteiligungen().isMutterunternehmenBesitztMehrAlsZehnProzentKapital() &&
                !berater.getBeteiligungen().isMutterunternehmenBesitztMehrAlsZehnProzentStimmrechte() &&
                !berater.getBeteiligungen().isVersicherungsunternehmenBesitztMehrAlsZehnProzentKapital() &&
                !berater.getBeteiligungen().isVersicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte());
            // Shows the statement that the mediator holds no participation in an insurer only if
            // neither the capital flag nor the voting-rights flag is set.
            textGenReportBasis.hideTxCTextConditional("<varVermittlungsunternehmenHatKeineBeteiligungAnVersicherungsunternehmenStart>",
                "<varVermittlungsunternehmenHatKeineBeteiligungAnVersicherungsunternehmenEnde>",
                berater.getBeteiligungen().isVermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens() ||
                berater.getBeteiligungen().isVermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens());
            // The complement of the condition above: shown when at least one of the two flags is
            // set.
            textGenReportBasis.hideTxCTextConditional("<varVermittlungsunternehmenHatBeteiligungAnVersicherungsunternehmenStart>",
                "<varVermittlungsunternehmenHatBeteiligungAnVersicherungsunternehmenEnde>",
                !berater.getBeteiligungen().isVermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens() &&
                !berater.getBeteiligungen().isVermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens());
            // Applies a second condition to the participations block used above, true only when
            // all six flags are false. For example, with every flag false it hides the block.
            textGenReportBasis.hideTxCTextConditional("<varBeteiligungenVorhandenStart>", "<varBeteiligungenVorhandenEnde>",
                !berater.getBeteiligungen().isMutterunternehmenBesitztMehrAlsZehnProzentKapital() &&
                !berater.getBeteiligungen().isMutterunternehmenBesitztMehrAlsZehnProzentStimmrechte() &&
                !berater.getBeteiligungen().isVersicherungsunternehmenBesitztMehrAlsZehnProzentKapital() &&
                !berater.getBeteiligungen().isVersicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte() &&
                !berater.getBeteiligungen().isVermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens() &&
                !berater.getBeteiligungen().isVermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens());
            // The insurer name is filled whether or not any participation region is visible.
            textGenReportBasis.setTxCTextIfExists("<varNameVersicherungsunternehmen>", berater.getBeteiligungen().getNameDesVersicherungsunternehmens());
            textGenReportBasis.setTxCTextIfExists("<varNameMutterVersicherungsunternehmen>", berater.getBeteiligungen().getNameDesMutterVersicherungsunternehmens());

            // Any participation kind other than INDIREKT, including an unset value, is shown as
            // "direkt".
            string artdesvermittlers = "direkt";
            if (berater.getBeteiligungen().getArtDerBeteiligung() == BeteiligungsArt.INDIREKT)
            {
                artdesvermittlers = "indirekt";
            }
            textGenReportBasis.setTxCTextIfExists("<varArtBeteiligung>", artdesvermittlers.ToString());
        }

        /// <summary>
        /// Counts the ombudsmen with a non-empty name, giving a result from 0 to 2. The names must
        /// be non-null, because Equals is called on them.
        /// </summary>
        private int CheckAnzahlOmbudsleute(Ombudsleute ombudsleute)
        {
            int zahl = 0;
            // Only the name decides whether the first entry counts; other fields are not checked.
            if (!ombudsleute.getErsterOmbuds().getName().Equals(string.Empty) && !ombudsleute.getErsterOmbuds().getName().Equals(string.Empty))
            {
                zahl++;
            }
            // The second entry counts on its own, so a named second ombudsman with an empty first
            // one still gives 1.
            if (!ombudsleute.getZweiterOmbuds().getName().Equals(string.Empty) && !ombudsleute.getZweiterOmbuds().getName().Equals(string.Empty))
            {
                zahl++;
            }
            // The value returned here decides in PrintData whether the slots are filled, and in
            // SetOmbudslleute which count regions appear.
            return zahl;
        }
    }
}
