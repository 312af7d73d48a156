/*
 * A dialog for choosing two occupations, one from the BU list and one from the GFVSKV list, both
 * taken from the scenario's occupation list. The constructor binds both combos to those lists and
 * then loads the stored values and a hint text. While the dialog is open, committing or leaving
 * the BU combo copies the mapped GFVSKV target occupation into the second combo. Students are the
 * exception. OK writes both values back to the scenario and flags the occupations as adjusted.
 */
using System;
using System.Text;
using Common_UI.ApplicationImplementation.Base;
using System.Windows.Forms;
using System.Drawing;
using System.Data;
using EvnoTo.BIO.Model;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvraRia.Util;

namespace DrateMex.BIO.ApplicationFrames
{
    public class Berufserfassung : UIDetailmasken
    {
        /// <summary>
        /// Taken once from the customer in the constructor; every read and write of the two
        /// occupations goes through this object.
        /// </summary>
        readonly BIOSzenario szenario;
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel lblBeruf;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBerufBU;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBerufGFVSKV;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

        /// <summary>
        /// The order matters. InitializeComponent creates the combos, so it must run before their
        /// data sources are set. The data sources must be bound before fillGUI, because fillGUI
        /// selects entries by assigning Value, and that only finds a match once the list is in
        /// place.
        /// </summary>
        public Berufserfassung()
        {
            this.InitializeComponent();
            this.szenario = (BIOSzenario)base.Kunde.getSzenario();
            // Value and display both use "Name", so the stored occupation string is matched
            // against the list by name.
            this.cbBerufBU.DataSource = this.szenario.getOccupcationList().getOccupationListBU();
            this.cbBerufBU.DisplayMember = "Name";
            this.cbBerufBU.ValueMember = "Name";


            // Bound the same way as the BU combo, so a value mapped from the BU list must equal a
            // Name in this list to appear as a selection.
            this.cbBerufGFVSKV.DataSource = this.szenario.getOccupcationList().getOccupationListGFVSKV();
            this.cbBerufGFVSKV.DisplayMember = "Name";
            this.cbBerufGFVSKV.ValueMember = "Name";
            fillGUI();
        }

        private void fillGUI()
        {
            // A stored occupation is only shown if it still exists in the current list; otherwise
            // the combo keeps its null text.
            if (!StringUtilJN.isNullOrEmpty(szenario.getBerufBU()) && szenario.getOccupcationList().isBerufsVorhandenBU(szenario.getBerufBU()))
                this.cbBerufBU.Value = szenario.getBerufBU();

            if (!StringUtilJN.isNullOrEmpty(szenario.getBerufGFVSKV()) && szenario.getOccupcationList().isBerufsVorhandenGFVSKV(szenario.getBerufGFVSKV()))
                this.cbBerufGFVSKV.Value = szenario.getBerufGFVSKV();

           
                // The hint depends only on the stored BU occupation, not on the current combo
                // selection: 0 hides it, 1 asks to check the proposed GFVSKV occupation, 2 asks to
                // pick one. Any other category leaves the hint label as it was.
                switch (szenario.getOccupcationList().getOccupationBU(szenario.getBerufBU()).Kategorie)
                {
                    case 0:
                        this.lblHinweis.Text = string.Empty;
                        this.lblHinweis.Visible = false;
                        break;
                    case 1:
                        this.lblHinweis.Visible = true;
                        this.lblHinweis.Text = "Sie haben einen Beruf aus der Liste für die Berufsunfähigkeitsversicherung gewählt. Dieser konnte möglicherweise nicht eindeutig einem Beruf der Grundfähigkeitsabsicherungen zugeordnet werden. Bitte prüfen Sie den vorgeschlagenen Beruf. Gegebenenfalls können Sie aus der Liste den richtigen Beruf wählen.";
                        break;
                    case 2:
                        this.lblHinweis.Visible = true;
                        this.lblHinweis.Text = "Sie haben einen Beruf aus der Liste für die Berufsunfähigkeitsversicherung gewählt. Dieser konnte keinem Beruf der Grundfähigkeitsabsicherungen zugeordnet werden. Bitte wählen Sie aus der Liste den zutreffenden Beruf.";
                        break;
                }

            // Runs after the category switch so the student hint always replaces any category
            // hint.
            if (szenario.getBUS().getEducation() == SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.Student)
            {
                this.lblHinweis.Visible = true;
                this.lblHinweis.Text = "Sie haben als Bildungsabschluss Student ausgewählt, der Beruf der Grundfähigkeitsabsicherungen wurde daher mit Student vorbelegt. Als Beruf der Berufsunfähigkeitsversicherung wählen Sie bitte Ihren angestrebten Berufsabschluss aus.";
            }
        }

        /// <summary>
        /// btnOk is given DialogResult.OK in InitializeComponent, so the dialog closes with OK
        /// after both values and the adjusted flag have been written.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {

            // An empty combo is saved as an empty string, never as null, so later null-or-empty
            // checks treat it as unset.
            if (this.cbBerufBU.Value == null)
            {
                this.szenario.setBerufBU(String.Empty);
            }
            else
            {
                this.szenario.setBerufBU((String)this.cbBerufBU.Value);
            }
            if (this.cbBerufGFVSKV.Value == null)
            {
                this.szenario.setBerufGFVSKV(String.Empty);
            }
            else
            {
                this.szenario.setBerufGFVSKV((String)this.cbBerufGFVSKV.Value);
            }
            // Marks the occupations as adjusted even when both were saved empty.
            this.szenario.setBerufeAngepasst(true);
            this.Close();
        }

