/*
 * Fills the Beratungsprotokoll template from one record object, replacing placeholders with text
 * built from its flags and free texts. The constructor stores the record and reads the adviser
 * data from the UserConfigManager singleton. ErsetzeTextvariablen first has ReportBeraterdaten,
 * ReportKundendaten and ReportPersonendaten print into this generator, then runs one private set
 * method per section. Each method builds a text and writes it with setTxCTextIfExists, or hides a
 * range between a start and an end placeholder with hideTxCTextConditional. The customer comes
 * from getKunde() and drives several wordings through its current program identifier. setVertraege
 * also numbers the later sections, using the same Rat flags that setRat uses to show or hide
 * parts.
 */
using System;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.UserConfig;
using Common_Core.Model.Beraterdaten;
using Common_Core.Model.Personendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using Common_Print.TextGeneratorSubKlassen;

namespace Common_Print.TextGenerators
{
    /// <summary>
    /// TextGenerator für das Beratungsprotokoll
    /// </summary>
    public class TXTextGenBeratungsprotokoll : TXTextGenReportBasis
    {

        /// <summary>
        /// Adviser data read once in the constructor; supplies the adviser's place for
        /// setBeratungsort and the adviser's name for setAnwesende.
        /// </summary>
        private readonly Beraterdaten _berater;
        /// <summary>
        /// The record whose flags and free texts decide what every section shows and whether it is
        /// hidden.
        /// </summary>
        private readonly Beratungsprotokoll _beratungsData;

        public TXTextGenBeratungsprotokoll(Beratungsprotokoll beratungsData)
        {
            this._beratungsData = beratungsData;
            _berater = UserConfigManager.getInstance().getBeraterdaten();
        }

        /// <summary>
        /// The template path is taken from the application settings rather than built here.
        /// </summary>
        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getPathBeratunsgprotokollVorlage();
        }

