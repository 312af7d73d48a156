/*
 * Shows an advisor's master data in a fixed-layout dialog: company, name, address and status, the
 * holdings between the intermediary firm and parent or insurance companies, and the two
 * ombudspersons for disputes. The constructor builds the controls, then fillGUI fetches one
 * Beraterdaten object from the UserConfigManager singleton into mBeraterdaten, and the four fill
 * methods turn it into label texts before setVisualStyle is applied. The header panel, title,
 * Titel and both buttons are inherited, since this class declares none of them and only adjusts
 * them in InitializeComponent. Nothing here writes data back.
 */
#region

using System;
using Common_Base.Enums;
using Common_Core.Model.Beraterdaten;
using Common_Core.UserConfig;
using Common_UI.ApplicationImplementation.Base;
#endregion

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Darstellung der Stammdaten eines Beraters
    /// </summary>
    public class ErstInformationen : UIDetailmasken
    {
        #region Felder

        /// <summary>
        /// Set once per form instance. Since fillGUI runs only from the constructor, later changes
        /// to the configured data do not reach the labels of an open dialog.
        /// </summary>
        private Common_Core.Model.Beraterdaten.Beraterdaten mBeraterdaten;

        #endregion

        #region Konstruktoren

        /// <summary>
        /// Standardkonstruktor.
        /// Anzeige der Daten
        /// </summary>
        public ErstInformationen()
        {
            InitializeComponent();
            // Must run right after InitializeComponent: the fill methods overwrite the designer's
            // placeholder texts on the labels, and setVisualStyle runs only once the labels hold
            // their real content.
            fillGUI();
            setVisualStyle();
        }
        #endregion

        #region Methoden

        /// <summary>
        /// Runs the fill methods in a fixed order. An exception from any getter escapes the
        /// constructor, so no half-filled form is returned to the caller.
        /// </summary>
        private void fillGUI()
        {
            fillBerater();
            fillBeraterStatus();
            fillBeteiligungen();
            fillOmbudsLeute();
        }

        /// <summary>
        /// Anzeige der pers. Daten des Beraters
        /// </summary>
        private void fillBerater()
        {
            // fillBerater must stay first in fillGUI because it is the only place mBeraterdaten is
            // assigned; the other fill methods read the field and would hit a null reference if
            // called earlier.
            mBeraterdaten = UserConfigManager.getInstance().getBeraterdaten();
            
            // The same company text is reused by both holdings sentences in fillBeteiligungen.
            this.lblFirma.Text = mBeraterdaten.getBerater().getFirma();
            // The salutation text comes from the enum-to-text mapping; the result is "Salutation
            // First Last" joined by single spaces, e.g. "Herr Max Muster".
            this.lblName.Text = EnumTextPairProvider.getEnumTextPair(mBeraterdaten.getBerater().getAnrede()).getText() + " " + mBeraterdaten.getBerater().getVorname() + " " + mBeraterdaten.getBerater().getName();
            // Street and house number are joined by one space, e.g. "Hauptweg" and "7" give
            // "Hauptweg 7". An empty house number leaves a trailing space.
            this.lblStrasse.Text = mBeraterdaten.getBerater().getAdresse().getStrasse() + " " + mBeraterdaten.getBerater().getAdresse().getHausnummer();
            // Postal code and city joined by one space, e.g. "12345 Musterstadt".
            this.lblOrt.Text = mBeraterdaten.getBerater().getAdresse().getPlz() + " " + mBeraterdaten.getBerater().getAdresse().getOrt();
        }

        /// <summary>
        /// Anzeige des Beraterstatus
        /// </summary>
        private void fillBeraterStatus()
        {
            // The status enum is shown through ToString, so the label shows the enum member's
            // name, not a mapped display text.
            this.lblBerufsbezeichnung.Text = mBeraterdaten.getBeraterStatus().getVermittlerstatus().ToString();
        }

        /// <summary>
        /// Anzeige der Beteiligungen
        /// </summary>
        private void fillBeteiligungen()
        {
            // Shared by both sentences and assigned only inside their true branches.
            string s;
            // Any one of the four over-ten-percent flags of the parent company or insurer is
            // enough to show the sentence; the sentence names one company and gives the kind of
            // holding from getArtDerBeteiligung instead of saying which flag was set.
            if (mBeraterdaten.getBeteiligungen().isMutterunternehmenBesitztMehrAlsZehnProzentKapital() ||
                mBeraterdaten.getBeteiligungen().isMutterunternehmenBesitztMehrAlsZehnProzentStimmrechte() ||
                mBeraterdaten.getBeteiligungen().isVersicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte() ||
                mBeraterdaten.getBeteiligungen().isVersicherungsunternehmenBesitztMehrAlsZehnProzentKapital())
            {
                // Example: parent name "Alpha AG", kind "Mutterunternehmen" and firm "Beta GmbH"
                // give "Das Unternehmen Alpha AG ist Mutterunternehmen mit mehr als 10% am Kapital
                // bzw. an Stimmrechten an der Vermittlungsfirma Beta GmbH beteiligt."
                s = "Das Unternehmen " + mBeraterdaten.getBeteiligungen().getNameDesMutterVersicherungsunternehmens() + " ist " + mBeraterdaten.getBeteiligungen().getArtDerBeteiligung() + " mit mehr als 10% am Kapital bzw. an Stimmrechten an der Vermittlungsfirma " + mBeraterdaten.getBerater().getFirma() + " beteiligt.";

                this.lblMutterunternehmen.Text = s;
            }
            else
            {
                // The label is cleared explicitly so the designer's sample sentence never stays
                // visible when no such holding exists.
                this.lblMutterunternehmen.Text = "";
            }

            // This is the reverse direction: the intermediary's own holding in an insurer, shown
            // independently of the check above, so both sentences, one or neither can appear.
            if (mBeraterdaten.getBeteiligungen().isVermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens() ||
                mBeraterdaten.getBeteiligungen().isVermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens())
            {
                // Example: firm "Beta GmbH" and insurer "Gamma AG" give "Die Vermittlungsfirma
                // Beta GmbH besitzt mehr als 10% am Kapital bzw. an Stimmrechten an dem
                // Versicherungsunternehmen Gamma AG."
                s = "Die Vermittlungsfirma " + mBeraterdaten.getBerater().getFirma() + " besitzt mehr als 10% am Kapital bzw. an Stimmrechten an dem Versicherungsunternehmen " + mBeraterdaten.getBeteiligungen().getNameDesVersicherungsunternehmens() + ".";
                this.lblVermittlungsfirma.Text = s;
            }
            else
            {
                this.lblVermittlungsfirma.Text = "";
            }
        }

        /// <summary>
        /// Ombudsleute füllen
        /// </summary>
        private void fillOmbudsLeute()
        {
            // ERST-OMBUDSMAN
            this.lblFirmaOmbuds1.Text = mBeraterdaten.getOmbudsleute().getErsterOmbuds().getFirma();
            // Built like the advisor's name line, but without the emptiness check used for the
            // second ombudsperson, so an empty first ombudsperson still shows the salutation text
            // followed by two spaces.
            this.lblNameOmbuds1.Text = EnumTextPairProvider.getEnumTextPair(mBeraterdaten.getOmbudsleute().getErsterOmbuds().getAnrede()).getText() + " " + mBeraterdaten.getOmbudsleute().getErsterOmbuds().getVorname() + " " + mBeraterdaten.getOmbudsleute().getErsterOmbuds().getName();
            this.lblStrasseOmbuds1.Text = mBeraterdaten.getOmbudsleute().getErsterOmbuds().getAdresse().getStrasse() + " " + mBeraterdaten.getOmbudsleute().getErsterOmbuds().getAdresse().getHausnummer();
            // Same "postal code, space, city" format as the advisor's address.
            this.lblOrtOmbuds1.Text = mBeraterdaten.getOmbudsleute().getErsterOmbuds().getAdresse().getPlz() + " " + mBeraterdaten.getOmbudsleute().getErsterOmbuds().getAdresse().getOrt();

            // ZWEITER OMBUDSMAN
            this.lblFirmaOmbuds2.Text = mBeraterdaten.getOmbudsleute().getZweiterOmbuds().getFirma();
            // The second ombudsperson is optional. The name line is built only if first or last
            // name is non-empty, so no lone salutation is shown; both getters must return non-null
            // strings or Length throws.
            if (mBeraterdaten.getOmbudsleute().getZweiterOmbuds().getVorname().Length > 0 ||
                mBeraterdaten.getOmbudsleute().getZweiterOmbuds().getName().Length > 0)
            {
                // Only one name part needs content, so an empty first name with last name "Muster"
                // gives the salutation, two spaces, then "Muster".
                this.lblNameOmbuds2.Text = EnumTextPairProvider.getEnumTextPair(mBeraterdaten.getOmbudsleute().getZweiterOmbuds().getAnrede()).getText() + " " + mBeraterdaten.getOmbudsleute().getZweiterOmbuds().getVorname() + " " + mBeraterdaten.getOmbudsleute().getZweiterOmbuds().getName();
            }
            else
            {
                this.lblNameOmbuds2.Text = "";
            }
            // Street and city are filled without a check, so an empty address yields labels
            // holding just the separating space.
            this.lblStrasseOmbuds2.Text = mBeraterdaten.getOmbudsleute().getZweiterOmbuds().getAdresse().getStrasse() + " " + mBeraterdaten.getOmbudsleute().getZweiterOmbuds().getAdresse().getHausnummer();
            this.lblOrtOmbuds2.Text = mBeraterdaten.getOmbudsleute().getZweiterOmbuds().getAdresse().getPlz() + " " + mBeraterdaten.getOmbudsleute().getZweiterOmbuds().getAdresse().getOrt();
        }

        /// <summary>
        /// The only way to leave this read-only dialog; the inherited OK button is hidden in
        /// InitializeComponent.
        /// </summary>
        private void btnAbbrechen_Click_1(object sender, EventArgs e)
        {
            this.Close();
        }

        #endregion

        #region Windows Form Designer generated code

        /// <summary>
        /// Disposes designer components only when called from Dispose(), not from the finalizer,
        /// then lets the base class release its own resources.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // Called for both values of disposing, so the base class always gets to release its
            // own resources.
            base.Dispose(disposing);
        }
        #endregion

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpPersoenlicheDaten;
        private Infragistics.Win.Misc.UltraGroupBox grpBeteiligungen;
        private Infragistics.Win.Misc.UltraGroupBox grpSchlichtungsverfahren;
        /// <summary>
        /// Holds the status text beside the fixed caption lblTaetigAls. Its designer text "Firma"
        /// is replaced in fillBeraterStatus.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel lblBerufsbezeichnung;
        private Infragistics.Win.Misc.UltraLabel lblOrt;
        private Infragistics.Win.Misc.UltraLabel lblStrasse;
        private Infragistics.Win.Misc.UltraLabel lblName;
        private Infragistics.Win.Misc.UltraLabel lblFirma;
        private Infragistics.Win.Misc.UltraLabel lblTaetigAls;
        private Infragistics.Win.Misc.UltraLabel lblOrtOmbuds1;
        private Infragistics.Win.Misc.UltraLabel lblStrasseOmbuds1;
        private Infragistics.Win.Misc.UltraLabel lblNameOmbuds1;
        private Infragistics.Win.Misc.UltraLabel lblFirmaOmbuds1;
        private Infragistics.Win.Misc.UltraLabel lblVermittlungsfirma;
        private Infragistics.Win.Misc.UltraLabel lblMutterunternehmen;
        /// <summary>
        /// label1 and label2 are fixed sentence parts above and below the ombudsperson labels and
        /// are never changed in code. Together they make the group read as one sentence with the
        /// two ombudspersons in between.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel lblOrtOmbuds2;
        private Infragistics.Win.Misc.UltraLabel lblStrasseOmbuds2;
        private Infragistics.Win.Misc.UltraLabel lblNameOmbuds2;
        private Infragistics.Win.Misc.UltraLabel lblFirmaOmbuds2;

        /// <summary>
        /// Builds three group boxes stacked in a column: personal data, holdings, and dispute
        /// settlement. Label texts set here are samples that the fill methods replace. The
        /// inherited OK button is hidden and the close button is wired to btnAbbrechen_Click_1.
        /// AutoScaleMode.None keeps every position and size in raw pixels regardless of system font
        /// or DPI. Layout is suspended while controls are added and resumed at the end.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpPersoenlicheDaten = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblBerufsbezeichnung = new Infragistics.Win.Misc.UltraLabel();
            this.lblTaetigAls = new Infragistics.Win.Misc.UltraLabel();
            this.lblOrt = new Infragistics.Win.Misc.UltraLabel();
            this.lblStrasse = new Infragistics.Win.Misc.UltraLabel();
            this.lblName = new Infragistics.Win.Misc.UltraLabel();
            this.lblFirma = new Infragistics.Win.Misc.UltraLabel();
            this.grpBeteiligungen = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblVermittlungsfirma = new Infragistics.Win.Misc.UltraLabel();
            this.lblMutterunternehmen = new Infragistics.Win.Misc.UltraLabel();
            this.grpSchlichtungsverfahren = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblOrtOmbuds2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblStrasseOmbuds2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblNameOmbuds2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFirmaOmbuds2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblOrtOmbuds1 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblStrasseOmbuds1 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblNameOmbuds1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFirmaOmbuds1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.grpPersoenlicheDaten.SuspendLayout();
            this.grpBeteiligungen.SuspendLayout();
            this.grpSchlichtungsverfahren.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(677, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(88, 13);
            this.lblTitel.Text = "Erstinformationen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(296, 441);
            this.btnAbbrechen.Text = "Schließen";
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click_1);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(89, 444);
            this.btnOk.Visible = false;
            // 
            // grpPersoenlicheDaten
            // 
            this.grpPersoenlicheDaten.Controls.Add(this.lblBerufsbezeichnung);
            this.grpPersoenlicheDaten.Controls.Add(this.lblTaetigAls);
            this.grpPersoenlicheDaten.Controls.Add(this.lblOrt);
            this.grpPersoenlicheDaten.Controls.Add(this.lblStrasse);
            this.grpPersoenlicheDaten.Controls.Add(this.lblName);
            this.grpPersoenlicheDaten.Controls.Add(this.lblFirma);
            this.grpPersoenlicheDaten.Location = new System.Drawing.Point(13, 38);
            this.grpPersoenlicheDaten.Name = "grpPersoenlicheDaten";
            this.grpPersoenlicheDaten.Size = new System.Drawing.Size(639, 119);
            this.grpPersoenlicheDaten.TabIndex = 6;
            this.grpPersoenlicheDaten.TabStop = false;
            this.grpPersoenlicheDaten.Text = "Persönliche Daten";
            // 
            // lblBerufsbezeichnung
            // 
            this.lblBerufsbezeichnung.AutoSize = true;
            this.lblBerufsbezeichnung.Location = new System.Drawing.Point(463, 16);
            this.lblBerufsbezeichnung.Name = "lblBerufsbezeichnung";
            this.lblBerufsbezeichnung.Size = new System.Drawing.Size(32, 13);
            this.lblBerufsbezeichnung.TabIndex = 4;
            this.lblBerufsbezeichnung.Text = "Firma";
            // 
            // lblTaetigAls
            // 
            this.lblTaetigAls.AutoSize = true;
            this.lblTaetigAls.Location = new System.Drawing.Point(294, 16);
            this.lblTaetigAls.Name = "lblTaetigAls";
            this.lblTaetigAls.Size = new System.Drawing.Size(50, 13);
            this.lblTaetigAls.TabIndex = 8;
            this.lblTaetigAls.Text = "Tätig als:";
            // 
            // lblOrt
            // 
            this.lblOrt.AutoSize = true;
            this.lblOrt.Location = new System.Drawing.Point(5, 94);
            this.lblOrt.Name = "lblOrt";
            this.lblOrt.Size = new System.Drawing.Size(78, 13);
            this.lblOrt.TabIndex = 3;
            this.lblOrt.Text = "99657 Neudorf";
            // 
            // lblStrasse
            // 
            this.lblStrasse.AutoSize = true;
            this.lblStrasse.Location = new System.Drawing.Point(5, 68);
            this.lblStrasse.Name = "lblStrasse";
            this.lblStrasse.Size = new System.Drawing.Size(76, 13);
            this.lblStrasse.TabIndex = 2;
            this.lblStrasse.Text = "Teststrasse 25";
            // 
            // lblName
            // 
            this.lblName.AutoSize = true;
            this.lblName.Location = new System.Drawing.Point(6, 42);
            this.lblName.Name = "lblName";
            this.lblName.Size = new System.Drawing.Size(75, 13);
            this.lblName.TabIndex = 1;
            this.lblName.Text = "Herr Test Test";
            // 
            // lblFirma
            // 
            this.lblFirma.AutoSize = true;
            this.lblFirma.Location = new System.Drawing.Point(6, 16);
            this.lblFirma.Name = "lblFirma";
            this.lblFirma.Size = new System.Drawing.Size(32, 13);
            this.lblFirma.TabIndex = 0;
            this.lblFirma.Text = "Firma";
            // 
            // grpBeteiligungen
            // 
            this.grpBeteiligungen.Controls.Add(this.lblVermittlungsfirma);
            this.grpBeteiligungen.Controls.Add(this.lblMutterunternehmen);
            this.grpBeteiligungen.Location = new System.Drawing.Point(13, 163);
            this.grpBeteiligungen.Name = "grpBeteiligungen";
            this.grpBeteiligungen.Size = new System.Drawing.Size(639, 97);
            this.grpBeteiligungen.TabIndex = 7;
            this.grpBeteiligungen.TabStop = false;
            this.grpBeteiligungen.Text = "Beteiligungen";
            // 
            // lblVermittlungsfirma
            // 
            this.lblVermittlungsfirma.Location = new System.Drawing.Point(6, 57);
            this.lblVermittlungsfirma.Name = "lblVermittlungsfirma";
            this.lblVermittlungsfirma.Size = new System.Drawing.Size(626, 37);
            this.lblVermittlungsfirma.TabIndex = 1;
            this.lblVermittlungsfirma.Text = "Das Mutter-/ Versicherungsunternehmen Bank Bavaria ist mit mehr als 10 % direkt a" +
                "m Kapital bzw. an\r\nStimmrechten an der Vermittlungsfirma Finanz GmbH beteiligt.";
            // 
            // lblMutterunternehmen
            // 
            this.lblMutterunternehmen.Location = new System.Drawing.Point(7, 20);
            this.lblMutterunternehmen.Name = "lblMutterunternehmen";
            this.lblMutterunternehmen.Size = new System.Drawing.Size(625, 37);
            this.lblMutterunternehmen.TabIndex = 0;
            this.lblMutterunternehmen.Text = "Das Mutter-/ Versicherungsunternehmen Bank Bavaria ist mit mehr als 10 % direkt a" +
                "m Kapital bzw. an\r\nStimmrechten an der Vermittlungsfirma Finanz GmbH beteiligt.";
            // 
            // grpSchlichtungsverfahren
            // 
            this.grpSchlichtungsverfahren.Controls.Add(this.lblOrtOmbuds2);
            this.grpSchlichtungsverfahren.Controls.Add(this.lblStrasseOmbuds2);
            this.grpSchlichtungsverfahren.Controls.Add(this.lblNameOmbuds2);
            this.grpSchlichtungsverfahren.Controls.Add(this.lblFirmaOmbuds2);
            this.grpSchlichtungsverfahren.Controls.Add(this.lblOrtOmbuds1);
            this.grpSchlichtungsverfahren.Controls.Add(this.label2);
            this.grpSchlichtungsverfahren.Controls.Add(this.lblStrasseOmbuds1);
            this.grpSchlichtungsverfahren.Controls.Add(this.label1);
            this.grpSchlichtungsverfahren.Controls.Add(this.lblNameOmbuds1);
            this.grpSchlichtungsverfahren.Controls.Add(this.lblFirmaOmbuds1);
            this.grpSchlichtungsverfahren.Location = new System.Drawing.Point(13, 266);
            this.grpSchlichtungsverfahren.Name = "grpSchlichtungsverfahren";
            this.grpSchlichtungsverfahren.Size = new System.Drawing.Size(639, 164);
            this.grpSchlichtungsverfahren.TabIndex = 8;
            this.grpSchlichtungsverfahren.TabStop = false;
            this.grpSchlichtungsverfahren.Text = "Schlichtungsverfahren";
            // 
            // lblOrtOmbuds2
            // 
            this.lblOrtOmbuds2.AutoSize = true;
            this.lblOrtOmbuds2.Location = new System.Drawing.Point(224, 121);
            this.lblOrtOmbuds2.Name = "lblOrtOmbuds2";
            this.lblOrtOmbuds2.Size = new System.Drawing.Size(78, 13);
            this.lblOrtOmbuds2.TabIndex = 17;
            this.lblOrtOmbuds2.Text = "99657 Neudorf";
            // 
            // lblStrasseOmbuds2
            // 
            this.lblStrasseOmbuds2.AutoSize = true;
            this.lblStrasseOmbuds2.Location = new System.Drawing.Point(224, 95);
            this.lblStrasseOmbuds2.Name = "lblStrasseOmbuds2";
            this.lblStrasseOmbuds2.Size = new System.Drawing.Size(76, 13);
            this.lblStrasseOmbuds2.TabIndex = 16;
            this.lblStrasseOmbuds2.Text = "Teststrasse 25";
            // 
            // lblNameOmbuds2
            // 
            this.lblNameOmbuds2.AutoSize = true;
            this.lblNameOmbuds2.Location = new System.Drawing.Point(225, 69);
            this.lblNameOmbuds2.Name = "lblNameOmbuds2";
            this.lblNameOmbuds2.Size = new System.Drawing.Size(75, 13);
            this.lblNameOmbuds2.TabIndex = 15;
            this.lblNameOmbuds2.Text = "Herr Test Test";
            // 
            // lblFirmaOmbuds2
            // 
            this.lblFirmaOmbuds2.AutoSize = true;
            this.lblFirmaOmbuds2.Location = new System.Drawing.Point(225, 43);
            this.lblFirmaOmbuds2.Name = "lblFirmaOmbuds2";
            this.lblFirmaOmbuds2.Size = new System.Drawing.Size(32, 13);
            this.lblFirmaOmbuds2.TabIndex = 14;
            this.lblFirmaOmbuds2.Text = "Firma";
            // 
            // lblOrtOmbuds1
            // 
            this.lblOrtOmbuds1.AutoSize = true;
            this.lblOrtOmbuds1.Location = new System.Drawing.Point(7, 121);
            this.lblOrtOmbuds1.Name = "lblOrtOmbuds1";
            this.lblOrtOmbuds1.Size = new System.Drawing.Size(78, 13);
            this.lblOrtOmbuds1.TabIndex = 13;
            this.lblOrtOmbuds1.Text = "99657 Neudorf";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(6, 148);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(139, 13);
            this.label2.TabIndex = 1;
            this.label2.Text = "als Ombudsleute eingesetzt.";
            // 
            // lblStrasseOmbuds1
            // 
            this.lblStrasseOmbuds1.AutoSize = true;
            this.lblStrasseOmbuds1.Location = new System.Drawing.Point(7, 95);
            this.lblStrasseOmbuds1.Name = "lblStrasseOmbuds1";
            this.lblStrasseOmbuds1.Size = new System.Drawing.Size(76, 13);
            this.lblStrasseOmbuds1.TabIndex = 12;
            this.lblStrasseOmbuds1.Text = "Teststrasse 25";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(7, 20);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(166, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "Im Falle von Streitigkeiten werden";
            // 
            // lblNameOmbuds1
            // 
            this.lblNameOmbuds1.AutoSize = true;
            this.lblNameOmbuds1.Location = new System.Drawing.Point(8, 69);
            this.lblNameOmbuds1.Name = "lblNameOmbuds1";
            this.lblNameOmbuds1.Size = new System.Drawing.Size(75, 13);
            this.lblNameOmbuds1.TabIndex = 11;
            this.lblNameOmbuds1.Text = "Herr Test Test";
            // 
            // lblFirmaOmbuds1
            // 
            this.lblFirmaOmbuds1.AutoSize = true;
            this.lblFirmaOmbuds1.Location = new System.Drawing.Point(8, 43);
            this.lblFirmaOmbuds1.Name = "lblFirmaOmbuds1";
            this.lblFirmaOmbuds1.Size = new System.Drawing.Size(32, 13);
            this.lblFirmaOmbuds1.TabIndex = 10;
            this.lblFirmaOmbuds1.Text = "Firma";
            // 
            // ErstInformationen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(677, 471);
            this.Controls.Add(this.grpPersoenlicheDaten);
            this.Controls.Add(this.grpBeteiligungen);
            this.Controls.Add(this.grpSchlichtungsverfahren);
            this.Name = "ErstInformationen";
            this.Text = "Erstinformationen";
            this.Titel = "Erstinformationen";
            this.Controls.SetChildIndex(this.grpSchlichtungsverfahren, 0);
            this.Controls.SetChildIndex(this.grpBeteiligungen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.grpPersoenlicheDaten, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.grpPersoenlicheDaten.ResumeLayout(false);
            this.grpPersoenlicheDaten.PerformLayout();
            this.grpBeteiligungen.ResumeLayout(false);
            this.grpSchlichtungsverfahren.ResumeLayout(false);
            this.grpSchlichtungsverfahren.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}
