/*
 * Fills the customer-level placeholders of a report template: the marital-status block, the
 * federal state, the contact and address fields, the yearly income, tax and social-insurance
 * totals, and a newline-joined list of the children. PrintData first caches the customer taken
 * from the report object in the kunde field. It then builds a tax service from that customer and
 * sends the computed values through the report's placeholder setters. It ends by calling
 * SetKinder, which reads the same cached customer, so SetKinder is only meaningful after PrintData
 * has set the field.
 */
using Common_Base.Application;
using Common_Base.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Module;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Print.Util;
using System;
using System.Drawing.Imaging;
using ZaldeNor.Steuer.Input;
using System.Windows.Forms;
using Common_Core.Util;

namespace Common_Print.TextGeneratorSubKlassen {
    public sealed class ReportKundendaten {

        /// <summary>
        /// Holds the customer for the current PrintData call; it is set at the start of PrintData
        /// and read through getKunde by both methods.
        /// </summary>
        private Kunde kunde;
        private Kunde getKunde()
        {
            return kunde;
        }
        public void PrintData(TXTextGenReportBasis textGenReportBasis)
        {
            kunde = textGenReportBasis.getKunde();

            // 1.2 Kontaktdaten
            textGenReportBasis.hideTxCTextConditional("<varIstVerheiratetStart>", "<varIstVerheiratetEnde>", getKunde().isVerheiratet() == false);
            textGenReportBasis.setTxCTextIfExists("<varBundesland>", getKunde().getBundesland().getEnumTextPair().getText());

            // 1.2.6 Steuern und Einkommen
            IInputSteuer inputSteuer = new InputSteuer(this.getKunde());
            SteuerService steuerservice = new SteuerService(inputSteuer);

            decimal summeEinnahmenAktuellesJahr = ModulEinkommen.getSummeAlleEinnahmen(this.getKunde());
            // Net income is derived from the customer's income and the total tax that the same
            // service reports on the next line.
            decimal summeNettoeinnahmenAktuellesJahr = ModulEinkommen.getNettoEinkommen(this.getKunde(), steuerservice.getOutput().getSteuerngesamt());
            decimal summeSteuernAktuellesJahr = steuerservice.getOutput().getSteuerngesamt();

            textGenReportBasis.setTxCTextIfExists("<SummeEinnahmenAktuellesJahr>", FormatJN.EUROWert(summeEinnahmenAktuellesJahr));
            textGenReportBasis.setTxCTextIfExists("<SteuernGesamtAktuellesJahr>", FormatJN.EUROWert(summeSteuernAktuellesJahr));
            textGenReportBasis.setTxCTextIfExists("<SummeNettoeinnahmenAktuellesJahr>", FormatJN.EUROWert(summeNettoeinnahmenAktuellesJahr));
            // Monthly net income is the yearly net divided by 12m, so 36,000 gives 3,000.
            textGenReportBasis.setTxCTextIfExists("<SummeNettoeinnahmenAktuellesJahr/12>", FormatJN.EUROWert(summeNettoeinnahmenAktuellesJahr / 12m));

            // The social-insurance total is looked up for the calculation year of the application
            // context and multiplied by 12 before it is formatted.
            Decimal BVBundAufJahr = SozialversicherungsUtil.getSozialversicherungGesamt(getKunde(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
            textGenReportBasis.setTxCTextIfExists("<SozialversicherungGesamtAktuellesJahr>", FormatJN.EUROWert(BVBundAufJahr * 12));

            // Each contact block gets a flag that is true when its value equals the empty string
            // exactly, so these flags stay false for a null value.
            textGenReportBasis.hideTxCTextConditional("<varTelefon1KundeVorhandenStart>", "<varTelefon1KundeVorhandenEnde>", getKunde().getKontaktdaten().getTelefon1() == String.Empty);
            textGenReportBasis.hideTxCTextConditional("<varTelefon2KundeVorhandenStart>", "<varTelefon2KundeVorhandenEnde>", getKunde().getKontaktdaten().getTelefon2() == String.Empty);
            textGenReportBasis.hideTxCTextConditional("<varFaxKundeVorhandenStart>", "<varFaxKundeVorhandenEnde>", getKunde().getKontaktdaten().getFax() == String.Empty);
            textGenReportBasis.hideTxCTextConditional("<varEmailKundeVorhandenStart>", "<varEmailKundeVorhandenEnde>", getKunde().getKontaktdaten().getEmail() == String.Empty);
            textGenReportBasis.hideTxCTextConditional("<varOrtVorhandenJaStart>", "<varOrtVorhandenJaEnde>", getKunde().getAdresse().getOrt() == String.Empty);

            textGenReportBasis.setTxCTextIfExists("<varStraßeKunde>", getKunde().getAdresse().getStrasseUndHausnummer());
            textGenReportBasis.setTxCTextIfExists("<varHausnummerKunde>", getKunde().getAdresse().getHausnummer());
            textGenReportBasis.setTxCTextIfExists("<varPLZKunde>", getKunde().getAdresse().getPlz());
            textGenReportBasis.setTxCTextIfExists("<varOrtKunde>", getKunde().getAdresse().getOrt());
            textGenReportBasis.setTxCTextIfExists("<varTelefon1Kunde>", getKunde().getKontaktdaten().getTelefon1());
            textGenReportBasis.setTxCTextIfExists("<varTelefon2Kunde>", getKunde().getKontaktdaten().getTelefon2());
            textGenReportBasis.setTxCTextIfExists("<varFaxKunde>", getKunde().getKontaktdaten().getFax());
            textGenReportBasis.setTxCTextIfExists("<varEmailKunde>", getKunde().getKontaktdaten().getEmail());
            // Children are handled last and read the customer cached at the top of this method.
            SetKinder(textGenReportBasis);
        }

        /// <summary>
        /// Builds one multi-line string per child column, so the rows of each placeholder line up
        /// child by child.
        /// </summary>
        private void SetKinder(TXTextGenReportBasis textGenReportBasis)
        {
            int nummer = 0;
            string vornamen = String.Empty;
            string geburtsdaten = String.Empty;
            string ausbildungsenden = String.Empty;
            string alle = String.Empty;

            string ausbildungsEndeAlter = String.Empty;
            // Separator that is empty for the first child and a newline from the second child on,
            // so no string starts with a blank line.
            string nl = String.Empty;

            // The flag passed is true when the customer has no children; the loop below then runs
            // zero times and every placeholder receives an empty string.
            textGenReportBasis.hideTxCTextConditional("<varHatKinderStart>", "<varHatKinderEnde>", getKunde().getKinder().size() == 0);


            foreach (IKind kind in getKunde().getKinder())
            {
                // Every child must be the concrete Kind type, or this cast throws
                // InvalidCastException.
                Common_Core.Model.Personendaten.Kind k = (Common_Core.Model.Personendaten.Kind)kind;
                if (nummer > 0)
                {
                    nl = Environment.NewLine;
                }
                vornamen = vornamen + nl + k.getVorname();
                geburtsdaten = geburtsdaten + nl + k.getGeburtsdatum().toShortDateString();
                ausbildungsenden = ausbildungsenden + nl + k.getAusbildungsende().toShortDateString();
                ausbildungsEndeAlter = ausbildungsEndeAlter + nl + k.getAusbildungsEndeAlter();
                // Numbers the children from one: with two children the result is "1.Kind", a
                // newline, then "2.Kind".
                alle = alle + nl + (nummer + 1) + ".Kind";
                nummer++;
            }

            textGenReportBasis.setTxCTextIfExists("<varKindNummer_alleKinder>", alle);
            textGenReportBasis.setTxCTextIfExists("<Vorname_AlleKinder>", vornamen);
            textGenReportBasis.setTxCTextIfExists("<Geburtsdatum_AlleKinder>", geburtsdaten);
            textGenReportBasis.setTxCTextIfExists("<AusbildungsendeDatum_AlleKinder>", ausbildungsenden);
            textGenReportBasis.setTxCTextIfExists("<AusbildungsendeAlter_AlleKinder>", ausbildungsEndeAlter);
        }
    }
}
