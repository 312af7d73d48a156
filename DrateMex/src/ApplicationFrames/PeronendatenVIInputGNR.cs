/*
 * Dialog that lets the user enter the salutation, first name and last name for a person object
 * handed in from outside, and writes them back only when all three are given. The caller must call
 * setPerson before the form is shown, because OnLoad reads the current values from that person to
 * prefill the fields. fillGUI fills the salutation list from the Anrede enum. btnOk_Click runs
 * validate, which trims, truncates and stores the values, then closes with DialogResult.OK;
 * closing any other way leaves the default Cancel and the person unchanged.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using Common_Base.Config;
using Common_Base.Config.Entities.Interfaces;
using EvraRia.Collection;
using Common_Base.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Types.Enums;
using Infragistics.Win.UltraWinEditors;

namespace DrateMex.ApplicationFrames
{
    public class PeronendatenVIInputGNR : UIDetailmasken
    {
        #region private Variables

        /// <summary>
        /// Target of both the prefill and the write-back; it is null until setPerson is called, so
        /// OnLoad would fail on it if setPerson were skipped.
        /// </summary>
        private IPerson person;

        #endregion

        #region Windows Form Designer generated code

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private Infragistics.Win.Misc.UltraGroupBox grpVI;
        private UltraTextEditor txtNameVI;
        private UltraTextEditor txtVornameVI;
        private Infragistics.Win.Misc.UltraLabel lblVornameVI;
        private Infragistics.Win.Misc.UltraLabel lblAnredeVI;
        private UltraComboEditor cbAnredeVI;
        private Infragistics.Win.Misc.UltraLabel lblNameVI;
        private System.Windows.Forms.BindingSource bindingAnredeVI;

        public PeronendatenVIInputGNR()
        {
            InitializeComponent();
            // Cancel is the default, so the caller sees OK only after a successful validate in
            // btnOk_Click.
            DialogResult = DialogResult.Cancel;

            // Without an application context the constructor stops here, skipping key handling and
            // visual style setup.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
                return;

            registerKeyEventHandler(this);
            setVisualStyle();
        }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);

            // The list must be filled before its value is set below, so the stored salutation can
            // match an item.
            fillGUI();

            cbAnredeVI.Value = person.getAnrede();
            txtNameVI.Text = person.getName();
            txtVornameVI.Text = person.getVorname();
        }

        private void fillGUI()
        {
            IUIStyle uiStyle = ConfigManager.getInstance().getVisualStyle();

            txtVornameVI.ReadOnly = false;
            txtVornameVI.Appearance.BackColor = uiStyle.getBackColorInputField();
            txtVornameVI.Appearance.ForeColor = uiStyle.getFontColorInputField();

            // Each pair holds an Anrede value as Key and its text as Value; the combo shows Value
            // and yields Key, so cbAnredeVI.Value is the enum value itself.
            IEnumerable<KeyValuePairJN<Enum, String>> anrede = Common_Base.Enums.EnumTextPairProvider
                .getAvailableEnumsWithText(typeof(Anrede));

            foreach (KeyValuePairJN<System.Enum, string> kvp in anrede)
            {
                this.bindingAnredeVI.Add(kvp);
            }
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            if (validate())
            {
                DialogResult = DialogResult.OK;
                Close();
            }
            else
                MessageBox.Show("Bitte tragen Sie Anrede, Vorname und Name ein!", "Pflichtangaben",
                    MessageBoxButtons.OK, MessageBoxIcon.Warning);
        }

        private bool validate()
        {
            string vorname = txtVornameVI.Text.Trim();
            string nachname = txtNameVI.Text.Trim();

            // Overlong values are cut rather than rejected: a 40-character first name keeps its
            // first 35 characters, and a 30-character last name keeps its first 25.
            if (vorname.Length > 35)
                vorname = vorname.Substring(0, 35);

            if (nachname.Length > 25)
                nachname = nachname.Substring(0, 25);

            // All three fields are required; if any is empty after trimming, nothing is written to
            // the person and the warning is shown.
            if (vorname.Length > 0 && nachname.Length > 0 && cbAnredeVI.Value != null)
            {
                // A salutation has been chosen here, so the value is not null.
                Anrede ausgewaehlteAnrede = (Anrede)cbAnredeVI.Value;

                person.setAnreden(ausgewaehlteAnrede);
                person.setVorname(vorname);
                person.setName(nachname);
                return true;
            }
            else
                return false;
        }

        #endregion

        internal void setPerson(IPerson person){
            this.person = person;
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if(components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.grpVI = new Infragistics.Win.Misc.UltraGroupBox();
			this.txtNameVI = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.txtVornameVI = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.lblVornameVI = new Infragistics.Win.Misc.UltraLabel();
			this.lblAnredeVI = new Infragistics.Win.Misc.UltraLabel();
			this.cbAnredeVI = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.bindingAnredeVI = new System.Windows.Forms.BindingSource(this.components);
			this.lblNameVI = new Infragistics.Win.Misc.UltraLabel();
			this.pnlHeader.ClientArea.SuspendLayout();
			this.pnlHeader.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.grpVI)).BeginInit();
			this.grpVI.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.txtNameVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.txtVornameVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbAnredeVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingAnredeVI)).BeginInit();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(397, 32);
			// 
			// lblTitel
			// 
			this.lblTitel.Size = new System.Drawing.Size(172, 14);
			this.lblTitel.Text = "Angaben zur versicherten Person";
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Location = new System.Drawing.Point(214, 171);
			// 
			// btnOk
			// 
			this.btnOk.Location = new System.Drawing.Point(88, 171);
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
			this.grpVI.Location = new System.Drawing.Point(12, 38);
			this.grpVI.Name = "grpVI";
			this.grpVI.Size = new System.Drawing.Size(369, 125);
			this.grpVI.TabIndex = 32;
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
			this.cbAnredeVI.Appearance.BackColor = System.Drawing.SystemColors.Window;
			this.cbAnredeVI.BackColor = System.Drawing.SystemColors.Window;
			this.cbAnredeVI.DataSource = this.bindingAnredeVI;
			this.cbAnredeVI.DisplayMember = "Value";
			this.cbAnredeVI.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.cbAnredeVI.Location = new System.Drawing.Point(173, 17);
			this.cbAnredeVI.Name = "cbAnredeVI";
			this.cbAnredeVI.Size = new System.Drawing.Size(72, 21);
			this.cbAnredeVI.TabIndex = 0;
			this.cbAnredeVI.ValueMember = "Key";
			// 
			// bindingAnredeVI
			// 
			this.bindingAnredeVI.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
			// 
			// lblNameVI
			// 
			this.lblNameVI.Location = new System.Drawing.Point(5, 87);
			this.lblNameVI.Name = "lblNameVI";
			this.lblNameVI.Size = new System.Drawing.Size(143, 20);
			this.lblNameVI.TabIndex = 38;
			this.lblNameVI.Text = "Nachname";
			// 
			// PeronendatenVIInputGNR
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(397, 200);
			this.Controls.Add(this.grpVI);
			this.Name = "PeronendatenVIInputGNR";
			this.Text = "Angaben zur versicherten Person";
			this.Titel = "Angaben zur versicherten Person";
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			this.Controls.SetChildIndex(this.grpVI, 0);
			this.pnlHeader.ClientArea.ResumeLayout(false);
			this.pnlHeader.ClientArea.PerformLayout();
			this.pnlHeader.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.grpVI)).EndInit();
			this.grpVI.ResumeLayout(false);
			this.grpVI.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.txtNameVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.txtVornameVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbAnredeVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingAnredeVI)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion
	}
}
