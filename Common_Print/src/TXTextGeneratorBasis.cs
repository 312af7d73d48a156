/*
 * Fills a TX Text Control document from a Word template and returns that control for printing. A
 * subclass supplies the template path and overrides the three Ersetze hooks. In those hooks it
 * calls the public and protected helpers to replace text markers, insert JPEG images, and delete
 * or keep marked ranges in the body and in headers and footers. The control must be handed in
 * through setTxControl before any other call, since every helper works on it and on its current
 * selection. When page numbers are requested, starteTextgenerierung adds a header and a footer.
 * SetzeSeitennummern then writes a footer text chosen by program setting and adds a page number
 * field.
 */
using System;
using System.IO;
using System.Windows.Forms;

using TXTextControl;

using Infragistics.Win.UltraWinChart;

using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types;
using EvraRia.IO;
using EvraRia.Util;
using Common_Print.Interfaces;

namespace Common_Print
{
    /// <summary>
    /// Base for template generators. Each subclass decides only which file is loaded and which
    /// markers are replaced; the load order and the footer logic stay here.
    /// </summary>
    public abstract class TXTextGeneratorBasis : ITXTextGenerator
    {
        #region Variablen

        /// <summary>
        /// The control every method reads and edits. It stays null until setTxControl is called,
        /// and any method that reaches it before then fails on it.
        /// </summary>
        private TextControl txControl;

        #endregion

        #region Abstrakte Methoden

        /// <summary>
        /// Path of the Word template that starteTextgenerierung loads. If no file exists at this
        /// path, nothing is loaded and the control is returned as it was handed in.
        /// </summary>
        public abstract string getFilePathVorlage();
        #endregion

        /// <summary>
        /// Must be called before starteTextgenerierung or any replacement helper, because they all
        /// go through getTxControl.
        /// </summary>
        public void setTxControl(
            TextControl value
        )
        {
            this.txControl = value;
        }

        public TextControl getTxControl()
        {
            return this.txControl;
        }

        /// <summary>
        /// Loads the template, runs the hooks in the order text, graphics, tables, and optionally
        /// builds the footer. The flags for consultation date and disclaimer only take effect when
        /// mitSeitennummern is true, since only then is SetzeSeitennummern reached.
        /// </summary>
        public TextControl starteTextgenerierung(
            DateTimeJN beratungsDatum,
            Boolean mitBeratungsdatum,
            Boolean mitDisclaimer,
            Boolean mitSeitennummern
        )
        {
            // Passed to Load so that it can receive the template's page size and margins, which
            // are copied onto the control further down.
            LoadSettings txLoadSettings = new LoadSettings();

            if (FileUtilJN.existsFile(
                    this.getFilePathVorlage()))
            {
                // The template is read as a Word document. This replaces whatever the control held
                // before, so the markers the hooks look for come from the template file.
                this.getTxControl().Load(
                        this.getFilePathVorlage(),
                        TXTextControl.StreamType.MSWord,
                        txLoadSettings
                );

                // SetzeSeitennummern reads the footer through GetItem, so the footer must exist
                // before it runs. The header is added here as well.
                if (mitSeitennummern)
                {
                    this.getTxControl().HeadersAndFooters.Add(TXTextControl.HeaderFooterType.Header);
                    this.getTxControl().HeadersAndFooters.Add(TXTextControl.HeaderFooterType.Footer);
                }

                // Takes the page size and margins from the template as reported by the load
                // settings, not from the control's own defaults.
                this.getTxControl().PageSize = txLoadSettings.PageSize;
                this.getTxControl().PageMargins = txLoadSettings.PageMargins;

                // The hooks run after loading, so they see the template's markers. Graphics and
                // tables come after text, so markers that text replacement removes are no longer
                // present for them.
                ErsetzeTextvariablen();

                ErsetzeGrafiken();

                ErsetzeTabellen();

                if (mitSeitennummern)
                {
                    SetzeSeitennummern(
                            beratungsDatum,
                            mitBeratungsdatum,
                            mitDisclaimer);
                }
            }

            // Returned even when the template was missing; in that case the control is unchanged.
            return this.getTxControl();
        }

