/*
 * Fills the personal-data placeholders for the main person or the partner: salutation, name, birth
 * date, occupation group, church-tax status, income and insurance contributions, and the
 * retirement parameters. PrintData caches the customer, chooses the "_{VI}" or "_{PA}" suffix, and
 * works out a cut-off year for income before summing this year's income. A social-insurance
 * service built for the same person provides the pension-insurance contribution, and utility calls
 * provide the health and care contributions. Monthly contributions are multiplied by 12 for the
 * yearly placeholders.
 */
using Common_Base.Application;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Kundendaten;

using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Module;
using Common_Core.Util;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Print.Util;
using System;

using System.Linq;

using System.Windows.Forms;

namespace Common_Print.TextGeneratorSubKlassen
{
    public sealed class ReportPersonendaten
    {
        private Kunde kunde;
        private Kunde getKunde()
        {
            return kunde;
        }
        public void PrintData(TXTextGenReportBasis textGenReportBasis, VIPA vipa)
        {
            kunde = textGenReportBasis.getKunde();

            // Any VIPA value other than PARTNER uses the "_{VI}" suffix.
            string vipaKuerzelPlatzhalter = "_{VI}";
            if (vipa == VIPA.PARTNER)
            {
                vipaKuerzelPlatzhalter = "_{PA}";
            }

            IPerson person = getKunde().getPerson(vipa);
            textGenReportBasis.setTxCTextIfExists("<Geschlecht" + vipaKuerzelPlatzhalter + ">", person.getAnrede().getEnumTextPair().getText());
            // Salutation is "Herrn" only for MAENNLICH; every other value prints "Frau".
            textGenReportBasis.setTxCTextConditional("<Anrede" + vipaKuerzelPlatzhalter + ">", person.getAnrede() == Anrede.MAENNLICH, "Herrn", "Frau");

            // A title, when present, is put in front of the first name with a single space; null
            // and empty titles are both skipped.
            if (String.IsNullOrEmpty(person.getTitel()) == true)
            {
                textGenReportBasis.setTxCTextIfExists("<Vorname" + vipaKuerzelPlatzhalter + ">", person.getVorname());
            }
            else
            {
                textGenReportBasis.setTxCTextIfExists("<Vorname" + vipaKuerzelPlatzhalter + ">", person.getTitel() + " " + person.getVorname());
            }

            textGenReportBasis.setTxCTextIfExists("<Name" + vipaKuerzelPlatzhalter + ">", person.getName());
            textGenReportBasis.setTxCTextIfExists("<Geburtsdatum" + vipaKuerzelPlatzhalter + ">", person.getGeburtsdatum().toShortDateString());
            textGenReportBasis.setTxCTextIfExists("<Berufsgruppe" + vipaKuerzelPlatzhalter + ">", person.getBerufsgruppe().getEnumTextPair().getText());
            textGenReportBasis.setTxCTextConditional("<Kirchensteuerpflichtig" + vipaKuerzelPlatzhalter + ">", person.isKirchensteuerpflichtig(), "Ja", "Nein");

            // wanzahl starts as the year of the pension start date and is only lowered below,
            // never raised.
            int wanzahl = getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear();
            // For a statutory old-age pension, the year is capped at the birth year plus the
            // desired statutory retirement age of the first basic-provision entry, which must be a
            // GesetzlicheRente or the cast throws.
            if (getKunde().getVersorgungssituation().hatGesetzlicheAltersrente(vipa))
            {
                int minWanzahl = getKunde().getPerson(vipa).getGeburtsdatum().addYears(((GesetzlicheRente)getKunde().getVersorgungssituation().getVersorgungsweg(VersorgungswegType.BASISVERSORGUNG, vipa).get(0)).getAlterGewuenschterRenteneintrittGRV()).getYear();

                // Birthdays from the 2nd of December on move that year up by one: born on 15
                // December with a desired age of 67 gives the birth year plus 68.
                if (getKunde().getPerson(vipa).getGeburtsdatum().getDay() >= 2 && getKunde().getPerson(vipa).getGeburtsdatum().getMonth() == 12)
                {
                    minWanzahl = minWanzahl + 1;
                }

                wanzahl = Math.Min(wanzahl, minWanzahl);
            }

            // This year's income is summed up to the wanzahl year worked out above.
            textGenReportBasis.setTxCTextIfExists("<SummeEinnahmenAktuellesJahr" + vipaKuerzelPlatzhalter + ">", FormatJN.EUROWert(ModulEinkommen.getSummeAlleEinnahmenJahrI(person, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), getKunde().getVersorgungssituation().getVersorgungswegListe(), vipa, wanzahl)));
            textGenReportBasis.setTxCTextIfExists("<BezeichnungPflichtversorgung" + vipaKuerzelPlatzhalter + ">", EnumHelper.getLabelTextPflichtversorgung(person.getPflichtversorgung()));


