/*
 * Dialog for saving a consultation scenario under a name. On construction it looks up the current
 * Kunde's stored data and builds a tree with the customer as the root and the existing scenarios
 * as its children. When more than one program is configured, the scenarios are grouped under a
 * node for the current program. The dialog also proposes a default name, numbered by the scenario
 * count. The OK button is enabled or disabled whenever the name is validated or confirmed with
 * Return. Clicking OK writes the name into the Kunde's scenario information and closes with
 * DialogResult.Yes, while Abbrechen closes with Cancel.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.Kundendaten;
using Common_Base.Application;
using Common_Base.Config;

namespace Common_UI.ApplicationFrames
{
	public class SpeichernFenster : UIDetailmasken
	{
		#region designer variables
		private IContainer components = null;
		private Infragistics.Win.Misc.UltraLabel lblName;
		/// <summary>
		/// Protected, like txtSzenarioName, which lets subclasses that override fuelleSzenarien
		/// reach both the tree and the name box.
		/// </summary>
		protected TreeView treeBeratungen;
		protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtSzenarioName;
		#endregion designer variables

		/// <summary>
		/// Marker name set by fuelleSzenarien; any scenario whose Bezeichnung equals it is not
		/// listed in the tree.
		/// </summary>
		private string defaultSzenarienBezeichnung = string.Empty;

		#region constructor
		/// <summary>
		/// Standard constructor
		/// </summary>
		public SpeichernFenster()
		{
			// InitializeComponent must run first, because fillGUI fills treeBeratungen and
			// txtSzenarioName, which it creates; the window title then comes from the configured
			// application name and overrides the designer's Text.
			InitializeComponent();
			fillGUI();
			this.setVisualStyle();
			Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName();
		}

		#endregion constructor

		#region members
		private void fillGUI()
		{
			fillTree();
		}

	    private void fillTree()
	    {
	        // Clearing first keeps the tree at a single root node if the fill runs again.
	        treeBeratungen.Nodes.Clear();
	        TreeNode node = new TreeNode();
            // Stored customer data, looked up by the current Kunde's GUID; fuelleSzenarien reads
            // the scenario lists from it.
            KundenInformationen tmpKundenDaten = Kunden.getInstance(false).findeKunden(Kunde.getGuid());
            // The birth date is shown only when the setting is on and the current program is
            // neither BAVAGFR nor VALNENO.
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isKundenanzeigeMitGeburtsdatum()
                && !Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BAVAGFR") && !Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("VALNENO"))
            {
                node.Text = Kunde.getInteressent().getName()
                            + ", " + Kunde.getInteressent().getVorname()
                            + ", " + Kunde.getInteressent().getGeburtsdatum().toShortDateString();
            }
            else
            {
                // Without the birth date, the root reads "Name, Vorname".
                node.Text = Kunde.getInteressent().getName()
                            + ", " + Kunde.getInteressent().getVorname();
            }
            // The root node carries the Kunde itself, while scenario nodes carry scenario objects
            // and the program node carries the current program.
            node.Tag = Kunde;
            // The children are attached before the root goes into the tree, and ExpandAll then
            // shows every scenario at once.
            fuelleSzenarien(tmpKundenDaten, node);
            treeBeratungen.Nodes.Add(node);

            treeBeratungen.ExpandAll();
        }

        /// <summary>
        /// Adds the scenario nodes below the root and then sets the proposed scenario name; because
        /// the method is virtual, a subclass can change both.
        /// </summary>
        protected virtual void fuelleSzenarien(KundenInformationen k, TreeNode node)
        {
            // Assigned on each call, before the loops compare against it.
            defaultSzenarienBezeichnung = "-1IstEinGuterName";
            KundenProgramme kProg;
            // With exactly one configured program, the scenarios of the default module go directly
            // under the root, with no program node.
            if (ConfigManager.getInstance().getApplicationDefinition().getProgramme().size() == 1)
            {
                kProg = k.getKundenProgrammDaten(ConfigManager.getInstance().getApplicationDefinition().getDefaultModul().getProgrammIdentifier());
                // Each scenario becomes a child whose Tag holds the scenario object, except those
                // named like the marker.
                for (int i = 0; i < kProg.getSListe().size(); i++)
                {
                    if (!defaultSzenarienBezeichnung.Equals(kProg.getSListe().get(i).getBezeichnung()))
                    {
                        TreeNode childNode = new TreeNode();
                        childNode.Text = kProg.getSListe().get(i).getBezeichnung();
                        childNode.Tag = kProg.getSListe().get(i);
                        node.Nodes.Add(childNode);
                    }
                }
            }
            else
            {
                // With several programs, one node for the current program sits between the root
                // and its scenarios.
                TreeNode sparteNode = new TreeNode();
                // These checks set the node's text to the configured program name for the matching
                // identifier and tag the node with the current program. An identifier missing from
                // the checks leaves the node with its default text and a null Tag, but the node is
                // still filled and added.
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BRINONO"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BRINONO").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("DRAMEVAN"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("DRAMEVAN").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("RALNODOR"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("RALNODOR").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BAVCheck"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BAVCheck").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("RA"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("RA").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("PVR"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("PVR").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("TELRIDEX"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("TELRIDEX").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("RRP"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("RRP").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("FenleBex"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("FenleBex").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("ASt"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("ASt").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("WRR"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("WRR").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("VER"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("VER").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BAVGR"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BAVGR").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BAVGR2"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BAVGR2").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BAVAGFR"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BAVAGFR").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("VALNENO"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("VALNENO").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("ELLEREL"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("ELLEREL").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }

                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BRASANOR"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BRASANOR").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }

                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BIO"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BIO").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BOPT"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BOPT").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("ROPT"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("ROPT").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("EBT"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("EBT").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("TORRAREL"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("TORRAREL").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("TALVANEX"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("TALVANEX").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }

                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("KVNR"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("KVNR").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }

                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("VEWU"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("VEWU").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }

                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("ALVOVIA"))
                {
                    sparteNode.Text = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("ALVOVIA").getProgrammName();
                    sparteNode.Tag = Kunde.getAktuellesProgramm();
                }

                // Here scenarios are read for the current program, not for the default module as
                // in the single-program case.
                kProg = k.getKundenProgrammDaten(Kunde.getAktuellesProgramm().getProgrammIdentifier());
                for (int i = 0; i < kProg.getSListe().size(); i++)
                {
                    if (!defaultSzenarienBezeichnung.Equals(kProg.getSListe().get(i).getBezeichnung()))
                    {
                        TreeNode childNode = new TreeNode();
                        childNode.Text = kProg.getSListe().get(i).getBezeichnung();
                        childNode.Tag = kProg.getSListe().get(i);
                        sparteNode.Nodes.Add(childNode);
                    }
                }
                node.Nodes.Add(sparteNode);

            }
            // The proposed name is numbered by the count of all stored scenarios, including
            // marker-named ones hidden from the tree, with a minimum of 1. So 0 or 1 scenarios
            // give "Beratung 1" and 3 give "Beratung 3". kProg is assigned in both branches above,
            // so it is set here.
            int k1 = 0;
            if (kProg.getSListe().size() == 0)
            {
                k1 = 1;
            }
            else
            {
                k1 = kProg.getSListe().size();
            }
            // The date part is the application context's calculation date in short format.
            txtSzenarioName.Text = "Beratung " + k1 + " vom " +
                                AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            
        }

        /// <summary>
        /// prüft ob der Name des Szenarios gefüllt ist und aktiviert gegebenenfalls den OK Button
        /// </summary>
        private void checkSzenarioName()
		{
			// Only an exactly empty text disables OK, so a name made of spaces is accepted.
			// Nothing calls this check before the first edit, so the button keeps its initial
			// state until then.
			if (txtSzenarioName.Text.Equals(string.Empty))
			{
				btnOk.Enabled = false;
			}
			else
			{
				btnOk.Enabled = true;
			}
		}

		/// <summary>
		/// Checks again after the text box loses focus and its content has been validated.
		/// </summary>
		private void txtSzenarioName_Validated(object sender, System.EventArgs e)
		{
			checkSzenarioName();
		}

		private void txtSzenarioName_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			// Return checks again at once, without waiting for the box to lose focus.
			if (e.KeyCode == Keys.Return)
			{
				checkSzenarioName();
			}
		}

		private void btnOk_Click(object sender, System.EventArgs e)
		{
			// Callers must test for DialogResult.Yes rather than OK. The name is stored in the
			// Kunde's scenario information before the dialog closes.
			DialogResult = DialogResult.Yes;
			Kunde.getSzenarioInformationen().setBezeichnung(txtSzenarioName.Text);
			Close();
		}

		private void btnAbbrechen_Click(object sender, System.EventArgs e)
		{
			// Cancel leaves the scenario name in the Kunde's data unchanged.
			DialogResult = DialogResult.Cancel;
			Close();
		}
		/// <summary>
		/// Disposes the designer components only on an explicit Dispose, then lets the base Form
		/// release its controls.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if(components != null)
					components.Dispose();
			}
			base.Dispose(disposing);
		}
		#endregion

		#region Component Designer generated code

        /// <summary>
        /// Creates the tree, label and name box, sizes the inherited header and buttons, and wires
        /// the click, Validated and KeyDown handlers; the SetChildIndex calls set the z-order of
        /// the controls.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(SpeichernFenster));
            this.treeBeratungen = new System.Windows.Forms.TreeView();
            this.lblName = new Infragistics.Win.Misc.UltraLabel();
            this.txtSzenarioName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(81, 18);
            this.lblTitel.Text = "Speichern";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Size = new System.Drawing.Size(98, 25);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Size = new System.Drawing.Size(98, 25);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // treeBeratungen
            // 
            this.treeBeratungen.Location = new System.Drawing.Point(12, 38);
            this.treeBeratungen.Name = "treeBeratungen";
            this.treeBeratungen.Size = new System.Drawing.Size(496, 190);
            this.treeBeratungen.TabIndex = 6;
            // 
            // lblName
            // 
            this.lblName.AutoSize = true;
            this.lblName.Location = new System.Drawing.Point(12, 242);
            this.lblName.Name = "lblName";
            this.lblName.Size = new System.Drawing.Size(96, 15);
            this.lblName.TabIndex = 7;
            this.lblName.Text = "Szenario-Name:";
            // 
            // txtSzenarioName
            // 
            this.txtSzenarioName.Location = new System.Drawing.Point(120, 239);
            this.txtSzenarioName.Name = "txtSzenarioName";
            this.txtSzenarioName.Size = new System.Drawing.Size(218, 21);
            this.txtSzenarioName.TabIndex = 8;
            this.txtSzenarioName.Validated += new System.EventHandler(this.txtSzenarioName_Validated);
            this.txtSzenarioName.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtSzenarioName_KeyDown);
            // 
            // SpeichernFenster
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(520, 306);
            this.Controls.Add(this.treeBeratungen);
            this.Controls.Add(this.lblName);
            this.Controls.Add(this.txtSzenarioName);
            this.Name = "SpeichernFenster";
            this.Text = "SpeichernFenster";
            this.Titel = "Speichern";
            this.Controls.SetChildIndex(this.txtSzenarioName, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.lblName, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.treeBeratungen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
    }
	#endregion Component Designer generated code
}