        /// <summary>
        /// True when Find, searching from position 0, locates the text anywhere in the body. Find
        /// returns the match position, for example 42, or a negative value when nothing matches.
        /// </summary>
        private Boolean existsVariable(
            String variable
        )
        {
            Boolean exMe = false;

            if (this.getTxControl().Find(
                    variable,
                    0,
                    TXTextControl.FindOptions.NoMessageBox) >= 0)
            {
                exMe = true;
            }

            return exMe;
        }

        /// <summary>
        /// Replaces every occurrence of variable in the body with text. Each pass finds the first
        /// remaining occurrence from position 0 and overwrites it. The loop ends once Find no
        /// longer locates the marker. With three occurrences, the loop makes three replacing passes
        /// and one final pass that finds nothing.
        /// </summary>
        public void setTxCTextIfExists(
            String variable,
            String text
        )
        {
            Int32 intStart = 0;
            Boolean suche = false;

            // A null text becomes empty, so the marker is removed rather than left in place.
            if (text == null)
            {
                text = String.Empty;
            }

            do
            {
                try
                {
                    if (this.getTxControl().Find(
                            variable,
                            intStart,
                            TXTextControl.FindOptions.NoMessageBox) >= 0)
                    {
                        // Searches again from 0 so that the first occurrence is the one handled.
                        // setTxCText writes into the current selection, so it depends on this Find
                        // leaving the match selected.
                        intStart = this.getTxControl().Find(
                                variable,
                                0,
                                TXTextControl.FindOptions.NoMessageBox);

                        this.setTxCText(
                                text);

                        suche = true;
                    }
                    else
                    {
                        suche = false;
                        intStart = 0;
                    }
                }
                catch (Exception ex)
                {
                    // Exceptions are only logged. suche keeps its value from the previous pass, so
                    // an exception on the first pass ends the loop.
                    AppContextProvider.getApplicationContext().getLogger().debug(
                            "setTxCTextIfExists -> Exception: ", ex);
                }
            }
            while (suche);
        }

        /// <summary>
        /// Replaces the first occurrence of variable in each header and footer. Unlike the body
        /// version, a null text becomes a single space, and only one occurrence per header or
        /// footer is handled.
        /// </summary>
        protected void setTxHeaderCTextIfExists(
            String variable,
            String text
        )
        {
            Int32 intStart;
            TXTextControl.HeaderFooter hf;

            // A single space, not an empty string, is what a null text turns into here.
            if (text == null)
            {
                text = " ";
            }

            try
            {
                // Every header and footer is visited. An exception in any of them is caught below
                // and ends the loop, so the remaining ones are left untouched.
                foreach (object hfObject in this.getTxControl().HeadersAndFooters)
                {
                    hf = (TXTextControl.HeaderFooter)hfObject;

                    // The selection is collapsed to the start before its Text is searched.
                    // intStart is the offset within that text.
                    hf.Selection.Start = 0;
                    hf.Selection.Length = 0;

                    intStart = hf.Selection.Text.IndexOf(variable);

                    if (intStart != -1)
                    {
                        hf.Selection.Start = intStart;
                        hf.Selection.Length = variable.Length;

                        // If selecting at intStart did not yield exactly the marker, the selection
                        // is moved back by one character and taken again with the marker's length.
                        if (hf.Selection.Length != variable.Length
                            || hf.Selection.Text != variable)
                        {
                            hf.Selection.Start = intStart - 1;
                            hf.Selection.Length = variable.Length;
                        }

                        // The marker is replaced inside the selected text and the result written
                        // back. When the selection holds only the marker, this simply puts text in
                        // its place.
                        String result = hf.Selection.Text.Replace(variable, text);

                        hf.Selection.Text = result;
                    }
                }
            }
            catch (Exception ex) 
            {
                AppContextProvider.getApplicationContext().getLogger().debug(
                        "setTxHeaderCTextIfExists -> Exception: ", ex);
            }
        }