            IInputSozialversicherung inputSozialversicherung = new InputSozialversicherung(getKunde(), vipa);
            SozialversicherungService sozialversicherungService = new SozialversicherungService(inputSozialversicherung);

            // The monthly employee pension-insurance contribution is multiplied by 12 for the
            // yearly figure.
            textGenReportBasis.setTxCTextIfExists("<BeitragPflichtversorgungAktuellesJahr" + vipaKuerzelPlatzhalter + ">", FormatJN.EUROWert(sozialversicherungService.getOutputRV().getBeitragAN() * 12));


            textGenReportBasis.setTxCTextIfExists("<StatusKrankenversicherung" + vipaKuerzelPlatzhalter + ">", person.getSozialversicherungsdaten().getStatusKrankenversicherung().getEnumTextPair().getText());
            // The health and care contribution is printed twice: yearly (monthly value times 12)
            // and monthly.
            textGenReportBasis.setTxCTextIfExists("<BeitragKrankenPflegeVersicherungAktuellesJahr" + vipaKuerzelPlatzhalter + ">", FormatJN.EUROWert(SozialversicherungsUtil.getBeitragKPV(getKunde(), vipa) * 12));
            textGenReportBasis.setTxCTextIfExists("<BeitragKrankenPflegeVersicherungAktuellesJahr" + vipaKuerzelPlatzhalter + "/12>", FormatJN.EUROWert(SozialversicherungsUtil.getBeitragKPV(getKunde(), vipa)));
            // The label is wrapped as "- " followed by the description and " pro Monat".
            textGenReportBasis.setTxCTextIfExists("<varTextSozialversicherung" + vipaKuerzelPlatzhalter + ">", "- " + SozialversicherungTexte.getBezeichnungSozialversicherung(vipa, getKunde()) + " pro Monat");

            textGenReportBasis.setTxCTextIfExists("<varAlterTodesjahr" + vipaKuerzelPlatzhalter + ">", getKunde().getGrunddatenOutputs().getLebenserwartungGesamtJahre(vipa).ToString());
            textGenReportBasis.setTxCTextIfExists("<varAnzahlHochschuljahre" + vipaKuerzelPlatzhalter + ">", person.getGrunddaten().getAnzahlSchulHochschuljahreUeber17().ToString());
            textGenReportBasis.setTxCTextIfExists("<varRentenBeginnJahr" + vipaKuerzelPlatzhalter + ">", getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear().ToString());
            textGenReportBasis.setTxCTextIfExists("<varGesRenteSteigerung" + vipaKuerzelPlatzhalter + ">", FormatJN.ProzentWert(person.getSozialversicherungsdaten().getSteigerungGesetzlicheRente()));
            textGenReportBasis.setTxCTextIfExists("<varGehaltssteigerung" + vipaKuerzelPlatzhalter + ">", FormatJN.ProzentWert(person.getEinnahmen().getBruttogehalt().getGehaltssteigerung()));
            textGenReportBasis.setTxCTextIfExists("<varRentenBeginnAlter" + vipaKuerzelPlatzhalter + ">", getKunde().getGrunddatenOutputs().getRentenbeginnAlter(vipa).ToString());
            // The retirement age is printed both as the regular value and as the VALBEREL variant,
            // each in its own placeholder.
            textGenReportBasis.setTxCTextIfExists("<varRentenBeginnAlterVALBEREL" + vipaKuerzelPlatzhalter + ">", getKunde().getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(vipa).ToString());
        }
    }
}
