/*
 * A dialog that asks the user to complete the missing first name and surname of the interested
 * party and, for a married customer, of the partner, then writes the entered values back to Kunde.
 * The static CheckPersonendaten checks the names and opens the dialog only if one is empty. The
 * constructor decides which group boxes are visible. OnLoad and btnOk_Click then read and write
 * only the visible groups, so group visibility set in the constructor controls which names are
 * loaded and saved.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using EvraRia.Util;
using Common_Core.ApplicationContext;
using Common_Base.Application;
using Infragistics.Win.Misc;

namespace Common_UI.ApplicationFrames
{
    public class DetailMaskePersonendaten : UIDetailmasken
    {
        private System.ComponentModel.IContainer components;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor NameVi;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor VornameVi;
        protected Infragistics.Win.Misc.UltraLabel lblVorname;
        protected Infragistics.Win.Misc.UltraLabel lblNameVI;
        protected Infragistics.Win.Misc.UltraLabel lblNamePA;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor NamePA;
        protected Infragistics.Win.Misc.UltraLabel lblVornamePA;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor VornamePA;
        private Infragistics.Win.Misc.UltraGroupBox grpVI;
        private Infragistics.Win.Misc.UltraGroupBox grpPA;
        protected Infragistics.Win.Misc.UltraLabel lblInfotext;

        #region Windows Designer generated code

        /// <summary>
        /// checkVI controls whether the interested-party group is shown; checkPA does the same for
        /// the partner group, but only when Kunde is married.
        /// </summary>
        public DetailMaskePersonendaten(
            bool checkVI,
            bool checkPA)
            : base()
        {
            //This call is required by the Windows.Forms Designer.
            InitializeComponent();

            registerKeyEventHandler(this);
            // The {0} slot is filled with an empty string or the partner phrase below, so the same
            // sentence covers one or both persons.
            string message = "Sie haben den Namen für den Interessenten{0} noch nicht (vollständig) erfasst. Sie können den Namen nachfolgend eingeben.";
            this.grpVI.Visible = checkVI;

            if (!Kunde.isVerheiratet())
            {
                this.grpPA.Visible = false;
                // With the designer's group height of 89, the form shrinks by 94 pixels so that no
                // empty space is left where the partner group was.
                this.Height -= this.grpPA.Height + 5;
                message = string.Format(message, string.Empty);
            }
            else if(checkPA)
            {
                if (!checkVI)
                {
                    // Only the partner is being asked for here, so a separate sentence replaces
                    // the template; grpVI is already hidden because checkVI is false.
                    message = "Sie haben den Namen für den Partner noch nicht (vollständig) erfasst. Sie können den Namen nachfolgend eingeben.";
                }
                else
                {
                    // For example, the text becomes "…für den Interessenten oder für den Partner
                    // noch nicht…" when both persons are checked.
                    message = string.Format(message, " oder für den Partner");
                }
            }
            else
            {
                this.grpPA.Visible = false;
                message = string.Format(message, string.Empty);
            }
            this.lblInfotext.Text = message;
            // Feldlänge aus Anwendungsdatencontext setzen
            if (AppContextProvider.getApplicationContext() != null)
            {
                // If there is no application context, the editors keep the designer's default
                // MaxLength.
                IAppContextData ac = (IAppContextData)AppContextProvider.getApplicationContext();
                this.VornameVi.MaxLength = ac.getMaxLengthForString("Vorname");
                this.VornamePA.MaxLength = ac.getMaxLengthForString("Vorname");
                this.NameVi.MaxLength = ac.getMaxLengthForString("Name");
                this.NamePA.MaxLength = ac.getMaxLengthForString("Name");
            }                       

        }

        #endregion 

        #region Eventhandling

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);

            // Fields are prefilled only for visible groups, which are the same groups that
            // btnOk_Click writes back.
            if (this.grpVI.Visible)
            {
                this.NameVi.Text = Kunde.getInteressent().getName();
                this.VornameVi.Text = Kunde.getInteressent().getVorname();
            }

            if (Kunde.isVerheiratet() && this.grpPA.Visible)
            {
                this.NamePA.Text = Kunde.getEhegatte().getName();
                this.VornamePA.Text = Kunde.getEhegatte().getVorname();
            }         
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            if (Kunde != null)
            {
                // Data-change handling is suspended around the setter calls, and each
                // SuspendDataChange is matched by one ResumeDataChange(false).
                Kunde.SuspendDataChange();
                if (this.grpVI.Visible)
                {
                    Kunde.getInteressent().setVorname(this.VornameVi.Text);
                    Kunde.getInteressent().setName(this.NameVi.Text);
                }

                if (Kunde.isVerheiratet())
                {
                    Kunde.SuspendDataChange();
                    // The partner's names are written only if the partner group was shown;
                    // otherwise the existing values stay untouched.
                    if (this.grpPA.Visible)
                    {
                        Kunde.getEhegatte().setVorname(this.VornamePA.Text);
                        Kunde.getEhegatte().setName(this.NamePA.Text);
                    }
                    Kunde.ResumeDataChange(false);
                }
                Kunde.ResumeDataChange(false);
            }
            Close();
        }

        /// <summary>
        /// The designer hides btnAbbrechen, so this handler only runs if the button is made visible
        /// again.
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        /// Checks both the interested party and the partner.
        /// </summary>
        public static DialogResult CheckPersonendaten(Kunde kunde)
        {
            return CheckPersonendaten(kunde, true, true);
        }

        /// <summary>
        /// Shows the name dialog only when a checked name is null or empty; otherwise, and always
        /// for the programs BAVAGFR and VALNENO, it returns OK without asking.
        /// </summary>
        public static DialogResult CheckPersonendaten(Kunde kunde, bool checkVI, bool checkPA)
        {
            if (kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BAVAGFR") || kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("VALNENO"))
                return DialogResult.OK;
            
            bool showPersonendaten = false;
            // A person counts as incomplete when either the surname or the first name is null or
            // empty, for example a surname set but an empty first name.
            if (checkVI)
            {
                showPersonendaten = StringUtilJN.isNullOrEmpty(kunde.getInteressent().getName()) || StringUtilJN.isNullOrEmpty(kunde.getInteressent().getVorname());
            }
            bool showEhedaten = false;
            // A partner is checked only for a married customer, whatever checkPA says.
            if (kunde.isVerheiratet())
            {
                if (checkPA)
                {
                    showEhedaten = StringUtilJN.isNullOrEmpty(kunde.getEhegatte().getName()) || StringUtilJN.isNullOrEmpty(kunde.getEhegatte().getVorname());
                }
            }
            if (showPersonendaten || showEhedaten)
            {
                // The modal result is returned to the caller; btnOk_Click sets it to OK before
                // closing.
                return new DetailMaskePersonendaten(checkVI, checkPA).ShowDialog();
            }
            return DialogResult.OK;
        }

        private void NameVi_Validated(object sender, EventArgs e)
        {
            // When NameVi loses focus, its surname is copied into an empty, visible partner
            // surname field as a default. A partner surname the user has already typed is never
            // overwritten.
            if (Kunde.isVerheiratet() && this.NamePA.Text.Length == 0 && grpPA.Visible)
            {
                this.NamePA.Text = NameVi.Text;
            }
        }   

        #endregion

        #region Windows Designer generated code
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components is disposed only during explicit disposal, and only if the designer
            // created it.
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
            this.NameVi = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.VornameVi = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblVorname = new Infragistics.Win.Misc.UltraLabel();
            this.lblNameVI = new Infragistics.Win.Misc.UltraLabel();
            this.lblNamePA = new Infragistics.Win.Misc.UltraLabel();
            this.NamePA = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblVornamePA = new Infragistics.Win.Misc.UltraLabel();
            this.VornamePA = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.grpVI = new Infragistics.Win.Misc.UltraGroupBox();
            this.grpPA = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblInfotext = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.VornameVi)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.VornamePA)).BeginInit();
            this.grpVI.SuspendLayout();
            this.grpPA.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(417, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(79, 13);
            this.lblTitel.Text = "Personendaten";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(319, 328);
            this.btnAbbrechen.Text = "Ignorieren";
            this.btnAbbrechen.Visible = false;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(160, 318);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // NameVi
            // 
            this.NameVi.Location = new System.Drawing.Point(188, 54);
            this.NameVi.Name = "NameVi";
            this.NameVi.Size = new System.Drawing.Size(184, 20);
            this.NameVi.TabIndex = 2;
            this.NameVi.Tag = null;
            this.NameVi.Validated += new System.EventHandler(this.NameVi_Validated);
            // 
            // VornameVi
            // 
            this.VornameVi.Location = new System.Drawing.Point(188, 19);
            this.VornameVi.Name = "VornameVi";
            this.VornameVi.Size = new System.Drawing.Size(184, 20);
            this.VornameVi.TabIndex = 1;
            this.VornameVi.Tag = null;
            // 
            // lblVorname
            // 
            this.lblVorname.Location = new System.Drawing.Point(10, 19);
            this.lblVorname.Name = "lblVorname";
            this.lblVorname.Size = new System.Drawing.Size(104, 22);
            this.lblVorname.TabIndex = 32;
            this.lblVorname.Text = "Vorname";
            // 
            // lblNameVI
            // 
            this.lblNameVI.Location = new System.Drawing.Point(10, 54);
            this.lblNameVI.Name = "lblNameVI";
            this.lblNameVI.Size = new System.Drawing.Size(104, 22);
            this.lblNameVI.TabIndex = 34;
            this.lblNameVI.Text = "Name";
            // 
            // lblNamePA
            // 
            this.lblNamePA.Location = new System.Drawing.Point(10, 54);
            this.lblNamePA.Name = "lblNamePA";
            this.lblNamePA.Size = new System.Drawing.Size(104, 22);
            this.lblNamePA.TabIndex = 38;
            this.lblNamePA.Text = "Name";
            // 
            // NamePA
            // 
            this.NamePA.Location = new System.Drawing.Point(188, 54);
            this.NamePA.Name = "NamePA";
            this.NamePA.Size = new System.Drawing.Size(184, 20);
            this.NamePA.TabIndex = 5;
            this.NamePA.Tag = null;
            // 
            // lblVornamePA
            // 
            this.lblVornamePA.Location = new System.Drawing.Point(10, 19);
            this.lblVornamePA.Name = "lblVornamePA";
            this.lblVornamePA.Size = new System.Drawing.Size(104, 22);
            this.lblVornamePA.TabIndex = 36;
            this.lblVornamePA.Text = "Vorname";
            // 
            // VornamePA
            // 
            this.VornamePA.Location = new System.Drawing.Point(188, 19);
            this.VornamePA.Name = "VornamePA";
            this.VornamePA.Size = new System.Drawing.Size(184, 20);
            this.VornamePA.TabIndex = 4;
            this.VornamePA.Tag = null;
            // 
            // grpVI
            // 
            this.grpVI.Controls.Add(this.NameVi);
            this.grpVI.Controls.Add(this.lblNameVI);
            this.grpVI.Controls.Add(this.lblVorname);
            this.grpVI.Controls.Add(this.VornameVi);
            this.grpVI.Location = new System.Drawing.Point(12, 117);
            this.grpVI.Name = "grpVI";
            this.grpVI.Size = new System.Drawing.Size(388, 89);
            this.grpVI.TabIndex = 0;
            this.grpVI.TabStop = false;
            this.grpVI.Text = "Interessent";
            // 
            // grpPA
            // 
            this.grpPA.Controls.Add(this.NamePA);
            this.grpPA.Controls.Add(this.VornamePA);
            this.grpPA.Controls.Add(this.lblNamePA);
            this.grpPA.Controls.Add(this.lblVornamePA);
            this.grpPA.Location = new System.Drawing.Point(12, 212);
            this.grpPA.Name = "grpPA";
            this.grpPA.Size = new System.Drawing.Size(388, 89);
            this.grpPA.TabIndex = 3;
            this.grpPA.TabStop = false;
            this.grpPA.Text = "Partner";
            // 
            // lblInfotext
            // 
            this.lblInfotext.Location = new System.Drawing.Point(12, 35);
            this.lblInfotext.Name = "lblInfotext";
            this.lblInfotext.Size = new System.Drawing.Size(388, 79);
            this.lblInfotext.TabIndex = 42;
            this.lblInfotext.Text = "InfoText";
            // 
            // DetailMaskePersonendaten
            // 
            this.AcceptButton = this.btnOk;
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(417, 355);
            this.Controls.Add(this.lblInfotext);
            this.Controls.Add(this.grpPA);
            this.Controls.Add(this.grpVI);
            this.Name = "DetailMaskePersonendaten";
            this.Titel = "Personendaten";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.grpVI, 0);
            this.Controls.SetChildIndex(this.grpPA, 0);
            this.Controls.SetChildIndex(this.lblInfotext, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.VornameVi)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.VornamePA)).EndInit();
            this.grpVI.ResumeLayout(false);
            this.grpPA.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion Windows Designer generated code
    }
}
