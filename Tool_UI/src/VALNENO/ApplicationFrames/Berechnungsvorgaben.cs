/*
 * Lets the user edit one employee group: its name, pension vehicle type and campaign choice, plus
 * an employee list that can be imported from an Excel workbook or edited in a separate dialog. The
 * second constructor binds the combo data, then OnLoad copies the group's stored values into the
 * controls through fillGUI. An import reads the workbook, turns its rows into employees and, for a
 * quick campaign, overwrites them with the group defaults. The employee list field is the shared
 * state: import, setMitarbeiter and generation write it, while the defaults, edit and OK handlers
 * read it. OK writes every control back into the group and adds the group to the scenario unless
 * the dialog is in edit mode.
 */
using System;
using System.Windows.Forms;
using Tool_Core.VALNENO.Model.Interfaces;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Util;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.IO;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Tool_Core.VALNENO.Model.Types;
using Common_Base.Enums;
using Common_UI.ApplicationFrames;
using Tool_Core.VALNENO.Generator;
using Common_Base.Application;

namespace Tool_UI.VALNENO.ApplicationFrames
{
    /// <summary>
    /// Header panel, title label and the OK and cancel buttons used in InitializeComponent are not
    /// declared here, so they come from the UIDetailmasken base.
    /// </summary>
    public class Berechnungsvorgaben : UIDetailmasken
    {
        #region Attribute
        
        /// <summary>
        /// Set only by the second constructor, so it stays null when the parameterless constructor
        /// is used alone.
        /// </summary>
        private readonly IMitarbeiterGruppe mitarbeitergruppe;
        /// <summary>
        /// Rows of cell values from the last workbook read; null after a failed read.
        /// </summary>
        private IListJN<IListJN<Object>> readExcelDocument;
        /// <summary>
        /// True when the group is already part of the scenario; read only by btnOk_Click.
        /// </summary>
        private bool bearbeiten;
        /// <summary>
        /// Null until an import or setMitarbeiter assigns it; OK hands this exact reference to the
        /// group.
        /// </summary>
        private IListJN<Mitarbeiter> mitarbeiter;
        /// <summary>
        /// True only while fillGUI writes the stored values into the combos.
        /// </summary>
        private bool updating = false;

        #endregion Attribute

        #region Konstruktoren

        /// <summary>
        /// Builds only the designer layout; the second constructor runs it first through this().
        /// </summary>
        public Berechnungsvorgaben()
        {
            InitializeComponent();
        }

