/*
 * Shows one document in a TX Text Control view and lets the user print it, save it as .doc or
 * .pdf, or write it to a temp file and open it in the system's program for that type. A host sets
 * the public properties and then calls GenerateReport. GenerateReport picks a save folder if none
 * is set, attaches the toolbar, applies the read-only setting and calls LoadDocument. LoadDocument
 * either reads a Word file from DocumentPath or hands textControl1 to the text generator together
 * with the date and flag properties. GenerateReport and the Load handler both change which export
 * buttons are visible, one from installed software and the other from UI settings. Printing,
 * saving and opening all read from textControl1, so they act on whatever the last load produced.
 */
using System;
using System.Drawing;
using System.Security.Permissions;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing.Printing;

using Infragistics.Win;

using TXTextControl;

using Common_Base.Config;
using Common_Base.Application;
using Common_Core.Util;
using Common_Print.Interfaces;
using EvraRia.IO;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.CustomControls
{
    /// <summary>
    /// Shows a document either loaded from DocumentPath or produced by TextGenerator, with buttons
    /// to print, save as Word or PDF, or open it in the matching external program. Call
    /// GenerateReport to fill it.
    /// </summary>
    public class DokumentenAnsicht : UIBasisControl
    {
        /// <summary>
        /// Only Print reads this, setting the print job's DefaultPageSettings.Landscape from it,
        /// where true means landscape. It does not change how the document is laid out in
        /// textControl1.
        /// </summary>
        private bool querformat;
        /// <summary>
        /// Used only when DocumentPath is empty. LoadDocument calls it without a null check, so in
        /// that case it must be assigned before GenerateReport or a NullReferenceException follows.
        /// </summary>
        private ITXTextGenerator textGenerator;

        public DokumentenAnsicht() 
        {
            InitializeComponent(); 
            setVisualStyle();
            // The application context is null in the designer. Images and the consultation date
            // are only set at runtime, so beratungsDatum otherwise keeps its default DateTimeJN.
            if (AppContextProvider.getApplicationContext() != null)
            {
                btnWordbearbeiten.Appearance.Image = btnSpeichernWord.Appearance.Image = ResourceHelper.getResourceImage("Word.png");
                btnPDFBearbeiten.Appearance.Image = btnSpeichernPDF.Appearance.Image = ResourceHelper.getResourceImage("PDFBearbeiten.png");

                this.beratungsDatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            }
        }

        /// <summary>
        /// TXTextGenerator des Dokuments, welches angezeigt werden soll
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ITXTextGenerator TextGenerator
        {
            get
            {
                return textGenerator;
            }
            set
            {
                textGenerator = value;
            }
        }

        /// <summary>
        /// Querformat des Druckers
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool Querformat
        {
            get
            {
                return querformat;
            }
            set
            {
                querformat = value;
            }
        }

        /// <summary>
        /// The empty default selects the generator branch in LoadDocument. The setter accepts null,
        /// but LoadDocument reads Length, so a null path throws there.
        /// </summary>
        private string documentPath = "";

        /// <summary>
        /// Wenn ein vorgenerierten Dokument angezeigt werden soll, muss der Pfad angegeben werden.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public string DocumentPath
        {
            get
            {
                return documentPath;
            }
            set
            {
                documentPath = value;
            }
        }
        
        /// <summary>
        /// One value with three uses: the print job name in Print, the suggested file name in Save,
        /// and the base name of the temp files opened in Word or the PDF viewer. Save stores a
        /// changed name back into it, so later print jobs and temp files use that changed name.
        /// </summary>
        private string documentName = "";

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public string DocumentName
        {
            get
            {
                return documentName;
            }
            set
            {
                documentName = value;
                // A "/" would act as a path separator once the name becomes a file name, so "A/B"
                // is stored as "A_B".
                documentName = documentName.Replace("/", "_");
            }
        }

        /// <summary>
        /// Used only as the save dialog's starting folder, and the user may still pick another
        /// folder. GenerateReport fills it only while it is empty, so a value set before that call
        /// is kept.
        /// </summary>
        private string documentSavePath = "";

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public string DocumentSavePath
        {
            get
            {
                return documentSavePath;
            }
            set
            {
                documentSavePath = value;
            }
        }

        /// <summary>
        /// Starts as a new DateTimeJN and is replaced in the constructor by the calculation date
        /// when an application context exists. A value assigned through BeratungsDatum after
        /// construction overrides that date and is what the generator receives as its first
        /// argument.
        /// </summary>
        private DateTimeJN beratungsDatum = new DateTimeJN();

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public DateTimeJN BeratungsDatum
        {
            get
            {
                return beratungsDatum;
            }
            set
            {
                beratungsDatum = value;
            }
        }

        /// <summary>
        /// Passed as the third argument of starteTextgenerierung. Like the other flags it has no
        /// effect when DocumentPath is set, because the file is then loaded as it is.
        /// </summary>
        private bool useDisclaimer = false;

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool UseDisclaimer
        {
            get
            {
                return useDisclaimer;
            }
            set
            {
                useDisclaimer = value;
            }
        }
        
        /// <summary>
        /// Passed as the second argument of starteTextgenerierung, directly after the date. Off by
        /// default.
        /// </summary>
        private bool useBeratungsdatum = false;
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool UseBeratungsdatum
        {
            get
            {
                return useBeratungsdatum;
            }
            set
            {
                useBeratungsdatum = value;
            }
        }

        /// <summary>
        /// Reads the read-only setting anew on each call, so a changed setting applies at the next
        /// GenerateReport. It switches buttonBar1 through textControl1.ButtonBar, which only works
        /// once that property has been assigned.
        /// </summary>
        private void setTxControlSettings()
        {
            // Clearing first means each load starts from an empty document rather than appending
            // to earlier content.
            this.textControl1.Clear();
            this.textControl1.ViewMode = TXTextControl.ViewMode.PrintView;

            // In read-only mode the toolbar is hidden as well, since its formatting actions could
            // not apply.
            if (ConfigManager.getInstance().getApplicationSettings().getIsTextControlReadOnly())
            {
                this.textControl1.ButtonBar.Visible = false;
                this.textControl1.EditMode = EditMode.ReadOnly;
            }
            else
            {
                this.textControl1.ButtonBar.Visible = true;
                this.textControl1.EditMode = EditMode.ReadAndSelect;
            }
        }

        /// <summary>
        /// Lädt das TXTextPanel
        /// </summary>
        public void LoadDocument()
        {
            // A non-empty DocumentPath takes precedence and the generator is not used. Otherwise
            // TextGenerator must be set before this call.
            if (this.DocumentPath.Length > 0)
            {
                // StreamType.MSWord is given explicitly, so the file is read in Word format
                // whatever its extension, and DocumentPath must point to a file in that format.
                this.textControl1.Load(this.DocumentPath, StreamType.MSWord);
            }
            else
            {
                this.textGenerator.setTxControl(this.textControl1);
                // The generator writes into textControl1, so it receives the control first and
                // then starts with the current flags.
                this.textGenerator.starteTextgenerierung(beratungsDatum, UseBeratungsdatum, UseDisclaimer,UseSeitenzahlen);
            }
        }
        
        /// <summary>
        /// Fourth argument of starteTextgenerierung. Unlike the other two flags it defaults to
        /// true, so a caller has to set it to false explicitly to turn it off.
        /// </summary>
        private bool useSeitenzahlen = true;
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool UseSeitenzahlen
        {
            get
            {
                return useSeitenzahlen;
            }
            set
            {
                useSeitenzahlen = value;
            }
        }

        /// <summary>
        /// Prepares the control and loads the document. The document must be loaded before Print,
        /// because the page range is taken from the control's page count.
        /// </summary>
        public void GenerateReport()
        {
            // Überprüfen, ob Word installiert ist
            if (SystemSettingsHelper.isWordInstalled() == false)
            {
                // TXReportGenerator_Load also sets Visible for this button and for
                // btnPDFBearbeiten from the UI settings. Whichever of the two assignments runs
                // later decides the final state.
                btnWordbearbeiten.Visible = false;
            }

            // Überprüfen, ob Acrobat Reader installiert ist
            if (SystemSettingsHelper.isAcrobatReaderInstalled() == false)
            {
                btnPDFBearbeiten.Visible = false;
            }

            this.textControl1.AllowUndo = false;
            // The default is used only when no save path was given. It is a folder named after the
            // application under the user's Personal folder, created if absent.
            if (this.documentSavePath.Length == 0)
            {
                this.documentSavePath = getDefaultSavePath();
            }
            // The toolbar must be attached before setTxControlSettings, because that method
            // switches the toolbar's visibility.
            this.textControl1.ButtonBar = this.buttonBar1;
            
            this.setTxControlSettings();
            // This must come last, because setTxControlSettings clears textControl1 and loading
            // before it would leave an empty view.
            this.LoadDocument();
        }

        /// <summary>
        /// InvalidPrinterException is caught before the general handler, which catches everything
        /// else. Both only report the message.
        /// </summary>
        private void btnDrucken_Click(object sender, EventArgs e)
        {
            try
            {
                this.Print();
            }
            catch (InvalidPrinterException invPrinterEx)
            {
                MessageBox.Show(invPrinterEx.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Builds a new PrintDocument whose orientation, job name and page range come from this
        /// control and shows it in a print dialog. textControl1 prints through it only when the
        /// user confirms, and Cancel prints nothing. Exceptions from the dialog or from printing go
        /// to the caller, which for the button is btnDrucken_Click.
        /// </summary>
        public void Print()
        {
            PrintDialog diag = new PrintDialog();
            PrintDocument printDoc = new PrintDocument();

            if (this.querformat == false)
            {
                printDoc.DefaultPageSettings.Landscape = false;
            }
            else
            {
                printDoc.DefaultPageSettings.Landscape = true;
            }
            printDoc.DocumentName = this.DocumentName;

            printDoc.PrinterSettings.FromPage = 1;
            // With an empty control, Pages gives the upper bound of the range offered in the
            // dialog, so the range may be empty.
            printDoc.PrinterSettings.ToPage = this.textControl1.Pages;
            diag.Document = printDoc;
            // Lets the user narrow the range. For a 5-page document the dialog starts at 1 to 5,
            // and a choice of 2 to 3 is written into printDoc.PrinterSettings, which
            // textControl1.Print then uses.
            diag.AllowSomePages = true;
            if (diag.ShowDialog() == DialogResult.OK)
            {
                
                this.textControl1.Print(printDoc);
            }
        }

        /// <summary>
        /// Shows a save dialog starting in DocumentSavePath and writes the document in the format
        /// chosen by the extension. Only ".doc" and ".pdf" are written. Any other extension closes
        /// the dialog without saving.
        /// </summary>
        public void Save(string filter, string defaultExt)
        {
            SaveFileDialog dlg = new SaveFileDialog();
            dlg.InitialDirectory = DocumentSavePath;
            dlg.Filter = filter;
            dlg.DefaultExt = defaultExt;
            dlg.AddExtension = true;
            // Each of the three Replace calls starts from this same unchanged name, so afterwards
            // DocumentName is that name with every dot turned into an underscore. For example,
            // "Plan 1.2 . A" becomes "Plan 1_2 _ A". The change stays in the property, not only in
            // the dialog.
            string name = DocumentName;
            DocumentName = name.Replace(" .", "_");
            DocumentName = name.Replace(". ", "_");
            DocumentName = name.Replace(".", "_");

            // Extension bei Windows-Version 5.0 bzw. 5.2 anhängen
            if (System.Environment.OSVersion.Platform == PlatformID.Win32NT && System.Environment.OSVersion.Version.Major == 5
                && (System.Environment.OSVersion.Version.Minor == 0 || System.Environment.OSVersion.Version.Minor == 2))
            {
                // On Windows 5.0 and 5.2 the suggested name carries the extension, so "Bericht"
                // with "pdf" becomes "Bericht.pdf". Elsewhere the bare name is suggested, and
                // AddExtension together with DefaultExt adds the extension when the user types
                // none.
                dlg.FileName = DocumentName + "." + defaultExt;
            }
            else
            {
                dlg.FileName = DocumentName;
            }

            // When the dialog is cancelled, nothing is written and DocumentName keeps its changed
            // value.
            if (dlg.ShowDialog() == DialogResult.OK)
            {
                switch (FileUtilJN.extractFileNameExtension(dlg.FileName))
                {
                    case ".doc":
                        this.textControl1.Save(dlg.FileName, StreamType.MSWord);
                        break;
                    case ".pdf":
                        // PDF
                        this.textControl1.Save(dlg.FileName, StreamType.AdobePDF);
                        break;
                }
            }
        }

        private string getDefaultSavePath()
        {
            // Joins the Personal folder, the configured application name and a trailing separator.
            // With Personal at D:\Docs and the name App, the result is D:\Docs\App\ when SEPARATOR
            // is a backslash. createFolder is called on every call, not only the first.
            string path = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + FileUtilJN.SEPARATOR + ConfigManager.getInstance().getApplicationSettings().getApplicationName() + FileUtilJN.SEPARATOR;

            FileUtilJN.createFolder(path);

            return path;
        }

        private void btnWord_Click(object sender, EventArgs e)
        {
            // The temp file name comes from DocumentName, so opening the same document again
            // overwrites the same file. If Word still holds it open, Save throws the IOException
            // reported below.
            string path = Environment.GetEnvironmentVariable("TEMP") + FileUtilJN.SEPARATOR + this.DocumentName + ".doc"; ;

            try
            {
                textControl1.Save(path, StreamType.MSWord);
                // The program is started only after Save has returned, so it opens the finished
                // file. Only IOException is caught here, and any other exception from saving or
                // starting the program leaves this handler.
                Common_UI.Util.ExternProzessStarter.shellStart(path);
            }
            catch (System.IO.IOException)
            {
                MessageBox.Show("Dokument konnte nicht erstellt bzw. geladen werden.\nEvtl. ist es bereits geöffnet.", ConfigManager.getInstance().getApplicationSettings().getApplicationName(), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void btnSpeichernWord_Click(object sender, EventArgs e)
        {
            this.Save("Word-Dokument (*.doc)|*.doc", "doc");
        }

        private void btnSpeichernPDF_Click(object sender, EventArgs e)
        {
            this.Save("PDF-Dokument (*.pdf)|*.pdf", "pdf");
        }

        private void btnPDFBearbeiten_Click(object sender, EventArgs e)
        {
            // Same pattern as btnWord_Click. A PDF still open in the viewer makes the Save fail
            // with an IOException.
            string path = Environment.GetEnvironmentVariable("TEMP") + FileUtilJN.SEPARATOR + this.DocumentName + ".pdf";

            try
            {
                textControl1.Save(path, StreamType.AdobePDF);
                Common_UI.Util.ExternProzessStarter.shellStart(path);
            }
            catch (System.IO.IOException)
            {
                MessageBox.Show("Dokument konnte nicht erstellt bzw. geladen werden.\nEvtl. ist es bereits geöffnet", ConfigManager.getInstance().getApplicationSettings().getApplicationName(), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Sets button visibility from the UI settings. The designer and runs without an
        /// application context keep the designer layout.
        /// </summary>
        private void TXReportGenerator_Load(object sender, System.EventArgs e)
        {
            if (this.DesignMode)
            {
                return;
            }

            if (AppContextProvider.getApplicationContext() == null)
                return;

            // Visible

            this.btnSpeichernWord.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isDrucken_SpeichernWord();

            if (!ConfigManager.getInstance().getApplicationSettings().getUiSettings().isDrucken_SpeichernWord())
            {
                // When the button ends up hidden, the panel moves right by that button's width,
                // for example 139 px for btnSpeichernWord. Each hidden button adds its own width,
                // so hiding all four moves the panel by 120 + 139 + 115 + 133 = 507 px.
                this.flowLayoutPanel1.Location = new Point(this.flowLayoutPanel1.Location.X + ((this.btnSpeichernWord.Visible) ? this.btnSpeichernWord.Width * -1 : this.btnSpeichernWord.Width), this.flowLayoutPanel1.Location.Y);
            }

            // The same pattern repeats for each button, and each shift starts from the panel's
            // current X, so the shifts add up. With only btnSpeichernPDF and btnPDFBearbeiten
            // switched off, the panel moves 133 + 115 = 248 px, from the designer X of 41 to 289.
            this.btnSpeichernPDF.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isDrucken_SpeichernPDF();

            if (!ConfigManager.getInstance().getApplicationSettings().getUiSettings().isDrucken_SpeichernPDF())
            {
                this.flowLayoutPanel1.Location = new Point(this.flowLayoutPanel1.Location.X + ((this.btnSpeichernPDF.Visible) ? this.btnSpeichernPDF.Width * -1 : this.btnSpeichernPDF.Width), this.flowLayoutPanel1.Location.Y);
            }

            this.btnWordbearbeiten.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isDrucken_BearbeitenWord();

            if (!ConfigManager.getInstance().getApplicationSettings().getUiSettings().isDrucken_BearbeitenWord())
            {
                this.flowLayoutPanel1.Location = new Point(this.flowLayoutPanel1.Location.X + ((this.btnWordbearbeiten.Visible) ? this.btnWordbearbeiten.Width * -1 : this.btnWordbearbeiten.Width), this.flowLayoutPanel1.Location.Y);
            }

            this.btnPDFBearbeiten.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isDrucken_BearbeitenPDF();
            if (!ConfigManager.getInstance().getApplicationSettings().getUiSettings().isDrucken_BearbeitenPDF())
            {
                this.flowLayoutPanel1.Location = new Point(this.flowLayoutPanel1.Location.X + ((this.btnPDFBearbeiten.Visible) ? this.btnPDFBearbeiten.Width * -1 : this.btnPDFBearbeiten.Width), this.flowLayoutPanel1.Location.Y);
            }
        }

        #region Component Designer generated code

        /// <summary>
        /// Disposes only the designer container. The other controls are disposed through the base
        /// class as child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the layout. panel1 covers the control above the button strip and holds buttonBar1
        /// docked on top and textControl1 anchored on all sides from y 28. flowLayoutPanel1 at the
        /// bottom holds six buttons, which ultraFlowLayoutManager1 centers on one row without
        /// wrapping. btnClose starts hidden, and the Load event is wired to TXReportGenerator_Load
        /// here.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            this.textControl1 = new TXTextControl.TextControl();
            this.buttonBar1 = new TXTextControl.ButtonBar();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.btnWordbearbeiten = new Infragistics.Win.Misc.UltraButton();
            this.btnSpeichernWord = new Infragistics.Win.Misc.UltraButton();
            this.btnPDFBearbeiten = new Infragistics.Win.Misc.UltraButton();
            this.btnSpeichernPDF = new Infragistics.Win.Misc.UltraButton();
            this.btnDrucken = new Common_UI.ButtonControls.PrintButton();
            this.btnClose = new Common_UI.ButtonControls.PrintButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // textControl1
            // 
            this.textControl1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.textControl1.Font = new System.Drawing.Font("Arial", 10F);
            this.textControl1.Location = new System.Drawing.Point(0, 28);
            this.textControl1.Name = "textControl1";
            this.textControl1.Size = new System.Drawing.Size(853, 558);
            this.textControl1.TabIndex = 36;
            this.textControl1.Tag = "";
            this.textControl1.ViewMode = TXTextControl.ViewMode.PrintView;
            // 
            // buttonBar1
            // 
            this.buttonBar1.Dock = System.Windows.Forms.DockStyle.Top;
            this.buttonBar1.Location = new System.Drawing.Point(0, 0);
            this.buttonBar1.Name = "buttonBar1";
            this.buttonBar1.Size = new System.Drawing.Size(853, 28);
            this.buttonBar1.TabIndex = 37;
            this.buttonBar1.Text = "buttonBar1";
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.flowLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnWordbearbeiten);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnSpeichernWord);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnPDFBearbeiten);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnSpeichernPDF);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnDrucken);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnClose);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(41, 592);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Padding = new System.Windows.Forms.Padding(4);
            this.flowLayoutPanel1.Size = new System.Drawing.Size(865, 35);
            this.flowLayoutPanel1.TabIndex = 39;
            this.flowLayoutPanel1.Tag = "";
            // 
            // btnWordbearbeiten
            // 
            this.btnWordbearbeiten.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            appearance1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnWordbearbeiten.Appearance = appearance1;
            this.btnWordbearbeiten.BackColorInternal = System.Drawing.Color.White;
            this.btnWordbearbeiten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaGlowButton;
            this.btnWordbearbeiten.ForeColor = System.Drawing.Color.Black;
            this.btnWordbearbeiten.Location = new System.Drawing.Point(5, 4);
            this.btnWordbearbeiten.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnWordbearbeiten.Name = "btnWordbearbeiten";
            this.btnWordbearbeiten.Size = new System.Drawing.Size(120, 25);
            this.btnWordbearbeiten.TabIndex = 36;
            this.btnWordbearbeiten.Tag = "buttonDefault";
            this.btnWordbearbeiten.Text = "Öffnen in Word";
            this.btnWordbearbeiten.Click += new System.EventHandler(this.btnWord_Click);
            // 
            // btnSpeichernWord
            // 
            this.btnSpeichernWord.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            appearance2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnSpeichernWord.Appearance = appearance2;
            this.btnSpeichernWord.BackColorInternal = System.Drawing.Color.White;
            this.btnSpeichernWord.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaGlowButton;
            this.btnSpeichernWord.ForeColor = System.Drawing.Color.Black;
            this.btnSpeichernWord.Location = new System.Drawing.Point(130, 4);
            this.btnSpeichernWord.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnSpeichernWord.Name = "btnSpeichernWord";
            this.btnSpeichernWord.Size = new System.Drawing.Size(139, 25);
            this.btnSpeichernWord.TabIndex = 37;
            this.btnSpeichernWord.Tag = "buttonDefault";
            this.btnSpeichernWord.Text = "Speichern in Word";
            this.btnSpeichernWord.Click += new System.EventHandler(this.btnSpeichernWord_Click);
            // 
            // btnPDFBearbeiten
            // 
            this.btnPDFBearbeiten.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            appearance3.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnPDFBearbeiten.Appearance = appearance3;
            this.btnPDFBearbeiten.BackColorInternal = System.Drawing.Color.White;
            this.btnPDFBearbeiten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaGlowButton;
            this.btnPDFBearbeiten.ForeColor = System.Drawing.Color.Black;
            this.btnPDFBearbeiten.Location = new System.Drawing.Point(274, 4);
            this.btnPDFBearbeiten.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnPDFBearbeiten.Name = "btnPDFBearbeiten";
            this.btnPDFBearbeiten.Size = new System.Drawing.Size(115, 25);
            this.btnPDFBearbeiten.TabIndex = 38;
            this.btnPDFBearbeiten.Tag = "buttonDefault";
            this.btnPDFBearbeiten.Text = "Öffnen in PDF";
            this.btnPDFBearbeiten.Click += new System.EventHandler(this.btnPDFBearbeiten_Click);
            // 
            // btnSpeichernPDF
            // 
            this.btnSpeichernPDF.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            appearance4.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnSpeichernPDF.Appearance = appearance4;
            this.btnSpeichernPDF.BackColorInternal = System.Drawing.Color.White;
            this.btnSpeichernPDF.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaGlowButton;
            this.btnSpeichernPDF.ForeColor = System.Drawing.Color.Black;
            this.btnSpeichernPDF.Location = new System.Drawing.Point(394, 4);
            this.btnSpeichernPDF.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnSpeichernPDF.Name = "btnSpeichernPDF";
            this.btnSpeichernPDF.Size = new System.Drawing.Size(133, 25);
            this.btnSpeichernPDF.TabIndex = 39;
            this.btnSpeichernPDF.Tag = "buttonDefault";
            this.btnSpeichernPDF.Text = "Speichern in PDF";
            this.btnSpeichernPDF.Click += new System.EventHandler(this.btnSpeichernPDF_Click);
            // 
            // btnDrucken
            // 
            this.btnDrucken.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            appearance5.BackColor = System.Drawing.Color.Violet;
            appearance5.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            appearance5.ForeColor = System.Drawing.Color.Violet;
            this.btnDrucken.Appearance = appearance5;
            this.btnDrucken.BackColorInternal = System.Drawing.Color.White;
            this.btnDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaGlowButton;
            this.btnDrucken.ForeColor = System.Drawing.Color.Black;
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnDrucken.HotTrackAppearance = appearance6;
            this.btnDrucken.Location = new System.Drawing.Point(532, 4);
            this.btnDrucken.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnDrucken.Name = "btnDrucken";
            this.btnDrucken.Size = new System.Drawing.Size(107, 25);
            this.btnDrucken.TabIndex = 40;
            this.btnDrucken.TabStop = false;
            this.btnDrucken.Tag = "printButtonBig";
            this.btnDrucken.Text = "Drucken";
            this.btnDrucken.Click += new System.EventHandler(this.btnDrucken_Click);
            // 
            // btnClose
            // 
            this.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            appearance7.BackColor = System.Drawing.Color.Violet;
            appearance7.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            appearance7.ForeColor = System.Drawing.Color.Violet;
            this.btnClose.Appearance = appearance7;
            this.btnClose.BackColorInternal = System.Drawing.Color.White;
            this.btnClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaGlowButton;
            this.btnClose.ForeColor = System.Drawing.Color.Black;
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnClose.HotTrackAppearance = appearance8;
            this.btnClose.Location = new System.Drawing.Point(644, 4);
            this.btnClose.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(111, 25);
            this.btnClose.TabIndex = 41;
            this.btnClose.TabStop = false;
            this.btnClose.Tag = "printButtonBig";
            this.btnClose.Text = "Schließen";
            this.btnClose.Visible = false;
            // 
            // panel1
            // 
            this.panel1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.buttonBar1);
            this.panel1.ClientArea.Controls.Add(this.textControl1);
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(853, 586);
            this.panel1.TabIndex = 40;
            this.panel1.Tag = "";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // DokumentenAnsicht
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.flowLayoutPanel1);
            this.Name = "DokumentenAnsicht";
            this.Size = new System.Drawing.Size(853, 630);
            this.Tag = "ignore";
            this.Load += new System.EventHandler(this.TXReportGenerator_Load);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion Component Designer generated code

        private System.ComponentModel.IContainer components;
        private TXTextControl.TextControl textControl1;
        private TXTextControl.ButtonBar buttonBar1;
        /// <summary>
        /// These fields are public, so code outside the control can reach the panel and the buttons
        /// directly. Visible set from outside on the four export buttons can still be overwritten
        /// by GenerateReport or TXReportGenerator_Load.
        /// </summary>
        public Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        public Infragistics.Win.Misc.UltraButton btnWordbearbeiten;
        public Infragistics.Win.Misc.UltraButton btnSpeichernWord;
        public Infragistics.Win.Misc.UltraButton btnPDFBearbeiten;
        public Infragistics.Win.Misc.UltraButton btnSpeichernPDF;
        public ButtonControls.PrintButton btnDrucken;
        public ButtonControls.PrintButton btnClose;

        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
    }
}
