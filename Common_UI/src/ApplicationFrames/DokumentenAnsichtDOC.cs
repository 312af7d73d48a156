/*
 * Shows a document in an embedded DokumentenAnsicht control, either for viewing or for printing or
 * saving without user interaction. All constructors chain to the base constructor. The overloads
 * then add a document path, a text generator, a default document name or the landscape flag. The
 * properties pass values straight through to the embedded control. When the form loads, the report
 * is generated and DialogMode decides what happens next. In Print or Save mode the form closes
 * itself with OK; otherwise it stays open until the close button sets OK.
 */
using Common_Base;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.CustomControls;
using Common_Print.Interfaces;
using System;
using System.Windows.Forms;
using TXTextControl;

namespace Common_UI.ApplicationFrames
{
	public class DokumentenAnsichtDOC : UIDetailmasken
    {
        private System.ComponentModel.IContainer components;
        private Common_UI.CustomControls.DokumentenAnsicht dokumentenAnsicht1;

        #region Windows Designer generated code

        /// <summary>
        /// Base constructor used by all others; the consultation date is only set when a customer
        /// is loaded, while the disclaimer flag is always applied.
        /// </summary>
        public DokumentenAnsichtDOC(string titel, bool mitDisclaimer, bool mitBeratungsdatum)
            : base()
        {
            //This call is required by the Windows.Forms Designer.
            InitializeComponent();
            setVisualStyle();

            lblTitel.Text = titel;
            if (Kunde != null)
            {
                dokumentenAnsicht1.BeratungsDatum = Kunde.getSzenario().getBeratungsDatum();
                // Without a customer, mitBeratungsdatum is ignored and the control keeps its
                // designer setting for the consultation date.
                dokumentenAnsicht1.UseBeratungsdatum = mitBeratungsdatum;
            }
            dokumentenAnsicht1.UseDisclaimer = mitDisclaimer;

        }

        /// <summary>
        /// The path is set after the chained constructor has already applied the title, disclaimer
        /// and date settings.
        /// </summary>
        public DokumentenAnsichtDOC(string titel, string documentPath, bool mitDisclaimer, bool mitBeratungsdatum)
            : this(titel, mitDisclaimer, mitBeratungsdatum)
        {
            dokumentenAnsicht1.DocumentPath = documentPath;
        }

        public DokumentenAnsichtDOC(string titel, ITXTextGenerator textGenerator, bool mitDisclaimer, bool mitBeratungsdatum)
            : this(titel, mitDisclaimer, mitBeratungsdatum)
        {
            dokumentenAnsicht1.TextGenerator = textGenerator;
        }

        /// <summary>
        /// Both the generator and a default document name are set.
        /// </summary>
        public DokumentenAnsichtDOC(string titel, ITXTextGenerator textGenerator, string defaultDocumentName, bool mitDisclaimer, bool mitBeratungsdatum)
            : this(titel, mitDisclaimer, mitBeratungsdatum)
        {
            dokumentenAnsicht1.TextGenerator = textGenerator;
            dokumentenAnsicht1.DocumentName = defaultDocumentName;
        }

        /// <summary>
        /// Landscape variant: disclaimer and consultation date are always off.
        /// </summary>
        public DokumentenAnsichtDOC(string titel, ITXTextGenerator textGenerator, string defaultDocumentName, bool querformat)
            : this(titel, textGenerator, defaultDocumentName, false, false)
        {
            // Runs after the chained call, which has passed false for the disclaimer and date
            // flags.
            dokumentenAnsicht1.Querformat = querformat;
        }

        /// <summary>
        /// This and the next three properties hold no state in the form; they read and write the
        /// embedded control directly.
        /// </summary>
        public string DocumentPath
        {
            get { return dokumentenAnsicht1.DocumentPath; }
            set { dokumentenAnsicht1.DocumentPath = value; }
        }

        public string DocumentName
        {
            get { return dokumentenAnsicht1.DocumentName; }
            set { dokumentenAnsicht1.DocumentName = value; }
        }

        public string DocumentSavePath
        {
            get { return dokumentenAnsicht1.DocumentSavePath; }
            set { dokumentenAnsicht1.DocumentSavePath = value; }
        }

