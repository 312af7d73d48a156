/*
 * Fills a report template with the insurance and loan figures of a BRASANOR scenario.
 * getFilePathVorlage gives the template path from the configured template folder.
 * ErsetzeTextvariablen casts the customer's scenario, stores its adviser in the shared user
 * configuration, and lets the base class replace the common placeholders. It then writes the
 * insurance values as formatted euro and percent strings, and shows or hides one text block by
 * payment mode. getApplicationProduktversion supplies the product version read from the running
 * assembly's file.
 */
using System.Reflection;
using System.Diagnostics;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Tool_Core.BRASANOR.Model.SzenarioDaten;

namespace Tool_Print.BRASANOR.Print
{
    /// <summary>
    /// TextGenerator der wird für den Kunderreport erzeugt.
    /// </summary>
    public class TXTextGenErmittlungVersicherungsbeitrag : TXTextGenReportBasis
    {

        /// <summary>
        /// Konstruktor
        /// </summary>
        public TXTextGenErmittlungVersicherungsbeitrag()
        {
        }

        public override string getFilePathVorlage()
        {
            // The template is looked up in the common template folder from the application
            // settings. The fixed file name is appended directly, so the configured folder must
            // already end with a path separator.
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageErmittlungVersicherungsbeitrag.doc";
        }

        /// <summary>
        /// Diese Methode ersetzt die Variablen im Text.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            // The scenario must be a BRASANORSzenario; any other type throws an InvalidCastException
            // here.
            BRASANORSzenario szenario = (BRASANORSzenario)getKunde().getSzenario();
            // This runs before the base replacement, so any adviser data the base reads from the
            // shared user configuration belongs to this scenario's adviser. The setting stays in
            // that singleton after the report is built.
            UserConfigManager.getInstance().getBeraterdaten().setBerater(szenario.getBerater());
            base.ErsetzeTextvariablen();
            // The scenario-specific placeholders are filled after the common ones.
            setTextVariablenVersicherungsbeitrag(szenario);
        }
        
       

        /// <summary>
        /// TextVariablen der Versicherungsbeiträge
        /// </summary>
        private void setTextVariablenVersicherungsbeitrag(BRASANORSzenario szenario)
        {
          
            //Illustrierte Kapitalabfindung zum Versorgungsbeginn
            setTxCTextIfExists("<varIllustrierteKapitalabfindung>", szenario.getRentenversicherung().getNoetigeAblaufleistungVersicherung().EUROWert() );

            // summe Beiträge
            setTxCTextIfExists("<varSummeBeitraege>", szenario.getRentenversicherung().getSummeNoetigeBeitraegeVersicherung().EUROWert());

            // summe Wertsteigerungen
            setTxCTextIfExists("<varSummeErtraege>", szenario.getRentenversicherung().getSummeErtraegeVersicherung().EUROWert() );

            // steuerpflichtiger Anteil
            setTxCTextIfExists("<varSteuerpflichtigerAnteil>", szenario.getRentenversicherung().getSteuerpflichtigerAnteilVersicherung().ProzentWert());

            // steuerpflichtiger Ertrag
            setTxCTextIfExists("<varSteuerpflichtigerErtrag>", szenario.getRentenversicherung().getSteuerpflichtigerErtragVersicherung().EUROWert());

            // relevanter Steuersatz
            setTxCTextIfExists("<varRelevanterSteuersatz>", szenario.getRentenversicherung().getRelevanterSteuersatz().ProzentWert());

            //Versicherung – Steuerhöhe
            setTxCTextIfExists("<varSteuerHoehe>", szenario.getRentenversicherung().getSteuerHoeheVersicherung().EUROWert() );

            // Illustriertew Kapitalabfindung
            setTxCTextIfExists("<varIllustrierteKapitalabfindung>", szenario.getRentenversicherung().getNoetigeAblaufleistungVersicherung().EUROWert());
            
            // Wir benötigen den Darlehensbetrag zur Anzeige im Label
            setTxCTextIfExists("<varDarlehenssumme>", szenario.getDarlehensangaben().getDarlehensbetrag().EUROWert() );

            // Darlehenszeit
            setTxCTextIfExists("<varLaufzeit>", szenario.getDarlehensangaben().getLaufzeit().ToString() );

            //nötiger Beitrag pro Jahr
            setTxCTextIfExists("<varNoetigerBeitragJahr>", szenario.getRentenversicherung().getNoetigeBeitraegeJahrVersicherung().EUROWert());

            //Illustrierte Nettoauszahlung
            setTxCTextIfExists("<varNettoauszahlung>", (szenario.getRentenversicherung().getNoetigeAblaufleistungVersicherung() - szenario.getRentenversicherung().getSteuerHoeheVersicherung()).EUROWert());

            // Zahlungsweise nicht 1 x im Jahr
            hideTxCTextConditional("<varZahlungsweiseIstNichtEinmalzahlungStart>",
                                   "<varZahlungsweiseIstNichtEinmalzahlungEnde>",
                                   szenario.getRentenversicherung().getZahlungsweise() == Zahlungsweise.EinmalImJahr);
        }

        protected override string getApplicationProduktversion()
        {
            // The version comes from the version resource of the file that holds the executing
            // assembly, which is the assembly containing this class. It does not come from the
            // calling application.
            FileVersionInfo fileVersion =
                FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly().Location);

            return fileVersion.ProductVersion;
        }
    }
}