        /// <summary>
        /// When condition is true, the header or footer range from the start marker through the end
        /// of the end marker is deleted. Otherwise only both markers are removed and the content
        /// between them stays.
        /// </summary>
        protected void hideHeaderTxCTextConditional(
            string variableStart, 
            string variableEnde, 
            bool condition)
        {
            try
            { 
                if (condition)
                {
                    Int32 intStart;
                    Int32 intEnde;
                    TXTextControl.HeaderFooter hf;

                    foreach (object hfObject in this.getTxControl().HeadersAndFooters)
                    {
                        hf = (TXTextControl.HeaderFooter)hfObject;

                        hf.Selection.Start = 0;
                        hf.Selection.Length = 0;

                        // Both markers are looked up in the same header or footer text. The range
                        // removed begins at the start marker and ends after the end marker.
                        intStart = hf.Selection.Text.IndexOf(variableStart);
                        intEnde = hf.Selection.Text.IndexOf(variableEnde);

                        // Example: a start marker at 5 and a 4-character end marker at 20 give a
                        // selection starting at 5 with length 20 - 5 + 4 = 19, which is then
                        // cleared.
                        hf.Selection.Start = intStart;
                        hf.Selection.Length = intEnde - intStart + variableEnde.Length;
                        hf.Selection.Text = String.Empty;
                    }
                }
                else
                {
                    // Each marker goes through setTxHeaderCTextIfExists with an empty string,
                    // which removes its first occurrence in each header and footer.
                    setTxHeaderCTextIfExists(variableStart, String.Empty );
                    setTxHeaderCTextIfExists(variableEnde, String.Empty);
                }
            }
            catch (Exception ex)
            {
                AppContextProvider.getApplicationContext().getLogger().debug(
                        "hideHeaderTxCTextConditional -> Exception: ", ex);
            }
        }

        /// <summary>
        /// Writes ifText into every occurrence of variable only when condition is true. Both false
        /// and null select elseText, which defaults to empty and so removes the marker.
        /// </summary>
        public void setTxCTextConditional(
            String variable,
            Boolean? condition,
            String ifText,
            String elseText = ""
        )
        {
            Boolean ifCondition = true;

            // Comparing the nullable with true yields false for null, so null follows the else
            // branch.
            if (condition == ifCondition)
            {
                this.setTxCTextIfExists(
                        variable, ifText);
            }
            else
            {
                this.setTxCTextIfExists(
                        variable, elseText);
            }
        }

        /// <summary>
        /// Deletes one range in the body, from the first start marker through the end of the first
        /// end marker. It does nothing when either marker is missing.
        /// </summary>
        protected void hideTxCText(
            string variableStart,
            string variableEnde
        )
        {
            if (!existsVariable(variableStart)
                || !existsVariable(variableEnde))
            {
                return;
            }

            // Both positions come from a Find from position 0, so they refer to the first
            // occurrence of each marker.
            Int32 intStart = this.getTxControl().Find(
                    variableStart,
                    0,
                    TXTextControl.FindOptions.NoMessageBox);

            if (this.getTxControl().Find(
                    variableStart,
                    0,
                    TXTextControl.FindOptions.NoMessageBox) < 0)
            {
                return;
            }

            // End of the range is the end marker's position plus its length, so the marker itself
            // is deleted too. Example: start at 10 and a 4-character end marker at 50 give intEnde
            // 54 and a selection of 44 characters.
            Int32 intEnde = this.getTxControl().Find(
                    variableEnde,
                    0,
                    TXTextControl.FindOptions.NoMessageBox) + variableEnde.Length;

            this.getTxControl().Select(
                    intStart,
                    intEnde - intStart);

            this.getTxControl().Selection.Text = String.Empty;
        }

        /// <summary>
        /// Repeats until no start/end pair is found. On each pass, condition true deletes the first
        /// marked range with its content. False or null removes every occurrence of both markers
        /// and keeps the content.
        /// </summary>
        public void hideTxCTextConditional(
            string variableStart,
            string variableEnde,
            Boolean? condition
        )
        {
            Int32 intStart = 0;
            Boolean suche;
            
            do
            {
                // The end marker must be found at a position greater than 0, while the start
                // marker may sit at position 0.
                if (this.getTxControl().Find(
                        variableStart,
                        intStart,
                        TXTextControl.FindOptions.NoMessageBox) >= 0
                    && this.getTxControl().Find(
                        variableEnde,
                        intStart,
                        TXTextControl.FindOptions.NoMessageBox) > 0)
                {
                    // Resets to the first start marker in the document. Since each pass deletes or
                    // strips markers, the next search sees only the remaining ones.
                    intStart = this.getTxControl().Find(
                            variableStart,
                            0,
                            TXTextControl.FindOptions.NoMessageBox);

                    // Only an explicit true hides the content; null behaves like false.
                    if (condition == true)
                    {
                        this.hideTxCText(variableStart, variableEnde);
                    }
                    else
                    {
                        // setTxCTextIfExists removes all occurrences of each marker in one call,
                        // so the non-hiding branch clears every pair in a single pass.
                        this.setTxCTextIfExists(variableStart, String.Empty);
                        this.setTxCTextIfExists(variableEnde, String.Empty);
                    }

                    suche = true;
                }
                else
                {
                    intStart = 0;
                    suche = false;
                }
            }
            while (suche);
        }

