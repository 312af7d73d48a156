/*
 * Shows a dialog for editing the salutation, first name and surname of up to two Antragsteller
 * objects, one in the Interessent group and one in the Partner group. The constructor stores both
 * objects. OnLoad copies their values into the editors and hides the group of any object that is
 * null. Each change of either salutation combo runs fillGUI, which locks the first-name field
 * while "Firma" is chosen. Only a close with OK makes OnFormClosing trim, shorten and write the
 * values back into the same objects, so the caller reads its results from the objects it passed
 * in.
 */
#region Using-Direktiven

using System;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Config;
using Common_Base.Application;
using System.Drawing;
using System.Windows.Forms;

#endregion

namespace DrateMex.ApplicationFrames
{
    /// <summary>
    /// Oberfläche für die Eingabe von Antragstellerdaten.
    /// </summary>
    public class AntragstellerUI : UIDetailmasken
    {
        /// <summary>
        /// The objects this dialog edits in place. Either may be null, which hides its group, and
        /// both stay null when the constructor returns early.
        /// </summary>
        private readonly Antragsteller antragstellerVI;
        private readonly Antragsteller antragstellerPA;

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpVI;
        private Infragistics.Win.Misc.UltraLabel lblVornameVI;
        private Infragistics.Win.Misc.UltraLabel lblAnredeVI;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbAnredeVI;
        private Infragistics.Win.Misc.UltraLabel lblNameVI;
        private Infragistics.Win.Misc.UltraGroupBox grpPA;
        private Infragistics.Win.Misc.UltraLabel lblVornamePA;
        private Infragistics.Win.Misc.UltraLabel lblAnredePA;
		private Infragistics.Win.UltraWinEditors.UltraComboEditor cbAnredePA;
        private Infragistics.Win.Misc.UltraLabel lblNamePA;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtVornameVI;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtVornamePA;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtNameVI;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor txtNamePA;
		private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public AntragstellerUI(Antragsteller antragstellerVI1, Antragsteller antragstellerPA1)
        {
            // Controls must exist before the early return below, since OnLoad and the event
            // handlers use them in every case.
            InitializeComponent();

            // Without an application context, the key handler and the visual style are skipped and
            // both fields stay null, so OnLoad hides both groups.
            if (AppContextProvider.getApplicationContext() == null)
                return;

            this.registerKeyEventHandler(this);

            this.setVisualStyle();

            this.antragstellerVI = antragstellerVI1;
            this.antragstellerPA = antragstellerPA1;
        }

        /// <summary>
        /// Eventbehandlung für das Laden der Seite
        /// </summary>
        /// <param name="e"></param>
		protected override void OnLoad(EventArgs e)
		{
            base.OnLoad(e);

            if (this.antragstellerVI != null)
            {
                // When this changes the combo's value, the ValueChanged handler wired in
                // InitializeComponent runs fillGUI for the loaded salutation.
                this.cbAnredeVI.Value = antragstellerVI.getAnrede();
                this.txtNameVI.Text = antragstellerVI.getName();

                // A company gets no first name in the editor, so closing with OK without edits
                // stores an empty Vorname for it.
                if ((String)this.cbAnredeVI.Value != "Firma")
                    this.txtVornameVI.Text = antragstellerVI.getVorname();
            }
            else
            {
                // The group of a missing object is hidden and the panel and form shrink. Both
                // branches set the same sizes, so hiding one group or both gives the same height.
                this.grpVI.Visible = false;
                this.flowLayoutPanel1.Height = 137;
                this.Height = 256;
            }

            if (this.antragstellerPA != null)
            {
                this.cbAnredePA.Value = antragstellerPA.getAnrede();
                this.txtNamePA.Text = antragstellerPA.getName();

                if ((String)this.cbAnredePA.Value != "Firma")
                    this.txtVornamePA.Text = antragstellerPA.getVorname();
            }
            else
            {
                this.grpPA.Visible = false;
                this.flowLayoutPanel1.Height = 137;
                this.Height = 256;
            }
		}