        public bool UseSeitenzahlen
        {
            get { return dokumentenAnsicht1.UseSeitenzahlen; }
            set { dokumentenAnsicht1.UseSeitenzahlen = value; }
        }

        #endregion

        #region Grid/Form handling

        /// <summary>
        /// The report is not generated in the designer, where no generator or customer data exist.
        /// </summary>
        public void LoadDocument()
        {
            if (!this.DesignMode)
            {
                // GenerateReport uses whatever path, generator and flags were set on the control
                // before the form loaded.
                dokumentenAnsicht1.GenerateReport();
            }
        }

        /// <summary>
        /// The form is hidden and moved off screen so the unattended print does not flash a window,
        /// then closes itself with OK.
        /// </summary>
        private void printInBackground()
        {
            this.Hide();
            this.Location = new System.Drawing.Point(10000, 10000);
            dokumentenAnsicht1.Print();
            DialogResult = DialogResult.OK;
            Close();
        }

        private void saveInBackground()
        {
            // Like the print path, the form is hidden and moved off screen before the save runs.
            this.Hide();
            this.Location = new System.Drawing.Point(10000, 10000);
            // The filter offers Word and PDF, with doc as the default extension.
            dokumentenAnsicht1.Save("Word-Dokument (*.doc)|*.doc|PDF-Dokument (*.pdf)|*.pdf", "doc");
            // OK is reported once Save returns.
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// The document must be generated before printing or saving, so LoadDocument runs first; in
        /// Print or Save mode the dialog closes during Load and is never shown for viewing.
        /// </summary>
        private void DokumentenAnsichtDOC_Load(object sender, EventArgs e)
        {
            LoadDocument();
            // DialogMode is checked after generation, so printing and saving work on the generated
            // document.
            if (DialogMode == UIDialogMode.Print)
            {
                printInBackground();
            }
            // This is a separate if rather than an else. DialogMode holds one value, so at most
            // one of the two background paths runs.
            if (DialogMode == UIDialogMode.Save)
            {
                saveInBackground();
            }
        }
        #endregion

        #region Eventhandling

        #region Event-Handling der Buttons

        /// <summary>
        /// Setting DialogResult on a form shown with ShowDialog closes it, so no explicit Close is
        /// needed here. The cancel button is hidden in the designer, so this button is the only
        /// visible way to close the form.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
        }

        #endregion

        #endregion

        #region Windows Designer generated code
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Only the designer components container is disposed here; the base class disposes the
            // rest.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.dokumentenAnsicht1 = new Common_UI.CustomControls.DokumentenAnsicht();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(893, 32);
            //
            // btnAbbrechen
            //
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(218, 247);
            this.btnAbbrechen.Visible = false;
            //
            // btnOk
            //
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(730, 641);
            this.btnOk.Size = new System.Drawing.Size(105, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // dokumentenAnsicht1
            // 
            this.dokumentenAnsicht1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.dokumentenAnsicht1.DocumentName = "";
            this.dokumentenAnsicht1.DocumentPath = "";
            this.dokumentenAnsicht1.DocumentSavePath = "";
            this.dokumentenAnsicht1.Location = new System.Drawing.Point(0, 31);
            this.dokumentenAnsicht1.Name = "dokumentenAnsicht1";
            this.dokumentenAnsicht1.Querformat = false;
            this.dokumentenAnsicht1.Size = new System.Drawing.Size(893, 644);
            this.dokumentenAnsicht1.TabIndex = 32;
            this.dokumentenAnsicht1.Tag = "ignore";
            this.dokumentenAnsicht1.TextGenerator = null;
            // 
            // DokumentenAnsichtDOC
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(893, 671);
            this.Controls.Add(this.dokumentenAnsicht1);
            this.FormBorderStyle = FormBorderStyle.Sizable;
            this.MaximizeBox = true;
            this.Name = "DokumentenAnsichtDOC";
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "Dokument ansehen/bearbeiten";
            this.Load += new System.EventHandler(this.DokumentenAnsichtDOC_Load);
            this.Controls.SetChildIndex(this.dokumentenAnsicht1, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
        }
        #endregion Windows Designer generated code
    }
}