        /// <summary>
        /// Overwrites whatever is currently selected in the body. A null text becomes empty, so the
        /// selection is deleted.
        /// </summary>
        protected void setTxCText(
            String text
        )
        {
            if (text == null)
            {
                this.getTxControl().Selection.Text = String.Empty;
            }
            else
            {
                this.getTxControl().Selection.Text = text;
            }
        }

        /// <summary>
        /// Loads an image file and returns its bytes re-encoded as JPEG. A missing file gives an
        /// empty array, since nothing is written to the stream. Any exception while reading or
        /// encoding is logged and gives null.
        /// </summary>
        public Byte[] LoadImageInStream(
            String imgFilename
        )
        {
            MemoryStream memoryStream = new MemoryStream();

            try
            {
                if (FileUtilJN.existsFile(imgFilename))
                {
                    System.Drawing.Image myImage = System.Drawing.Image.FromFile(imgFilename);
                    myImage.Save(memoryStream, System.Drawing.Imaging.ImageFormat.Jpeg);
                }
            }
            catch (Exception ex)
            {
                AppContextProvider.getApplicationContext().getLogger().debug(
                        "loadImageInStream -> Exception: ", ex);

                return null;
            }

            return memoryStream.ToArray();
        }

        /// <summary>
        /// Returns the given image re-encoded as JPEG bytes. A failing save, which includes a null
        /// image, is logged and gives null.
        /// </summary>
        public Byte[] LoadImageInStream(
            System.Drawing.Image image
        )
        {
            MemoryStream memoryStream = new MemoryStream();

            try
            {
                image.Save(memoryStream, System.Drawing.Imaging.ImageFormat.Jpeg);
            }
            catch (Exception ex)
            {
                AppContextProvider.getApplicationContext().getLogger().debug(
                        "loadImageInStream -> Exception: ", ex);

                return null;
            }

            return memoryStream.ToArray();
        }

        /// <summary>
        /// Replaces every occurrence of variable in the body with the image bytes. It uses the same
        /// search loop as setTxCTextIfExists, but inserts through InsertImageFromMemory instead of
        /// setTxCText.
        /// </summary>
        public void setTxCGrafikIfExists(
            String variable,
            Byte[] img
        )
        {
            Int32 intStart = 0;
            Boolean suche = false;

            do
            {
                try
                {
                    if (this.getTxControl().Find(
                            variable,
                            intStart,
                            TXTextControl.FindOptions.NoMessageBox) >= 0)
                    {
                        intStart = this.getTxControl().Find(
                                variable,
                                0,
                                TXTextControl.FindOptions.NoMessageBox);


                        // The insert goes into the selection that the preceding Find left on the
                        // marker. Passing false places the picture inline rather than wrapped in a
                        // shape.
                        this.InsertImageFromMemory(ref txControl, img, false);

                        suche = true;
                    }
                    else
                    {
                        suche = false;
                        intStart = 0;
                    }
                }
                catch (Exception ex)
                {
                    AppContextProvider.getApplicationContext().getLogger().debug(
                            "setTxCTextIfExists -> Exception: ", ex);
                }
            }
            while (suche);
        }