        /// <summary>
        /// Wired to both SelectionChangeCommitted and Validated, so typed or auto-completed entries
        /// also update the GFVSKV combo when focus leaves.
        /// </summary>
        private void cbBerufBU_SelectedValueChanged(object sender, EventArgs e)
        {
            // For students the GFVSKV occupation is kept as is, so choosing a BU occupation never
            // overwrites it. For everyone else the GFVSKV combo takes the target occupation mapped
            // from the chosen BU entry.
            if (szenario.getBUS().getEducation() != SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.Student)
                this.cbBerufGFVSKV.Value = szenario.getOccupcationList().getOccupationBU((string)this.cbBerufBU.Value).ZielberufGFVSKV;
        }

        /// <summary>
        /// components holds the flow layout manager, which is created with this container, so
        /// disposing it here also releases that manager.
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
        /// Builds the layout. The hint label, panel1 (BU label and combo) and panel2 (GFVSKV label
        /// and combo) sit inside flowLayoutPanel1. ultraFlowLayoutManager1 stacks these vertically
        /// with a 4 pixel gap and no wrapping. The combos show "Bitte wählen..." while their Value
        /// is null. The BU combo's two event handlers are wired here, and btnAbbrechen is set as
        /// the form's cancel button.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Berufserfassung));
            this.lblBeruf = new Infragistics.Win.Misc.UltraLabel();
            this.cbBerufBU = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.cbBerufGFVSKV = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBerufBU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBerufGFVSKV)).BeginInit();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(645, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(101, 14);
            this.lblTitel.Text = "Berufsbezeichnung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(338, 273);
            // 
            // btnOk
            // 
            this.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.btnOk.Location = new System.Drawing.Point(214, 273);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // lblBeruf
            // 
            this.lblBeruf.Location = new System.Drawing.Point(0, 0);
            this.lblBeruf.Name = "lblBeruf";
            this.lblBeruf.Size = new System.Drawing.Size(330, 22);
            this.lblBeruf.TabIndex = 47;
            this.lblBeruf.Text = "Berufsunfähigkeitsversicherung";
            // 
            // cbBerufBU
            // 
            this.cbBerufBU.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest;
            this.cbBerufBU.DropDownListWidth = 320;
            this.cbBerufBU.Location = new System.Drawing.Point(362, 0);
            this.cbBerufBU.Name = "cbBerufBU";
            this.cbBerufBU.NullText = "Bitte wählen...";
            this.cbBerufBU.Size = new System.Drawing.Size(254, 21);
            this.cbBerufBU.TabIndex = 46;
            this.cbBerufBU.Tag = "";
            this.cbBerufBU.SelectionChangeCommitted += new System.EventHandler(this.cbBerufBU_SelectedValueChanged);
            this.cbBerufBU.Validated += new System.EventHandler(this.cbBerufBU_SelectedValueChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(330, 46);
            this.label1.TabIndex = 49;
            this.label1.Text = "Grundfähigkeits- und Schwere Krankheiten Versicherung sowie Risikoleben-Tarife";
            // 
            // cbBerufGFVSKV
            // 
            this.cbBerufGFVSKV.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest;
            this.cbBerufGFVSKV.DropDownListWidth = 320;
            this.cbBerufGFVSKV.Location = new System.Drawing.Point(362, 13);
            this.cbBerufGFVSKV.Name = "cbBerufGFVSKV";
            this.cbBerufGFVSKV.NullText = "Bitte wählen...";
            this.cbBerufGFVSKV.Size = new System.Drawing.Size(254, 21);
            this.cbBerufGFVSKV.TabIndex = 48;
            this.cbBerufGFVSKV.Tag = "";
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(0, 4);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(617, 66);
            this.lblHinweis.TabIndex = 50;
            this.lblHinweis.Text = "Premium Grundfähigkeitsschutz und Schwere Krankheiten Versicherung";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(12, 45);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(617, 52);
            this.label2.TabIndex = 51;
            this.label2.Text = resources.GetString("label2.Text");
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.lblHinweis);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel1);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel2);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(9, 101);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(626, 150);
            this.flowLayoutPanel1.TabIndex = 52;
            // 
            // panel1
            // 
            this.panel1.ClientArea.Controls.Add(this.lblBeruf);
            this.panel1.ClientArea.Controls.Add(this.cbBerufBU);
            this.panel1.Location = new System.Drawing.Point(0, 74);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(616, 23);
            this.panel1.TabIndex = 51;
            // 
            // panel2
            // 
            this.panel2.ClientArea.Controls.Add(this.label1);
            this.panel2.ClientArea.Controls.Add(this.cbBerufGFVSKV);
            this.panel2.Location = new System.Drawing.Point(0, 101);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(616, 46);
            this.panel2.TabIndex = 52;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // Berufserfassung
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnAbbrechen;
            this.ClientSize = new System.Drawing.Size(645, 302);
            this.Controls.Add(this.flowLayoutPanel1);
            this.Controls.Add(this.label2);
            this.Name = "Berufserfassung";
            this.Text = "Berufsbezeichnung";
            this.Titel = "Berufsbezeichnung";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.Controls.SetChildIndex(this.flowLayoutPanel1, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBerufBU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBerufGFVSKV)).EndInit();
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ClientArea.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ClientArea.PerformLayout();
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