		/// <summary>
		/// Passt die Vornamenfelder an die gewählte Anrede an.
		/// </summary>
		private void fillGUI()
		{
            // Both groups are updated whichever combo changed, and a group whose object is null is
            // skipped. For "Firma" the first name is cleared and locked with a fixed grey
            // background. Otherwise it is editable with the input colours of the configured visual
            // style.
            IUIStyle style = ConfigManager.getInstance().getVisualStyle();
            if (this.antragstellerVI != null)
            {
                if ((String)this.cbAnredeVI.Value == "Firma")
                {
                    this.txtVornameVI.Value = String.Empty;
                    this.txtVornameVI.ReadOnly = true;
                    this.txtVornameVI.Appearance.BackColor = Color.FromArgb(212, 208, 200);
                    this.txtVornameVI.Appearance.ForeColor = Color.FromName("ControlText");
                }
                else
                {
                    this.txtVornameVI.ReadOnly = false;
                    this.txtVornameVI.Appearance.BackColor = (Color)style.getBackColorInputField();
                    this.txtVornameVI.Appearance.ForeColor = (Color)style.getFontColorInputField();
                }
            }

            if (this.antragstellerPA != null)
            {
                if ((String)this.cbAnredePA.Value == "Firma")
                {
                    this.txtVornamePA.Value = String.Empty;
                    this.txtVornamePA.ReadOnly = true;
                    this.txtVornamePA.Appearance.BackColor = Color.FromArgb(212, 208, 200);
                    this.txtVornamePA.Appearance.ForeColor = Color.FromName("ControlText");
                }
                else
                {
                    this.txtVornamePA.ReadOnly = false;
                    this.txtVornamePA.Appearance.BackColor = (Color)style.getBackColorInputField();
                    this.txtVornamePA.Appearance.ForeColor = (Color)style.getFontColorInputField();
                }
            }
		}

        private void btnOk_Click(object sender, EventArgs e)
        {
            // OnFormClosing checks this result, so setting it before Close decides whether the
            // edits are saved.
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// Edits reach the Antragsteller objects only here and only for OK. A close with any other
        /// result leaves the objects as they were.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            if (this.DialogResult == DialogResult.OK)
            {
                if (this.antragstellerVI != null)
               {
                    antragstellerVI.setAnrede((String)cbAnredeVI.Value);

                    String vorname = txtVornameVI.Text.Trim();
                    String name = txtNameVI.Text.Trim();

                    // Trimmed text is cut to at most 35 characters for Vorname and 25 for Name.
                    // For example, a trimmed 40-character first name keeps its first 35
                    // characters, and a 20-character name is kept whole.
                    if (vorname.Length > 35)
                        vorname = vorname.Substring(0, 35);
                    if (name.Length > 25)
                        name = name.Substring(0, 25);

                    antragstellerVI.setVorname(vorname);
                    antragstellerVI.setName(name);
               }

                if (this.antragstellerPA != null)
                {
                    String vorname = txtVornamePA.Text.Trim();
                    String name = txtNamePA.Text.Trim();

                    if (vorname.Length > 35)
                        vorname = vorname.Substring(0, 35);
                    if (name.Length > 25)
                        name = name.Substring(0, 25);

                    antragstellerPA.setAnrede((String)cbAnredePA.Value);
                    antragstellerPA.setVorname(vorname);
                    antragstellerPA.setName(name);
                }
                
            }

        
            // The base handler runs after the write-back, whatever the dialog result.
            base.OnFormClosing(e);
        }

        /// <summary>
        /// Wired to the combo's ValueChanged event in InitializeComponent. Each change refreshes
        /// the first-name state of both groups, not just this one.
        /// </summary>
        private void cbAnredeVI_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.fillGUI();
        }