        /// <summary>
        /// The three report helpers run before the section methods, which then fill this report's
        /// own placeholders. The partner block is hidden when the partner was not present, and the
        /// date is the calculation date from the application context.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            new ReportBeraterdaten().PrintData(this);
            new ReportKundendaten().PrintData(this);
            new ReportPersonendaten().PrintData(this, Common_Base_Calc.Types.Enums.VIPA.VERSORGUNG);
            setBeratungsort();
            setAnwesende();
            setAnlass();
            setGrund();
            setKundenbedarf();
            setVertraege();
            setRat();
            hideTxCTextConditional("<varPAAnwesendStart>", "<varPAAnwesendEnde>", !_beratungsData.isAnwesendEhepartner());
            setTxCTextIfExists("<varDatum>", AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString());
            setTxCTextIfExists("<Seitenumbruch>", "\f");
        }
        /// <summary>
        /// The template has no graphics or tables to replace, so both overrides do nothing.
        /// </summary>
        protected override void ErsetzeGrafiken() { }

        protected override void ErsetzeTabellen() { }

        /// <summary>
        /// The first true flag, checked in the order Interessent, Berater, Sonstiger, picks whose
        /// place is used, so only one place is ever printed. If no flag is set, an empty string
        /// replaces the placeholder.
        /// </summary>
        private void setBeratungsort()
        {
            string text = string.Empty;

            if (_beratungsData.isOrtInteressent())
            {
                text = getKunde().getAdresse().getOrt();
            }
            else if (_beratungsData.isOrtBerater())
            {
                text = _berater.getBerater().getAdresse().getOrt();
            }
            else if (_beratungsData.isOrtSonstiger())
            {
                text = _beratungsData.getTxtSonstigerOrt();
            }

            // Passes the handover flag with two alternative sentences. The positive one embeds the
            // consultation date from the customer's scenario, formatted by toShortDateString.
            setTxCTextConditional("<varBeratungsanalyse>", _beratungsData.isUebergabeAnalyse(),
                    "Die Analyse zum durchgeführten Beratungsgespräch vom " + getKunde().getSzenario().getBeratungsDatum().toShortDateString()
                            + " wurde dem Kunden vom Berater ausgehändigt.", "Eine Beratungsanalyse wurde dem Kunden vom Berater nicht ausgehändigt.");
            setTxCTextIfExists("<varBeratungsort>", text);
        }

        /// <summary>
        /// Builds two parallel columns, labels and names, with one newline-ended line per person
        /// present, so that label line n sits beside name line n. Example: adviser and partner
        /// present gives labels "Berater", "Partner" and names in the same order.
        /// </summary>
        private void setAnwesende()
        {
            string labelAnwesende = string.Empty;
            string textAnwesende = string.Empty;

            if (_beratungsData.isAnwesendBerater())
            {
                labelAnwesende += "Berater" + System.Environment.NewLine;
                textAnwesende += _berater.getBerater().getVorname() + " " + _berater.getBerater().getName() + System.Environment.NewLine;
            }

            if (_beratungsData.isAnwesendInteressent())
            {
                labelAnwesende += "Interessent" + System.Environment.NewLine;
                textAnwesende += getKunde().getInteressent().getVorname() + " " + getKunde().getInteressent().getName() + System.Environment.NewLine;
            }

            if (_beratungsData.isAnwesendEhepartner())
            {
                labelAnwesende += "Partner" + System.Environment.NewLine;
                textAnwesende += getKunde().getEhegatte().getVorname() + " " + getKunde().getEhegatte().getName() + System.Environment.NewLine;
            }

            // The size check keeps a "Weitere Personen" label from appearing with no names beside
            // it.
            if (_beratungsData.isAnwesendWeiterePersonen() && _beratungsData.getListWeiterePersonen().size() > 0)
            {
                var counterWeiterePersonen = 0;
                labelAnwesende += "Weitere Personen" + System.Environment.NewLine;
                // All further persons share one label line. Their names are joined on one line,
                // and that line gets no closing newline.
                foreach (var person in _beratungsData.getListWeiterePersonen())
                {
                    textAnwesende += person.getVorname() + " " + person.getName();
                    // A comma follows every name but the last; for two persons "A B" and "C D" the
                    // result is "A B, C D".
                    if (counterWeiterePersonen < _beratungsData.getListWeiterePersonen().size() - 1)
                        textAnwesende += ", ";
                    counterWeiterePersonen++;
                }
            }
            setTxCTextIfExists("<varAnwesendeLabel>", labelAnwesende);
            setTxCTextIfExists("<varAnwesendeNamen>", textAnwesende);
        }

        /// <summary>
        /// Each set flag adds a line that starts with "- ". Hiding the section depends on
        /// isAnlassVorhanden, not on whether the built text is empty.
        /// </summary>
        private void setAnlass()
        {
            string textAnlass = string.Empty;
            if (_beratungsData.isAnlassKundenwunsch())
            {
                textAnlass += "- Das Beratungsgespräch kam auf Wunsch des Kunden zustande." + System.Environment.NewLine;
            }

            if (_beratungsData.isAnlassEmpfehlungBerater())
            {
                textAnlass += "- Das Beratungsgespräch kam auf Empfehlung des Beraters zustande." + System.Environment.NewLine;
            }

            if (_beratungsData.isAnlassSonstiger())
            {
                textAnlass += "- " + _beratungsData.getTxtSonstigerAnlass() + System.Environment.NewLine;
            }

            setTxCTextIfExists("<varAnlass>", textAnlass);
            hideTxCTextConditional("<varAnlassVorhandenStart>", "<varAnlassVorhandenEnde>", !_beratungsData.isAnlassVorhanden());
        }

        /// <summary>
        /// The wording for both fixed reasons depends on the customer's current program identifier,
        /// compared as exact strings. A free-text reason is added as its own bullet.
        /// </summary>
        private void setGrund()
        {
            string textGrund = string.Empty;
            if (_beratungsData.isGrundBFAInfo())
            {
                // For program "WRR" the first reason reads as a wish to build equity for a home;
                // any other program gets the pension-notice reason.
                if (getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("WRR"))
                {
                    textGrund += "- Wunsch Eigenkapital fürs Eigenheim aufzubauen." + System.Environment.NewLine;
                }
                else
                {
                    textGrund += "- Zusendung des gesetzlichen Rentenbescheids." + System.Environment.NewLine;
                }
            }

            // Three-way choice: "WRR", then "BIO", else the general retirement-provision wording.
            if (_beratungsData.isGrundWunschNachAV())
            {
                if (getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("WRR"))
                {
                    textGrund += "- anstehender Erwerb/ Baubeginn des eigenen Heims." + System.Environment.NewLine;
                }
                else if (getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("BIO"))
                {
                    textGrund += "- Wunsch nach Absicherung biometrischer Risiken." + System.Environment.NewLine;
                }
                else
                {
                    textGrund += "- Wunsch nach Aufbau einer persönlichen Altersvorsorge." + System.Environment.NewLine;
                }
            }

            if (_beratungsData.isGrundWeiterer())
            {
                textGrund += "- " + _beratungsData.getTxtWeitererGrund() + System.Environment.NewLine;
            }

            setTxCTextIfExists("<varGrund>", textGrund);
            // As in setAnlass, visibility follows the record's isGrundVorhanden flag rather than
            // the built text.
            hideTxCTextConditional("<varGrundVorhandenStart>", "<varGrundVorhandenEnde>", !_beratungsData.isGrundVorhanden());
        }

        /// <summary>
        /// Starts from the retirement-needs sentence and replaces it when the program identifier is
        /// "RALNODOR" or "RA", "PVR", "WRR" or "BIO". Any other identifier keeps the default.
        /// </summary>
        private void setKundenbedarf()
        {
            string kundenbedarfVorgegebenerText = "Im Beratungsgespräch wurde der persönliche Versorgungsbedarf sowie die aktuelle Versorgungssituation des Kunden im Alter analysiert.";
            if (getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("RALNODOR") || getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("RA"))
            {
                kundenbedarfVorgegebenerText = "Im Beratungsgespräch wurde der persönliche Versorgungsbedarf sowie die aktuelle Versorgungssituation des Kunden im Falle der Berufsunfähigkeit analysiert.";
            }
            else if (getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("PVR"))
            {
                kundenbedarfVorgegebenerText = "Im Beratungsgespräch wurde der persönliche Versorgungsbedarf sowie die aktuelle Versorgungssituation des Kunden im Pflegefall analysiert.";
            }
            else if (getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("WRR"))
            {
                kundenbedarfVorgegebenerText = "Im Beratungsgespräch wurde dem Kunden die individuelle staatliche Wohn-Riester-Förderung im Wege der Finanzierung eines Eigenheims aufgezeigt.";
            }
            else if (getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("BIO"))
            {
                kundenbedarfVorgegebenerText = "Im Beratungsgespräch wurde der persönliche Versorgungsbedarf des Kunden im Falle des Eintritts eines biometrischen Risikos analysiert.";
            }

            setTxCTextIfExists("<varKundenbedarfVorgegebenerText>", kundenbedarfVorgegebenerText);
            // The further-needs free text is always written; whether it shows depends only on the
            // hide call below.
            setTxCTextIfExists("<varWeitererKundenbedarf>", _beratungsData.getKundenbedarfWeitererWunschText());

            hideTxCTextConditional("<varKundenbedarfAnalyseVorhandenStart>", "<varKundenbedarfAnalyseVorhandenEnde>",
                !_beratungsData.isKundenbedarfAnalyse());
            hideTxCTextConditional("<varWeitererKundenbedarfVorhandenStart>", "<varWeitererKundenbedarfVorhandenEnde>",
                !_beratungsData.isKundenbedarfWeitererWunsch());
        }

        /// <summary>
        /// Splits the contracts by Umgesetzt into an implemented block and a not-implemented block.
        /// Each entry starts with a blank line, lists four fields, then adds reason bullets only
        /// when the contract reports that reasons of that kind exist. The method then numbers the
        /// Rat section, the section for the customer's differing decision and the final section.
        /// </summary>
        private void setVertraege()
        {
            string textVertraegeJa = string.Empty;
            string textVertraegeNein = string.Empty;
            var jaVorhanden = false;
            var neinVorhanden = false;

            foreach (var vertragsBew in _beratungsData.getListVertraege())
            {
                if (vertragsBew.Umgesetzt)
                {
                    jaVorhanden = true;
                    textVertraegeJa += System.Environment.NewLine;
                    textVertraegeJa += "Bezeichnung:\t" + vertragsBew.Bezeichnung + System.Environment.NewLine;
                    textVertraegeJa += "Nummer:\t" + vertragsBew.getNummer() + System.Environment.NewLine;
                    textVertraegeJa += "Tarif:\t\t" + vertragsBew.Tarif + System.Environment.NewLine;
                    textVertraegeJa += "Anbieter:\t" + vertragsBew.Anbieter + System.Environment.NewLine;

                    // Options 1 to 10 use fixed texts from VertragsFragen; option 11 uses the
                    // contract's own free text.
                    if (vertragsBew.isUmsetzungJaVorhanden())
                    {
                        textVertraegeJa += "Gründe für die Empfehlung:" + System.Environment.NewLine;
                        if (vertragsBew.JaFrage1) { textVertraegeJa += "- " + VertragsFragen.getTextJaFrage1() + System.Environment.NewLine; }
                        if (vertragsBew.JaFrage2) { textVertraegeJa += "- " + VertragsFragen.getTextJaFrage2() + System.Environment.NewLine; }
                        if (vertragsBew.JaFrage3) { textVertraegeJa += "- " + VertragsFragen.getTextJaFrage3() + System.Environment.NewLine; }
                        if (vertragsBew.JaFrage4) { textVertraegeJa += "- " + VertragsFragen.getTextJaFrage4() + System.Environment.NewLine; }
                        if (vertragsBew.JaFrage5) { textVertraegeJa += "- " + VertragsFragen.getTextJaFrage5() + System.Environment.NewLine; }
                        if (vertragsBew.JaFrage6) { textVertraegeJa += "- " + VertragsFragen.getTextJaFrage6() + System.Environment.NewLine; }
                        if (vertragsBew.JaFrage7) { textVertraegeJa += "- " + VertragsFragen.getTextJaFrage7() + System.Environment.NewLine; }
                        if (vertragsBew.JaFrage8) { textVertraegeJa += "- " + VertragsFragen.getTextJaFrage8() + System.Environment.NewLine; }
                        if (vertragsBew.JaFrage9) { textVertraegeJa += "- " + VertragsFragen.getTextJaFrage9() + System.Environment.NewLine; }
                        if (vertragsBew.JaFrage10) { textVertraegeJa += "- " + VertragsFragen.getTextJaFrage10() + System.Environment.NewLine; }
                        // The last option is the contract's free-text reason instead of a
                        // catalogue text.
                        if (vertragsBew.JaFrage11) { textVertraegeJa += "- " + vertragsBew.TextWeitererGrundJaFrage + System.Environment.NewLine; }
                    }

                    if (vertragsBew.isAnbieterVorhanden())
                    {
                        textVertraegeJa += "Gründe für die Anbieterauswahl:" + System.Environment.NewLine;
                        if (vertragsBew.Anbieterauswahl1) { textVertraegeJa += "- " + VertragsFragen.getTextAnbieterauswahl1() + System.Environment.NewLine; }
                        if (vertragsBew.Anbieterauswahl2) { textVertraegeJa += "- " + VertragsFragen.getTextAnbieterauswahl2() + System.Environment.NewLine; }
                        if (vertragsBew.Anbieterauswahl3) { textVertraegeJa += "- " + VertragsFragen.getTextAnbieterauswahl3() + System.Environment.NewLine; }
                        if (vertragsBew.Anbieterauswahl4) { textVertraegeJa += "- " + VertragsFragen.getTextAnbieterauswahl4() + System.Environment.NewLine; }
                        if (vertragsBew.Anbieterauswahl5) { textVertraegeJa += "- " + VertragsFragen.getTextAnbieterauswahl5() + System.Environment.NewLine; }
                        if (vertragsBew.Anbieterauswahl6) { textVertraegeJa += "- " + VertragsFragen.getTextAnbieterauswahl6() + System.Environment.NewLine; }
                        if (vertragsBew.Anbieterauswahl7) { textVertraegeJa += "- " + VertragsFragen.getTextAnbieterauswahl7() + System.Environment.NewLine; }
                        if (vertragsBew.Anbieterauswahl8) { textVertraegeJa += "- " + VertragsFragen.getTextAnbieterauswahl8() + System.Environment.NewLine; }
                        if (vertragsBew.Anbieterauswahl9) { textVertraegeJa += "- " + VertragsFragen.getTextAnbieterauswahl9() + System.Environment.NewLine; }
                        // Option 10 takes its text from the contract, like the free-text reason
                        // above.
                        if (vertragsBew.Anbieterauswahl10) { textVertraegeJa += "- " + vertragsBew.TextAnbieterauswahl10 + System.Environment.NewLine; }
                        // This blank line closes the provider-reasons group only when that group
                        // was written.
                        textVertraegeJa += System.Environment.NewLine;
                    }
                }
                else
                {
                    neinVorhanden = true;
                    textVertraegeNein += System.Environment.NewLine;
                    textVertraegeNein += "Bezeichnung:\t" + vertragsBew.Bezeichnung + System.Environment.NewLine;
                    textVertraegeNein += "Nummer:\t\t" + vertragsBew.getNummer() + System.Environment.NewLine;
                    textVertraegeNein += "Tarif:\t\t" + vertragsBew.Tarif + System.Environment.NewLine;
                    textVertraegeNein += "Anbieter:\t\t" + vertragsBew.Anbieter + System.Environment.NewLine;

                    if (vertragsBew.isUmsetzungNeinVorhanden())
                    {
                        textVertraegeNein += "Gründe gegen die Umsetzung:" + System.Environment.NewLine;
                        if (vertragsBew.NeinFrage1) { textVertraegeNein += "- " + VertragsFragen.getTextNeinFrage1() + System.Environment.NewLine; }
                        if (vertragsBew.NeinFrage2) { textVertraegeNein += "- " + VertragsFragen.getTextNeinFrage2() + System.Environment.NewLine; }
                        if (vertragsBew.NeinFrage3) { textVertraegeNein += "- " + VertragsFragen.getTextNeinFrage3() + System.Environment.NewLine; }
                        if (vertragsBew.NeinFrage4) { textVertraegeNein += "- " + VertragsFragen.getTextNeinFrage4() + System.Environment.NewLine; }
                        if (vertragsBew.NeinFrage5) { textVertraegeNein += "- " + VertragsFragen.getTextNeinFrage5() + System.Environment.NewLine; }
                        if (vertragsBew.NeinFrage6) { textVertraegeNein += "- " + VertragsFragen.getTextNeinFrage6() + System.Environment.NewLine; }
                        // Option 7 is the contract's own free-text reason against implementation.
                        if (vertragsBew.NeinFrage7) { textVertraegeNein += "- " + vertragsBew.TextWeitererGrundNeinFrage + System.Environment.NewLine; }
                        textVertraegeNein += System.Environment.NewLine;
                    }
                }
            }
            setTxCTextIfExists("<varVertraegeJa>", textVertraegeJa);
            setTxCTextIfExists("<varVertraegeNein>", textVertraegeNein);

            // Numbering starts at 1 and goes up by one for each visible section. Example: no
            // implemented contract, no Rat flag and one rejected contract give Rat "1." (hidden),
            // differing decision "2." and the final section "3.". If everything is present, the
            // numbers are 2, 3 and 4.
            var zaehlerNummerierung = 1;
            // The implemented-contracts block is hidden with jaVorhanden before it is widened
            // below, so it depends on contracts alone.
            hideTxCTextConditional("<varVertraegeJaVorhandenStart>", "<varVertraegeJaVorhandenEnde>", !jaVorhanden);

            // From here on jaVorhanden means the Rat section is visible: there is an implemented
            // contract, a recommendation or a further piece of advice.
            if (_beratungsData.isRatEmpfehlung() || _beratungsData.isRatWeiterer())
                jaVorhanden = true;

            if (jaVorhanden)
                zaehlerNummerierung++;

            setTxCTextIfExists("<varNummerRatUndBegründung>", zaehlerNummerierung + ".");
            // Hides the whole Rat section; setRat, run afterwards, hides its parts one by one.
            hideTxCTextConditional("<varRatJaVorhandenStart>", "<varRatJaVorhandenEnde>", !jaVorhanden);

            if (neinVorhanden)
                zaehlerNummerierung++;

            setTxCTextIfExists("<varNummerAbweichendeKundenentscheidung>", zaehlerNummerierung + ".");
            hideTxCTextConditional("<varVertraegeNeinVorhandenStart>", "<varVertraegeNeinVorhandenEnde>", !neinVorhanden);

            // The final section is always counted, so its number is between 2 and 4.
            zaehlerNummerierung++;
            setTxCTextIfExists("<varNummerBeschränkungderBeratungsgrundlage>", zaehlerNummerierung + ".");
        }

        /// <summary>
        /// Shows the recommendation part only when isRatEmpfehlung is set, and picks the "WRR"
        /// wording or the default. The further-advice free text is always written; its range is
        /// hidden when isRatWeiterer is false.
        /// </summary>
        private void setRat()
        {
            hideTxCTextConditional("<varRatEmpfehlungVorhandenStart>", "<varRatEmpfehlungVorhandenEnde>", !_beratungsData.isRatEmpfehlung());

            string ratVorgegebenerText = "Unter Berücksichtigung der individuellen Wünsche und Ziele wurde dem Kunden auf Basis der Versorgungsanalyse eine konkrete Empfehlung zur Schließung der Versorgungslücke aufgezeigt.";
            if (getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("WRR"))
            {
                ratVorgegebenerText = "Unter Berücksichtigung der individuellen Wünsche und Ziele wurde dem Kunden die möglichen Riester-Verträge für die Inanspruchnahme der Wohn-Riester-Förderung aufgezeigt.";
            }

            setTxCTextIfExists("<varRatEmpfehlungVorgegebenerText>", ratVorgegebenerText);
            setTxCTextIfExists("<varWeitererRat>", _beratungsData.getRatWeitererText());

            hideTxCTextConditional("<varRatWeitererVorhandenStart>", "<varRatWeitererVorhandenEnde>", !_beratungsData.isRatWeiterer());
        }
    }
}