        /// <summary>
        /// Replaces the control's current selection with img, embedded as an RTF JPEG picture. A
        /// null buffer replaces the selection with empty plain text, so the marker disappears
        /// without an image.
        /// </summary>
        private void InsertImageFromMemory(ref TextControl ctl, byte[] buffer, bool asFixedImage)
        {
            if (buffer == null)
            {
                ctl.Selection.Load(String.Empty, TXTextControl.StringStreamType.PlainText);
                return;
            }

            // RTF embeds picture data as hex text. Each byte becomes two lowercase hex digits, so
            // the bytes 10 and 255 become "0a" and "ff".
            System.Text.StringBuilder strSB = new System.Text.StringBuilder();
            foreach (byte b in buffer)
                strSB.Append(b.ToString("x2"));

            string strRTF = @"{\rtf1";
            strRTF += "\n";

            // With asFixedImage, the picture is wrapped in an RTF shape definition and closed with
            // a paragraph mark further down. The only call in this class passes false.
            if (asFixedImage)
                strRTF += @"{\shp{\*\shpinst\shpfhdr0\shpbxcolumn\shpbypara\shpwr2\shpwrk0\shpfblwtxt0\shplid1025{\sp {\sn shapeType}{\sv 75}}{\sp{\sn dxWrapDistLeft}{\sv 0}}{\sp {\sn dxWrapDistRight}{\sv 0}}{\sp{\sn pib}{\sv ";

            // jpegblip declares the hex data as JPEG, which matches the encoding used by
            // LoadImageInStream and AddImage. Both scale factors are 100 percent.
            strRTF += @"{\pict\jpegblip\picscalex100\picscaley100";
            strRTF += "\n";
            strRTF += strSB.ToString();
            strRTF += "}}";

            if (asFixedImage)
                strRTF += @"\par}";

            // Loading RTF into the selection replaces the selected marker with the picture.
            ctl.Selection.Load(strRTF, TXTextControl.StringStreamType.RichTextFormat);
        }

        #region Ersetze-Methoden

        /// <summary>
        /// Hook for subclasses to replace text markers. It runs first, right after the template is
        /// loaded, and does nothing by default.
        /// </summary>
        protected virtual void ErsetzeTextvariablen()
        {
        }

        /// <summary>
        /// Hook for inserting graphics, for example through AddImage or setTxCGrafikIfExists. It
        /// runs after text replacement.
        /// </summary>
        protected virtual void ErsetzeGrafiken()
        {
        }

        /// <summary>
        /// Hook for table content. It runs last of the three, before the footer is built.
        /// </summary>
        protected virtual void ErsetzeTabellen()
        {
        }

        #endregion

        #region Sonstige Methoden

        /// <summary>
        /// Builds the footer text according to the configured program identifier and adds an Arabic
        /// page number field starting at 1. It requires the footer that starteTextgenerierung adds
        /// when page numbers are on.
        /// </summary>
        protected void SetzeSeitennummern(
            DateTimeJN beratungsDatum,
            Boolean mitBeratungsdatum,
            Boolean mitDisclaimer
        )
        {
            TXTextControl.PageNumberField pgField =
                new TXTextControl.PageNumberField();

            // All later writes target this footer selection. Each Text assignment below replaces
            // the previous footer text, so when several branches match, the last one wins.
            TXTextControl.Selection pgSelection =
                this.getTxControl().HeadersAndFooters.GetItem(
                TXTextControl.HeaderFooterType.Footer).Selection;

            pgField.NumberFormat = TXTextControl.NumberFormat.ArabicNumbers;
            pgField.StartNumber = 1;

            pgSelection.Start = 0;

            // Initial font size by program. The branches further down set the size again.
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.BetriebsrentenRechner)
            {
                pgSelection.FontSize = 160;
            }
            else
            {
                pgSelection.FontSize = 170;
            }

            // The legal-status date printed as "Stand" is the base date by default. The newer date
            // is used once the calculation date is on or after that newer date, that is, when
            // compareDate returns 0 or more.
            DateTimeJN datumRechtsstandNeu = ConfigManager.getInstance().getApplicationSettings().getDatumRechtsstand();

