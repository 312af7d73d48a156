/*
 * Builds the disclaimer and imprint text for printouts, choosing the wording by the configured
 * program id. The legal-status date switches to the newer configured date once the calculation
 * date reaches it. Program ids without a matching branch get an empty string.
 */
using System;
using EvraRia.Util;
using Common_Base.Config;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;

namespace Common_Print
{
    public class Disclaimer
    {
        /// <summary>
        /// Same as calling the overload with no consultation date and without printing one.
        /// </summary>
        public static string GenerateDisclaimer()
        {
            return GenerateDisclaimer(null, false);
        }

        /// <summary>
        /// beratungsDatum is printed only when it is non-null and mitBeratungsdatum is true.
        /// </summary>
        public static string GenerateDisclaimer(DateTimeJN beratungsDatum, bool mitBeratungsdatum)
        {
            string disclaimer = string.Empty;

            DateTimeJN datumStand = ConfigManager.getInstance().getApplicationSettings().getDatumRechtsstand();

            // compareDate >= 0 means the calculation date is on or after the newer date, so from
            // that day on the newer status date appears in the text.
            if (AppContextProvider.getApplicationContext().getBerechnungsdatum().compareDate(ConfigManager.getInstance().getApplicationSettings().getDatumRechtsstandNeu()) >= 0)
            {
                datumStand = ConfigManager.getInstance().getApplicationSettings().getDatumRechtsstandNeu();               
            }
           
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.iFA
                || ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.iFABeamte
                || ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.BasisRenteOnline
                || ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.RuerupRechner)
            {
                string Programmname = ConfigManager.getInstance().getApplicationSettings().getApplicationName();
                string Impressum = "© Musterfirma AG";
                // Default liability text for the program ids of this branch, ending with the
                // status date and a line break.
                string haftungsausschluss = "Die aufgestellten Berechnungen sind unverbindliche Modellrechnungen. Abhängig von Ihrer - hier nicht geprüften - individuellen steuerlichen Veranlagung können diese Berechnungen auch anders aussehen. Sie basieren auf der aktuellen Steuer- und Sozialgesetzgebung. (Stand: " + datumStand.toShortDateString() + ")\r\n";

                if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.iFABeamte)
                {
                    haftungsausschluss = "Die aufgestellten Berechnungen sind unverbindliche Modellrechnungen. Abhängig von Ihrer - hier nicht geprüften - individuellen steuerlichen Veranlagung können diese Berechnungen für Ihre Finanzierung auch anders aussehen. Sie basieren auf der aktuellen Steuergesetzgebung. (Stand: " + datumStand.toShortDateString() + ")\r\n";
                }
                else if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.VorsorgeCheck
                      || ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.RuerupRechner)
                {
                    haftungsausschluss = "Wichtiger Hinweis: Diese Analyse basiert auf Ihren Angaben. Die Ausführungen und ggf. Berechnungen erheben keinen Anspruch auf Vollständigkeit. Sie sind unverbindlich, erfolgen nach bestem Wissen und Gewissen, berücksichtigen den derzeitigen Kenntnisstand, sowie die aktuellen tarifspezifischen Besonderheiten. Ggf. aufgestellte Berechnungen sind Modellrechnungen und als reine Orientierung zu sehen. Sie ersetzen keine ausführliche Beratung. Es wurden bestimmte Annahmen getroffen, die von den tatsächlichen Gegebenheiten abweichen können. ";
                }

                // Stays null when no date is printed; string concatenation treats null as empty,
                // so the assembled text has no gap.
                string datum = null;
                if (beratungsDatum != null)
                {
                    if (mitBeratungsdatum)
                    {
                        datum = "vom " + beratungsDatum.toShortDateString() + " ";
                    }
                }
                if (ConfigManager.getInstance().getApplicationSettings().getImpressumText() == "ImpressumAAV")
                {
                    Impressum = "© Beispielverlag AG";
                }
                if (ConfigManager.getInstance().getApplicationSettings().getImpressumText() == "ImpressumVP24")
                {
                    Impressum = "© Beispielmedien AG";
                }
                if (ConfigManager.getInstance().getApplicationSettings().getImpressumText() == "ImpressumInstitut")
                {
                    Impressum = "© Musterprüfstelle e.V.";
                }

                // BasisRenteOnline calls the document a consultation; every other program id in
                // this branch calls it an analysis.
                string analyseTyp = "Analyse ";
                if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.BasisRenteOnline)
                {
                    analyseTyp = "Beratung ";
                }

                disclaimer = haftungsausschluss + analyseTyp + datum + "der Software " + Programmname + "; Software fachlich geprüft von der Musterprüfstelle e.V.\r\n" + Programmname + " (Version " + VersionUtilJN.getApplicationProduktversion() + ") " + Impressum;
            }

            // This program id and the next one get complete fixed texts that ignore
            // beratungsDatum; this one still includes the status date and product version.
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.RuerupRechnerVB)
            {
                disclaimer = "Diese Modellrechnung kann und soll Ihren steuerlichen Berater nicht ersetzen.\r\n" +
                "Die Berechnungen sind unverbindliche Modellrechnungen. Abhängig von Ihrer - hier nicht geprüften - individuellen steuerlichen Veranlagung können die hier aufgestellten Berechnungen für Ihre Vorsorge auch anders aussehen. Sie basieren auf der aktuellen Steuer- und Sozialgesetzgebung. (Stand: " + datumStand.toShortDateString() + ")\r\n" +
                "Analyse der Software Beispiel Rürup-Rechner; Software fachlich geprüft von der Musterprüfstelle e.V.\r\n" +
                "Beispiel Rürup-Rechner (Version " + VersionUtilJN.getApplicationProduktversion() + ")                  © Musterfirma AG";
            }

            // This text replaces any earlier value and contains neither date nor version.
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.VorsorgePLANER)
            {
                disclaimer = "Bitte beachten: Diese Informationen sind keine Informationen nach dem Versicherungsvertragsgesetz (VVG), der VVG-Informationspflichtenverordnung (VVG-InfoV), dem Altersvorsorgeverträge-Zertifizierungsgesetz (AltZertG) und der Altersvorsorge-Produktinformationsblattverordnung (AltvPIBV). Der VorsorgePLANER berücksichtigt ausschließlich Produkte der Musterversicherung und unterstützt keine unabhängige Marktanalyse. Bitte beachten Sie auch die Wichtigen Hinweise auf der letzten Seite dieses Dokuments.";
            }

            return disclaimer;
        }
    }
}