        public Berechnungsvorgaben(IMitarbeiterGruppe mitarbeitergruppe1, bool bearbeiten1) : this()
        {
            // Without an application context, as in the designer, only the designer layout is
            // built and the rest of the setup is skipped.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
        
            this.btnImportieren.Appearance.Image = ResourceHelper.getResourceImage("Verschieben.png");
            this.btnMitarbeiterlisteBearbeiten.Appearance.Image = ResourceHelper.getResourceImage("Stift.png");
            // The defaults button shares the pencil image of the edit button.
            this.btnVorgabenSchnellkampagne.Appearance.Image = this.btnMitarbeiterlisteBearbeiten.Appearance.Image;

            // The settings chain supplies the default product name shown for each pension vehicle
            // type.
            var versorgungswege = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege();
            // The pension vehicle combo offers exactly these three types in this order, each shown
            // with its configured default product name.
            IListJN<KeyValuePairJN<Rententyp, String>> installedRententypList = new ListJN<KeyValuePairJN<Rententyp, string>>();
            installedRententypList.add(new KeyValuePairJN<Rententyp, String>(Rententyp.E, versorgungswege.getProduktDefaultName(Rententyp.E)));
            installedRententypList.add(new KeyValuePairJN<Rententyp, String>(Rententyp.DKAV, versorgungswege.getProduktDefaultName(Rententyp.DKAV)));
            installedRententypList.add(new KeyValuePairJN<Rententyp, String>(Rententyp.BAV, versorgungswege.getProduktDefaultName(Rententyp.BAV)));
            // The designer sets ValueMember "Key" and DisplayMember "Value", so the combo's Value
            // is the Rententyp and its text is the product name.
            this.cbTarifauswahl.DataSource = installedRententypList;
            this.mitarbeitergruppe = mitarbeitergruppe1;
            setBearbeiten(bearbeiten1);
            // The campaign combo's Value is a Kampagnenauswahl member and its text is the enum's
            // display text.
            this.cbKampagne.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Kampagnenauswahl));
            this.registerKeyEventHandler(this);
            this.setVisualStyle();
        }

        public void setBearbeiten(bool value)
        {
            this.bearbeiten = value;
        }

        public bool isBearbeiten()
        {
            return this.bearbeiten;
        }

        /// <summary>
        /// OK passes this field to the group unchanged, so a list set here becomes the group's list
        /// unless an import replaces it first.
        /// </summary>
        public void setMitarbeiter(IListJN<Mitarbeiter> value)
        {
            this.mitarbeiter = value;
        }

        /// <summary>
        /// Virtual so subclasses can supply the list from elsewhere.
        /// </summary>
        public virtual IListJN<Mitarbeiter> getMitarbeiter()
        {
            return this.mitarbeiter;
        }
        #endregion Konstruktoren

        #region Ereignisse

        /// <summary>
        /// When the guard returns early, the base load handling is skipped too.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            // Same guard as in the constructor: without an application context the form is not
            // filled, since the group field is then unset.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // Base load handling runs before the controls are filled with the group's values.
            base.OnLoad(e);
            this.fillGUI();
        }

        /// <summary>
        /// Fills the name, campaign and pension type from the group; the employee list has no
        /// control of its own and is not shown here.
        /// </summary>
        protected virtual void fillGUI()
        {
            this.txtBezeichnung.Value = mitarbeitergruppe.getBezeichnung();
            // Setting the campaign combo fires its ValueChanged handler; the updating flag keeps
            // that handler from opening the quick-campaign defaults dialog while the stored values
            // are being loaded.
            this.updating = true;
            this.cbKampagne.Value = mitarbeitergruppe.getSchnellkampagne();
            this.cbTarifauswahl.Value = mitarbeitergruppe.getRententyp();
            this.updating = false;
        }

        private void btnImportieren_Click(object sender, EventArgs e)
        {
            // The filter offers both the older and the newer Excel format under one entry.
            OpenFileDialog openDialog = new OpenFileDialog();
            openDialog.Filter = "Excel-Arbeitsmappe (*.xls;*.xlsx)|*.xls;*.xlsx";
            DialogResult result = openDialog.ShowDialog();

            // On cancel nothing changes, and the previous read result and employee list stay as
            // they were.
            if (result == DialogResult.OK)
            {
                try
                {
                    // The column headings passed in name the contribution columns of the workbook;
                    // the number of columns to read comes from the application settings.
                    readExcelDocument = ExcelUtilJN.readExcelDocument(openDialog.FileName, new String[] {"Vorschlag 1 Gesamter Sparbeitrag",
                                                                                               "Vorschlag 2 Gesamter Sparbeitrag", 
                                                                                               "Vorschlag 3 Gesamter Sparbeitrag",
                                                                                               "Angebot Gesamter Sparbeitrag"}
                                                      , ConfigManager.getInstance().getApplicationSettings().getCountColumnsToReadVALNENO());
                }
                catch
                {
                    // Any read failure is reset to null so the generation step below is skipped
                    // rather than run on a partial result.
                    readExcelDocument = null;
                    new CustomMessageBox("Die Exceldatei konnte nicht gelesen werden.").ShowDialog();
                }

                // Null here means the read failed and its message has already been shown.
                if (readExcelDocument != null)
                {
                    if (generateMitarbeiter(readExcelDocument))
                    {
                        // Defaults are applied right after a successful import so new employees
                        // match the current quick-campaign settings; after a failed generation the
                        // message already shown is the only feedback.
                        this.setDefaultValues();
                        new CustomMessageBox("Daten erfolgreich importiert.").ShowDialog();
                    }
                }
            }
        }

        /// <summary>
        /// Returns true when the generator produced a list and false after catching any exception,
        /// having already shown the error message.
        /// </summary>
        protected virtual bool generateMitarbeiter(IListJN<IListJN<Object>> value)
        {
            bool datenErfolgreichImportiert = true;
            // A new generator is created for each import, so no state carries over between
            // imports.
            MitarbeiterGenerator mitarbeiterGenerator = new MitarbeiterGenerator();
            
            try
            {
                // On an exception the previous employee list is kept, because the field is only
                // reassigned when generation succeeds.
                mitarbeiter = mitarbeiterGenerator.generateMitarbeiter(value);
            }
            catch
            {
                datenErfolgreichImportiert = false;
                new CustomMessageBox("Fehler beim Importieren der Daten.").ShowDialog();
            }

            return datenErfolgreichImportiert;
        }

        /// <summary>
        /// The name is read from the editor's Text, so whatever is typed is stored as is.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            this.mitarbeitergruppe.setBezeichnung(txtBezeichnung.Text);
            // If the user typed free text into the drop-down, Value is not a Rententyp and the
            // group keeps its current type.
            this.mitarbeitergruppe.setRententyp(this.cbTarifauswahl.Value is Rententyp ? (Rententyp)this.cbTarifauswahl.Value : this.mitarbeitergruppe.getRententyp());
            // The employee list is handed to the group on OK only; importing or editing alone does
            // not change the group until the dialog is confirmed.
            this.setMitarbeiterInMitarbeitergruppe(mitarbeitergruppe);
            // A value that is not a Kampagnenauswahl is stored as KEINEAUSWAHL.
            this.mitarbeitergruppe.setSchnellkampagne(this.cbKampagne.Value is Kampagnenauswahl ? (Kampagnenauswahl)this.cbKampagne.Value : Kampagnenauswahl.KEINEAUSWAHL);
            
            // A new group is added to the scenario only when not in edit mode; in edit mode the
            // group is already part of it and adding it again would duplicate it.
            if (!this.isBearbeiten())
            {
                ((VALNENOSzenario)Kunde.getSzenario()).getMitarbeitergruppen().add((Mitarbeitergruppe)mitarbeitergruppe);
            }
            
            // The OK result is set before Close so the caller that opened the dialog sees it.
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        /// <summary>
        /// Virtual hook that lets subclasses change how the list is attached to the group.
        /// </summary>
        protected virtual void setMitarbeiterInMitarbeitergruppe(IMitarbeiterGruppe mitarbeitergruppe1)
        {
            mitarbeitergruppe1.setMitarbeiter(mitarbeiter);
        }

        /// <summary>
        /// Opens the list editor with the group and the current list; its dialog result is not
        /// checked.
        /// </summary>
        protected virtual void btnMitarbeiterlisteBearbeiten_Click(object sender, EventArgs e)
        {
            new MitarbeiterListe(mitarbeitergruppe, mitarbeiter).ShowDialog();
        }

        /// <summary>
        /// The first argument is the key of the info text; the other two are titles for the box.
        /// </summary>
        private void btnInfo_Click(object sender, EventArgs e)
        {
            openInfoBox("Info_Vorgaben_Mitarbeiterliste_bearbeiten", "Mitarbeiterliste", "Mitarbeiterliste");
        }

        protected virtual void btnVorgabenSchnellkampagne_Click(object sender, EventArgs e)
        {
            // The second argument tells the defaults dialog whether employees are already loaded;
            // a null or empty list counts as none.
            ErfassungVorgaben erfassung = new ErfassungVorgaben((Mitarbeitergruppe)mitarbeitergruppe, mitarbeiter != null && mitarbeiter.size() > 0);
            // On cancel, the employees keep their current values.
            DialogResult result = erfassung.ShowDialog();
            if (result == DialogResult.OK){
                this.setDefaultValues();
            }
        }

        /// <summary>
        /// Die Standardwerte der <code>Mitarbeitervorgaben</code> wird den einzelnen <code>Mitarbeiter</code> zugeordnet.
        /// </summary>
        protected virtual void setDefaultValues()
        {
            // The type test guards against a null or free-text combo value before the cast.
            // Defaults are applied only for the quick campaign and only once an employee list
            // exists; with no list nothing happens.
            if (this.cbKampagne.Value is Kampagnenauswahl && (Kampagnenauswahl)this.cbKampagne.Value == Kampagnenauswahl.SCHNELLKAMPAGNE && this.mitarbeiter != null)
            {
                // The loop variable has the same name as the field, so only this.mitarbeiter
                // refers to the list; for example, with MANUELLE_KAMPAGNE selected the condition
                // above is false and no employee is touched.
                foreach (Mitarbeiter mitarbeiter in this.mitarbeiter)
                {
                    // Every employee is overwritten with the group defaults, so manual edits made
                    // in the employee list are lost when this runs again after an import or a new
                    // defaults entry.
                    this.setDefaultValuesMitarbeiter(mitarbeiter, this.mitarbeitergruppe.getMitarbeitervorgaben());
                }
            }
        }

        /// <summary>
        /// Copies each quick-campaign default onto one employee; the three proposals and their
        /// contribution targets map one to one onto V1 to V3.
        /// </summary>
        protected virtual void setDefaultValuesMitarbeiter(Mitarbeiter mitarbeiter, Mitarbeitervorgaben mitarbeitervorgaben)
        {
            // Umwandlung
            mitarbeiter.setUmwandlungVL(mitarbeitervorgaben.getUmwandlung());
            // AGZ
            mitarbeiter.setArbeitgeberzuschussInProzent(mitarbeitervorgaben.getAgZuschuss());
            // Beitragsdynamik
            mitarbeiter.setBeitragsDynamik(mitarbeitervorgaben.getBeitragsdynamik());
            // The fixed employer contribution is copied separately from the percentage one, so
            // both values are set on the employee.
            mitarbeiter.setFixerArbeitgeberzuschuss(mitarbeitervorgaben.getFixerAgZuschuss());
            // Vorschlag 1 to 3 of the defaults become conversion proposals V1 to V3 in the same
            // order.
            mitarbeiter.setEntgeltumwandlungV1(mitarbeitervorgaben.getVorschlag1());
            mitarbeiter.setEntgeltumwandlungV2(mitarbeitervorgaben.getVorschlag2());
            mitarbeiter.setEntgeltumwandlungV3(mitarbeitervorgaben.getVorschlag3());
            // Contribution targets V1 to V3 pair with the three proposals above.
            mitarbeiter.setBeitragsvorgabeV1(mitarbeitervorgaben.getBeitragsvorgabeV1());
            mitarbeiter.setBeitragsvorgabeV2(mitarbeitervorgaben.getBeitragsvorgabeV2());
            mitarbeiter.setBeitragsvorgabeV3(mitarbeitervorgaben.getBeitragsvorgabeV3());
            // The offer target is copied last; the order of these setters does not depend on one
            // another.
            mitarbeiter.setVorgabeAngebot(mitarbeitervorgaben.getVorgabeAngebote());
        }

        /// <summary>
        /// Wired to the combo's ValueChanged event in the designer. For example, MANUELLE_KAMPAGNE
        /// disables all three buttons, while KEINEAUSWAHL disables only the defaults button and
        /// leaves import and edit enabled.
        /// </summary>
        private void cbKampagne_SelectedValueChanged(object sender, EventArgs e)
        {
            // A null or free-text combo value counts as no campaign chosen.
            Kampagnenauswahl kampagnenauswahl = this.cbKampagne.Value is Kampagnenauswahl ? (Kampagnenauswahl)this.cbKampagne.Value : Kampagnenauswahl.KEINEAUSWAHL;
            bool schnellkampagne = kampagnenauswahl == Kampagnenauswahl.SCHNELLKAMPAGNE;
            bool manuelleKampagne = kampagnenauswahl == Kampagnenauswahl.MANUELLE_KAMPAGNE;
            this.btnVorgabenSchnellkampagne.Enabled = schnellkampagne;
            this.btnImportieren.Enabled = !manuelleKampagne;
            this.btnMitarbeiterlisteBearbeiten.Enabled = !manuelleKampagne;
            // The updating flag suppresses only the automatic opening of the defaults dialog; the
            // button enabling above still runs, so loading an existing group sets the buttons to
            // match its campaign without popping up a dialog.
            if (updating)
            {
                return;
            }
            if (schnellkampagne)
            {
                // Choosing the quick campaign opens the defaults dialog straight away, passing
                // null sender and args, so the click handler must not depend on them.
                this.btnVorgabenSchnellkampagne_Click(null, null);
            }
        }

        #endregion Ereignisse

        #region Designer

        #region WindowsFormsDesigner

        /// <summary>
        /// Designer container for components; it is disposed together with the form.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Disposes the container only on explicit disposal, then lets the base class release the
        /// rest.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the layout between SuspendLayout and ResumeLayout, and wires the handlers for OK,
        /// import, list editing, info, the defaults button and the campaign combo.
        /// </summary>
        private void InitializeComponent()
        {
            this.txtBezeichnung = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblBezeichnung = new Infragistics.Win.Misc.UltraLabel();
            this.cbTarifauswahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblTarifauswahl = new Infragistics.Win.Misc.UltraLabel();
            this.lblImportieren = new Infragistics.Win.Misc.UltraLabel();
            this.btnImportieren = new Infragistics.Win.Misc.UltraButton();
            this.btnMitarbeiterlisteBearbeiten = new Infragistics.Win.Misc.UltraButton();
            this.btnInfo = new Common_UI.ButtonControls.InfoButton();
            this.lblBearbeiten = new Infragistics.Win.Misc.UltraLabel();
            this.gbMitarbeiterdatenImportieren = new Infragistics.Win.Misc.UltraGroupBox();
            this.gbAllgemeineVorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblKampagne = new Infragistics.Win.Misc.UltraLabel();
            this.cbKampagne = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.btnVorgabenSchnellkampagne = new Infragistics.Win.Misc.UltraButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtBezeichnung)).BeginInit();
            this.gbMitarbeiterdatenImportieren.SuspendLayout();
            this.gbAllgemeineVorgaben.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(475, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(239, 13);
            this.lblTitel.Text = "Vorgaben Kampagne und Import Mitarbeiterdaten";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(245, 259);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(132, 259);
            this.btnOk.TabIndex = 7;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // txtBezeichnung
            // 
            this.txtBezeichnung.Location = new System.Drawing.Point(270, 18);
            this.txtBezeichnung.Margin = new System.Windows.Forms.Padding(0);
            this.txtBezeichnung.Name = "txtBezeichnung";
            this.txtBezeichnung.Size = new System.Drawing.Size(188, 20);
            this.txtBezeichnung.TabIndex = 1;
            this.txtBezeichnung.Tag = null;
            // 
            // lblBezeichnung
            // 
            this.lblBezeichnung.Location = new System.Drawing.Point(3, 16);
            this.lblBezeichnung.Margin = new System.Windows.Forms.Padding(0);
            this.lblBezeichnung.Name = "lblBezeichnung";
            this.lblBezeichnung.Size = new System.Drawing.Size(224, 22);
            this.lblBezeichnung.TabIndex = 33;
            this.lblBezeichnung.Text = "Bezeichnung Mitarbeitergruppe";
            // 
            // cbTarifauswahl
            // 
            this.cbTarifauswahl.DisplayMember = "Value";
            this.cbTarifauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbTarifauswahl.Location = new System.Drawing.Point(270, 42);
            this.cbTarifauswahl.Name = "cbTarifauswahl";
            this.cbTarifauswahl.Size = new System.Drawing.Size(188, 21);
            this.cbTarifauswahl.TabIndex = 2;
            this.cbTarifauswahl.ValueMember = "Key";
            // 
            // lblTarifauswahl
            // 
            this.lblTarifauswahl.Location = new System.Drawing.Point(3, 42);
            this.lblTarifauswahl.Margin = new System.Windows.Forms.Padding(0);
            this.lblTarifauswahl.Name = "lblTarifauswahl";
            this.lblTarifauswahl.Size = new System.Drawing.Size(223, 23);
            this.lblTarifauswahl.TabIndex = 35;
            this.lblTarifauswahl.Text = "Durchführungsweg";
            // 
            // lblImportieren
            // 
            this.lblImportieren.Location = new System.Drawing.Point(3, 16);
            this.lblImportieren.Margin = new System.Windows.Forms.Padding(0);
            this.lblImportieren.Name = "lblImportieren";
            this.lblImportieren.Size = new System.Drawing.Size(221, 25);
            this.lblImportieren.TabIndex = 39;
            this.lblImportieren.Text = "Mitarbeiterliste importieren";
            // 
            // btnImportieren
            // 
            this.btnImportieren.BackColor = System.Drawing.Color.White;
            this.btnImportieren.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnImportieren.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnImportieren.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnImportieren.ForeColor = System.Drawing.Color.Black;
            this.btnImportieren.Location = new System.Drawing.Point(270, 16);
            this.btnImportieren.Name = "btnImportieren";
            this.btnImportieren.Size = new System.Drawing.Size(188, 25);
            this.btnImportieren.TabIndex = 5;
            this.btnImportieren.Tag = "buttonDefault";
            this.btnImportieren.Text = "Importieren...";
            this.btnImportieren.Click += new System.EventHandler(this.btnImportieren_Click);
            // 
            // btnMitarbeiterlisteBearbeiten
            // 
            this.btnMitarbeiterlisteBearbeiten.BackColor = System.Drawing.Color.White;
            this.btnMitarbeiterlisteBearbeiten.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnMitarbeiterlisteBearbeiten.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnMitarbeiterlisteBearbeiten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnMitarbeiterlisteBearbeiten.ForeColor = System.Drawing.Color.Black;
            this.btnMitarbeiterlisteBearbeiten.Location = new System.Drawing.Point(270, 47);
            this.btnMitarbeiterlisteBearbeiten.Name = "btnMitarbeiterlisteBearbeiten";
            this.btnMitarbeiterlisteBearbeiten.Size = new System.Drawing.Size(188, 25);
            this.btnMitarbeiterlisteBearbeiten.TabIndex = 6;
            this.btnMitarbeiterlisteBearbeiten.Tag = "buttonDefault";
            this.btnMitarbeiterlisteBearbeiten.Text = "Bearbeiten...";
            this.btnMitarbeiterlisteBearbeiten.Click += new System.EventHandler(this.btnMitarbeiterlisteBearbeiten_Click);
            // 
            // btnInfo
            // 
            this.btnInfo.BackColor = System.Drawing.Color.Red;
            this.btnInfo.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Location = new System.Drawing.Point(242, 48);
            this.btnInfo.Margin = new System.Windows.Forms.Padding(0);
            this.btnInfo.Name = "btnInfo";
            this.btnInfo.Size = new System.Drawing.Size(22, 22);
            this.btnInfo.TabIndex = 340;
            this.btnInfo.TabStop = false;
            this.btnInfo.Tag = "infoButton";
            this.btnInfo.Click += new System.EventHandler(this.btnInfo_Click);
            // 
            // lblBearbeiten
            // 
            this.lblBearbeiten.Location = new System.Drawing.Point(3, 47);
            this.lblBearbeiten.Margin = new System.Windows.Forms.Padding(0);
            this.lblBearbeiten.Name = "lblBearbeiten";
            this.lblBearbeiten.Size = new System.Drawing.Size(198, 25);
            this.lblBearbeiten.TabIndex = 341;
            this.lblBearbeiten.Text = "Mitarbeiterliste bearbeiten";
            // 
            // gbMitarbeiterdatenImportieren
            // 
            this.gbMitarbeiterdatenImportieren.Controls.Add(this.lblImportieren);
            this.gbMitarbeiterdatenImportieren.Controls.Add(this.lblBearbeiten);
            this.gbMitarbeiterdatenImportieren.Controls.Add(this.btnImportieren);
            this.gbMitarbeiterdatenImportieren.Controls.Add(this.btnInfo);
            this.gbMitarbeiterdatenImportieren.Controls.Add(this.btnMitarbeiterlisteBearbeiten);
            this.gbMitarbeiterdatenImportieren.Location = new System.Drawing.Point(3, 175);
            this.gbMitarbeiterdatenImportieren.Name = "gbMitarbeiterdatenImportieren";
            this.gbMitarbeiterdatenImportieren.Size = new System.Drawing.Size(461, 79);
            this.gbMitarbeiterdatenImportieren.TabIndex = 2;
            this.gbMitarbeiterdatenImportieren.TabStop = false;
            this.gbMitarbeiterdatenImportieren.Text = "Mitarbeiterdaten importieren";
            // 
            // gbAllgemeineVorgaben
            // 
            this.gbAllgemeineVorgaben.Controls.Add(this.lblKampagne);
            this.gbAllgemeineVorgaben.Controls.Add(this.cbKampagne);
            this.gbAllgemeineVorgaben.Controls.Add(this.btnVorgabenSchnellkampagne);
            this.gbAllgemeineVorgaben.Controls.Add(this.label1);
            this.gbAllgemeineVorgaben.Controls.Add(this.lblBezeichnung);
            this.gbAllgemeineVorgaben.Controls.Add(this.txtBezeichnung);
            this.gbAllgemeineVorgaben.Controls.Add(this.lblTarifauswahl);
            this.gbAllgemeineVorgaben.Controls.Add(this.cbTarifauswahl);
            this.gbAllgemeineVorgaben.Location = new System.Drawing.Point(3, 38);
            this.gbAllgemeineVorgaben.Name = "gbAllgemeineVorgaben";
            this.gbAllgemeineVorgaben.Size = new System.Drawing.Size(461, 131);
            this.gbAllgemeineVorgaben.TabIndex = 1;
            this.gbAllgemeineVorgaben.TabStop = false;
            this.gbAllgemeineVorgaben.Text = "Allgemeine Vorgaben";
            // 
            // lblKampagne
            // 
            this.lblKampagne.Location = new System.Drawing.Point(3, 69);
            this.lblKampagne.Margin = new System.Windows.Forms.Padding(0);
            this.lblKampagne.Name = "lblKampagne";
            this.lblKampagne.Size = new System.Drawing.Size(223, 23);
            this.lblKampagne.TabIndex = 39;
            this.lblKampagne.Text = "Auswahl bAV-Kampagne";
            // 
            // cbKampagne
            // 
            this.cbKampagne.DisplayMember = "Value";
            this.cbKampagne.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbKampagne.Location = new System.Drawing.Point(270, 69);
            this.cbKampagne.Name = "cbKampagne";
            this.cbKampagne.Size = new System.Drawing.Size(188, 21);
            this.cbKampagne.TabIndex = 3;
            this.cbKampagne.ValueMember = "Key";
            this.cbKampagne.ValueChanged += new System.EventHandler(this.cbKampagne_SelectedValueChanged);
            // 
            // btnVorgabenSchnellkampagne
            // 
            this.btnVorgabenSchnellkampagne.BackColor = System.Drawing.SystemColors.Window;
            this.btnVorgabenSchnellkampagne.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnVorgabenSchnellkampagne.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnVorgabenSchnellkampagne.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnVorgabenSchnellkampagne.Location = new System.Drawing.Point(270, 96);
            this.btnVorgabenSchnellkampagne.Name = "btnVorgabenSchnellkampagne";
            this.btnVorgabenSchnellkampagne.Size = new System.Drawing.Size(188, 25);
            this.btnVorgabenSchnellkampagne.TabIndex = 4;
            this.btnVorgabenSchnellkampagne.Tag = "buttonDefault";
            this.btnVorgabenSchnellkampagne.Text = "Erfassen...";
            this.btnVorgabenSchnellkampagne.Click += new System.EventHandler(this.btnVorgabenSchnellkampagne_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 97);
            this.label1.Margin = new System.Windows.Forms.Padding(0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(223, 23);
            this.label1.TabIndex = 36;
            this.label1.Text = "Vorgaben zur Schnellkampagne";
            // 
            // Berechnungsvorgaben
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(475, 296);
            this.Controls.Add(this.gbAllgemeineVorgaben);
            this.Controls.Add(this.gbMitarbeiterdatenImportieren);
            this.Name = "Berechnungsvorgaben";
            this.Titel = "Vorgaben Kampagne und Import Mitarbeiterdaten";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.gbMitarbeiterdatenImportieren, 0);
            this.Controls.SetChildIndex(this.gbAllgemeineVorgaben, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtBezeichnung)).EndInit();
            this.gbMitarbeiterdatenImportieren.ResumeLayout(false);
            this.gbAllgemeineVorgaben.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        /// <summary>
        /// The group boxes, buttons and editors are public so code outside the form can reach them,
        /// while the labels stay private.
        /// </summary>
        public Infragistics.Win.Misc.UltraGroupBox gbMitarbeiterdatenImportieren;
        public Infragistics.Win.Misc.UltraGroupBox gbAllgemeineVorgaben;
        public Infragistics.Win.Misc.UltraButton btnVorgabenSchnellkampagne;
        public Infragistics.Win.Misc.UltraButton btnImportieren;
        public Infragistics.Win.Misc.UltraButton btnMitarbeiterlisteBearbeiten;
        public Common_UI.ButtonControls.InfoButton btnInfo;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbTarifauswahl;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtBezeichnung;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbKampagne;
        private Infragistics.Win.Misc.UltraLabel lblBezeichnung;
        private Infragistics.Win.Misc.UltraLabel lblTarifauswahl;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel lblImportieren;
        private Infragistics.Win.Misc.UltraLabel lblBearbeiten;
        private Infragistics.Win.Misc.UltraLabel lblKampagne;

        #endregion WindowsFormsDesigner

        #endregion
    }
}