        private void cbAnredePA_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.fillGUI();
        }

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Only the component container is disposed here. The controls on the form are released
			// by the base Dispose.
			if( disposing )
			{
				if(components != null)
				{
					this.components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Vom Windows Form-Designer generierter Code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance48 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance52 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem5 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem6 = new Infragistics.Win.ValueListItem();
            this.grpVI = new Infragistics.Win.Misc.UltraGroupBox();
            this.txtNameVI = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtVornameVI = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblVornameVI = new Infragistics.Win.Misc.UltraLabel();
            this.lblAnredeVI = new Infragistics.Win.Misc.UltraLabel();
            this.cbAnredeVI = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblNameVI = new Infragistics.Win.Misc.UltraLabel();
            this.grpPA = new Infragistics.Win.Misc.UltraGroupBox();
            this.txtNamePA = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtVornamePA = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblVornamePA = new Infragistics.Win.Misc.UltraLabel();
            this.lblAnredePA = new Infragistics.Win.Misc.UltraLabel();
            this.cbAnredePA = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblNamePA = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpVI)).BeginInit();
            this.grpVI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtNameVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVornameVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAnredeVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpPA)).BeginInit();
            this.grpPA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtNamePA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVornamePA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAnredePA)).BeginInit();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(396, 32);
            this.pnlHeader.TabIndex = 0;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(141, 14);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Angaben zum Antragsteller";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(214, 323);
            this.btnAbbrechen.TabIndex = 5;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(88, 323);
            this.btnOk.TabIndex = 4;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // grpVI
            // 
            this.grpVI.Controls.Add(this.txtNameVI);
            this.grpVI.Controls.Add(this.txtVornameVI);
            this.grpVI.Controls.Add(this.lblVornameVI);
            this.grpVI.Controls.Add(this.lblAnredeVI);
            this.grpVI.Controls.Add(this.cbAnredeVI);
            this.grpVI.Controls.Add(this.lblNameVI);
            this.grpVI.Location = new System.Drawing.Point(5, 5);
            this.grpVI.Name = "grpVI";
            this.grpVI.Size = new System.Drawing.Size(369, 125);
            this.grpVI.TabIndex = 0;
            this.grpVI.Text = "Interessent";
            // 
            // txtNameVI
            // 
            this.txtNameVI.Location = new System.Drawing.Point(173, 87);
            this.txtNameVI.MaxLength = 25;
            this.txtNameVI.Name = "txtNameVI";
            this.txtNameVI.Size = new System.Drawing.Size(190, 21);
            this.txtNameVI.TabIndex = 39;
            // 
            // txtVornameVI
            // 
            this.txtVornameVI.Location = new System.Drawing.Point(173, 52);
            this.txtVornameVI.MaxLength = 30;
            this.txtVornameVI.Name = "txtVornameVI";
            this.txtVornameVI.Size = new System.Drawing.Size(190, 21);
            this.txtVornameVI.TabIndex = 1;
            // 
            // lblVornameVI
            // 
            this.lblVornameVI.Location = new System.Drawing.Point(5, 52);
            this.lblVornameVI.Name = "lblVornameVI";
            this.lblVornameVI.Size = new System.Drawing.Size(143, 20);
            this.lblVornameVI.TabIndex = 37;
            this.lblVornameVI.Text = "Vorname";
            // 
            // lblAnredeVI
            // 
            this.lblAnredeVI.Location = new System.Drawing.Point(5, 17);
            this.lblAnredeVI.Name = "lblAnredeVI";
            this.lblAnredeVI.Size = new System.Drawing.Size(143, 20);
            this.lblAnredeVI.TabIndex = 35;
            this.lblAnredeVI.Text = "Anrede";
            // 
            // cbAnredeVI
            // 
            appearance48.BackColor = System.Drawing.SystemColors.Window;
            this.cbAnredeVI.Appearance = appearance48;
            this.cbAnredeVI.BackColor = System.Drawing.SystemColors.Window;
            this.cbAnredeVI.DisplayMember = "Key";
            this.cbAnredeVI.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            valueListItem1.DataValue = "Herr";
            valueListItem1.DisplayText = "Herr";
            valueListItem2.DataValue = "Frau";
            valueListItem2.DisplayText = "Frau";
            valueListItem3.DataValue = "Firma";
            valueListItem3.DisplayText = "Firma";
            this.cbAnredeVI.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3});
            this.cbAnredeVI.Location = new System.Drawing.Point(173, 17);
            this.cbAnredeVI.Name = "cbAnredeVI";
            this.cbAnredeVI.Size = new System.Drawing.Size(72, 21);
            this.cbAnredeVI.TabIndex = 0;
            this.cbAnredeVI.ValueMember = "Key";
            this.cbAnredeVI.ValueChanged += new System.EventHandler(this.cbAnredeVI_SelectedIndexChanged);
            // 
            // lblNameVI
            // 
            this.lblNameVI.Location = new System.Drawing.Point(5, 87);
            this.lblNameVI.Name = "lblNameVI";
            this.lblNameVI.Size = new System.Drawing.Size(143, 20);
            this.lblNameVI.TabIndex = 38;
            this.lblNameVI.Text = "Nachname/Firma";
            // 
            // grpPA
            // 
            this.grpPA.Controls.Add(this.txtNamePA);
            this.grpPA.Controls.Add(this.txtVornamePA);
            this.grpPA.Controls.Add(this.lblVornamePA);
            this.grpPA.Controls.Add(this.lblAnredePA);
            this.grpPA.Controls.Add(this.cbAnredePA);
            this.grpPA.Controls.Add(this.lblNamePA);
            this.grpPA.Location = new System.Drawing.Point(5, 135);
            this.grpPA.Name = "grpPA";
            this.grpPA.Size = new System.Drawing.Size(369, 125);
            this.grpPA.TabIndex = 1;
            this.grpPA.Text = "Partner";
            // 
            // txtNamePA
            // 
            this.txtNamePA.Location = new System.Drawing.Point(173, 87);
            this.txtNamePA.MaxLength = 25;
            this.txtNamePA.Name = "txtNamePA";
            this.txtNamePA.Size = new System.Drawing.Size(190, 21);
            this.txtNamePA.TabIndex = 39;
            // 
            // txtVornamePA
            // 
            this.txtVornamePA.Location = new System.Drawing.Point(173, 52);
            this.txtVornamePA.MaxLength = 30;
            this.txtVornamePA.Name = "txtVornamePA";
            this.txtVornamePA.Size = new System.Drawing.Size(190, 21);
            this.txtVornamePA.TabIndex = 1;
            // 
            // lblVornamePA
            // 
            this.lblVornamePA.Location = new System.Drawing.Point(5, 52);
            this.lblVornamePA.Name = "lblVornamePA";
            this.lblVornamePA.Size = new System.Drawing.Size(143, 20);
            this.lblVornamePA.TabIndex = 37;
            this.lblVornamePA.Text = "Vorname";
            // 
            // lblAnredePA
            // 
            this.lblAnredePA.Location = new System.Drawing.Point(5, 17);
            this.lblAnredePA.Name = "lblAnredePA";
            this.lblAnredePA.Size = new System.Drawing.Size(143, 20);
            this.lblAnredePA.TabIndex = 35;
            this.lblAnredePA.Text = "Anrede";
            // 
            // cbAnredePA
            // 
            appearance52.BackColor = System.Drawing.SystemColors.Window;
            this.cbAnredePA.Appearance = appearance52;
            this.cbAnredePA.BackColor = System.Drawing.SystemColors.Window;
            this.cbAnredePA.DisplayMember = "Key";
            this.cbAnredePA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            valueListItem4.DataValue = "Herr";
            valueListItem4.DisplayText = "Herr";
            valueListItem5.DataValue = "Frau";
            valueListItem5.DisplayText = "Frau";
            valueListItem6.DataValue = "Firma";
            valueListItem6.DisplayText = "Firma";
            this.cbAnredePA.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem4,
            valueListItem5,
            valueListItem6});
            this.cbAnredePA.Location = new System.Drawing.Point(173, 17);
            this.cbAnredePA.Name = "cbAnredePA";
            this.cbAnredePA.Size = new System.Drawing.Size(72, 21);
            this.cbAnredePA.TabIndex = 0;
            this.cbAnredePA.ValueMember = "Key";
            this.cbAnredePA.ValueChanged += new System.EventHandler(this.cbAnredePA_SelectedIndexChanged);
            // 
            // lblNamePA
            // 
            this.lblNamePA.Location = new System.Drawing.Point(5, 87);
            this.lblNamePA.Name = "lblNamePA";
            this.lblNamePA.Size = new System.Drawing.Size(143, 20);
            this.lblNamePA.TabIndex = 38;
            this.lblNamePA.Text = "Nachname/Firma";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.grpVI);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.grpPA);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(10, 38);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(380, 270);
            this.flowLayoutPanel1.TabIndex = 37;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            // 
            // AntragstellerUI
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(396, 355);
            this.Controls.Add(this.flowLayoutPanel1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Name = "AntragstellerUI";
            this.Text = "Angaben zum Antragsteller";
            this.Titel = "Angaben zum Antragsteller";
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.flowLayoutPanel1, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpVI)).EndInit();
            this.grpVI.ResumeLayout(false);
            this.grpVI.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtNameVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVornameVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAnredeVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpPA)).EndInit();
            this.grpPA.ResumeLayout(false);
            this.grpPA.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtNamePA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVornamePA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAnredePA)).EndInit();
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

		}
		#endregion
	}
}