            if (AppContextProvider.getApplicationContext().getBerechnungsdatum().compareDate(ConfigManager.getInstance().getApplicationSettings().getDatumRechtsstandNeu()) >= 0)
            {
                datumRechtsstandNeu = ConfigManager.getInstance().getApplicationSettings().getDatumRechtsstandNeu();
            }

            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.Finanzierungsrechner ||
                ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.AltzertifizierungsundSchaubildrechner ||
                ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.RuerupRechner ||
                ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.bKVPlaner ||
                ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.RentenLuecken)
            {
                String programmName = ConfigManager.getInstance().getApplicationSettings().getApplicationName();

                String kasten = "© Musterfirma Alpha GmbH & Co. KG";
                String disclaimer = "Die aufgestellten Berechnungen sind unverbindliche Modellrechnungen. Abhängig von Ihrer - hier nicht geprüften - individuellen steuerlichen Veranlagung können diese Berechnungen auch anders aussehen. Sie basieren auf der aktuellen Steuer- und Sozialgesetzgebung. (Stand: " + datumRechtsstandNeu.toShortDateString() + ")\r\n";

                // Program-specific disclaimer wording. The default set above applies to the
                // remaining programs of this group.
                if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.AltzertifizierungsundSchaubildrechner)
                {
                    disclaimer = "Die aufgestellten Berechnungen sind unverbindliche Modellrechnungen. Abhängig von Ihrer - hier nicht geprüften - individuellen steuerlichen Veranlagung können diese Berechnungen für Ihre Finanzierung auch anders aussehen. Sie basieren auf der aktuellen Steuergesetzgebung. (Stand: " + datumRechtsstandNeu.toShortDateString() + ")\r\n";
                }
                else if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.RentenLuecken)
                {
                    disclaimer = "Die dargestellten Berechnungen sind unverbindliche Modellrechnungen. Abhängig von Ihrer - hier nicht geprüften - individuellen steuerlichen Veranlagung können diese Berechnungen auch anders aussehen. Sie basieren auf den von Ihnen gemachten Angaben sowie der aktuellen Steuer- und Sozialgesetzgebung. (Stand: " + datumRechtsstandNeu.toShortDateString() + ")\r\n";
                }
                else if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.bKVPlaner
                        || ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.AbfindungBetriebsrente)
                {
                    disclaimer = "Wichtiger Hinweis: Diese Analyse basiert auf Ihren Angaben. Die Ausführungen und ggf. Berechnungen erheben keinen Anspruch auf Vollständigkeit. Sie sind unverbindlich, erfolgen nach bestem Wissen und Gewissen, berücksichtigen den derzeitigen Kenntnisstand, sowie die aktuellen tarifspezifischen Besonderheiten. Ggf. aufgestellte Berechnungen sind Modellrechnungen und als reine Orientierung zu sehen. Sie ersetzen keine ausführliche Beratung. Es wurden bestimmte Annahmen getroffen, die von den tatsächlichen Gegebenheiten abweichen können. ";
                }

                // The consultation date is inserted as "vom <date> " between the label and "der
                // Software". It is left out when mitBeratungsdatum is false.
                String strDatum = "vom " + beratungsDatum.toShortDateString() + " ";

                if (!mitBeratungsdatum)
                {
                    strDatum = String.Empty;
                }

                // Without a disclaimer, the footer line goes directly from "Seite" to the label.
                if (!mitDisclaimer)
                {
                    disclaimer = String.Empty;
                }

                if (ConfigManager.getInstance().getApplicationSettings().getImpressumText() == "ImpressumAAV")
                {
                    kasten = "© Musterverlag Gamma GmbH";
                }

                if (ConfigManager.getInstance().getApplicationSettings().getImpressumText() == "ImpressumVP24")
                {
                    kasten = "© Musterverlag Delta GmbH";
                }

                if (ConfigManager.getInstance().getApplicationSettings().getImpressumText() == "ImpressumInstitut")
                {
                    kasten = "© Musterinstitut Beta GmbH";
                }

                // The label before the date: "Analyse" by default, "Beratung" and "Information"
                // for two programs.
                String headerZusatz = "Analyse ";

                if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.RuerupRechner)
                {
                    headerZusatz = "Beratung ";
                }
                if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.RentenLuecken)
                {
                    headerZusatz = "Information ";
                }

                // "Seite" is followed by two spaces. The page number field is inserted between
                // them at offset 6, as set at the end of this method.
                pgSelection.Text = "Seite  \r\n" +
                    disclaimer +
                    headerZusatz +
                    strDatum +
                    "der Software " + programmName + "; Software fachlich geprüft von der Musterinstitut Beta GmbH\r\n" +
                    programmName + " (Version " + this.getApplicationProduktversion() + ") " + kasten;
            }

            // This program gets a fixed footer, including the date of legal status and the product
            // version.
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.VorsorgeStrategie)
            {
                pgSelection.Text = "Seite  \r\n" +
                    "Diese Modellrechnung kann und soll Ihren steuerlichen Berater nicht ersetzen.\r\n" +
                    "Die Berechnungen sind unverbindliche Modellrechnungen. Abhängig von Ihrer - hier nicht geprüften - individuellen steuerlichen Veranlagung können die hier aufgestellten Berechnungen für Ihre Vorsorge auch anders aussehen. Sie basieren auf der aktuellen Steuer- und Sozialgesetzgebung. (Stand: " + datumRechtsstandNeu.toShortDateString() + ")\r\n" +
                    "Analyse der Software Beta Rürup-Rechner; Software fachlich geprüft von der Musterinstitut Beta GmbH\r\n" +
                    "Beta Rürup-Rechner (Version " + this.getApplicationProduktversion() + ")                  © Musterfirma Alpha GmbH & Co. KG";
            }

            // This program gets its own notice only when a disclaimer is wanted. The font size
            // chosen here, or in the else branch, overrides the one set near the top of the
            // method.
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.BetriebsrentenRechner &&
                mitDisclaimer == true)
            {
                pgSelection.Text = "Seite  \r\n" +
                    "Bitte beachten: Diese Informationen sind keine Informationen nach dem Versicherungsvertragsgesetz (VVG), der VVG-Informationspflichtenverordnung (VVG-InfoV), dem Altersvorsorgeverträge-Zertifizierungsgesetz (AltZertG) und der Altersvorsorge-Produktinformationsblattverordnung (AltvPIBV). Der VorsorgePLANER berücksichtigt ausschließlich Produkte der Musterversicherung Epsilon und unterstützt keine unabhängige Marktanalyse. Bitte beachten Sie auch die Wichtigen Hinweise auf der letzten Seite dieses Dokuments.";
                pgSelection.FontSize = 160;
            }
            else
            {
                pgSelection.FontSize = 170;
            }


            // This program gets a fixed notice and the smaller font. Coming last, it replaces any
            // text and size set before.
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.AbfindungBetriebsrente)
            {
                pgSelection.Text = "Seite  \r\n" +
                   "Wichtiger Hinweis: Diese Analyse basiert auf Ihren Angaben. Die Ausführungen und ggf. Berechnungen erheben keinen Anspruch auf Vollständigkeit. Sie sind unverbindlich, erfolgen nach bestem Wissen und Gewissen, berücksichtigen den derzeitigen Kenntnisstand, sowie die aktuellen tarifspezifischen Besonderheiten. Ggf. aufgestellte Berechnungen sind Modellrechnungen und als reine Orientierung zu sehen. Sie ersetzen keine ausführliche Beratung. Es wurden bestimmte Annahmen getroffen, die von den tatsächlichen Gegebenheiten abweichen können.\r\n" +
                   "Analyse der Software bKV-PLANER; Software fachlich geprüft von der Musterinstitut Beta GmbH bKV-PLANER (Version 1.6) © Musterfirma Alpha GmbH & Co. KG\r\n";

                pgSelection.FontSize = 160;
            }

            // Offset 6 is just after "Seite " in every footer text above, so the number lands
            // between the two spaces.
            pgSelection.Start = 6;

            // For the program identifier MultipleSelection, no page number field is added, so only
            // the footer text remains.
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() != Programmkennung.MultipleSelection)
            {
                this.getTxControl().HeadersAndFooters.GetItem(TXTextControl.HeaderFooterType.Footer).PageNumberFields.Add(pgField);
            }
        }

        /// <summary>
        /// Version shown in the footer. Subclasses may override it to show a different one.
        /// </summary>
        protected virtual String getApplicationProduktversion()
        {
            return VersionUtilJN.getApplicationProduktversion();
        }
        #endregion


        /// <summary>
        /// Replaces every occurrence of reportVariable with the image encoded as JPEG. A null image
        /// leaves the document unchanged, and its markers stay in place.
        /// </summary>
        public void AddImage(
            System.Drawing.Image image,
            String reportVariable
        )
        {
            if (image != null)
            {

                using (MemoryStream grafikStream = new MemoryStream())
                {
                    // Encoding as JPEG matches the jpegblip tag that InsertImageFromMemory writes
                    // into the RTF.
                    image.Save(grafikStream, System.Drawing.Imaging.ImageFormat.Jpeg);
                    this.setTxCGrafikIfExists(
                        reportVariable,
                        grafikStream.ToArray());
                    grafikStream.Close();
                }
            }
        }
    }
}
