/*
 * Shows a pension plan's total and average net contributions in read-only currency fields, and
 * lets the user pick a retirement age from a combo list. A caller passes in the plan and a
 * yearly-or-monthly switch through setVersorgungswegRente. That call refills the view through
 * DataUpdated and fillGUI. Picking an age writes it to the customer's base data, read through
 * Kunde, and then runs the same refill path. The updating flag keeps the nested ValueChanged event
 * from starting a second fill.
 */
using System;
using System.ComponentModel;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Core.UserConfig.Entities;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;

namespace Common_UI.CustomControls.Nettobeitrag
{
    /// <summary>
    /// Read-only summary of a pension plan's net contributions plus a picker for the retirement
    /// age; values come from the VersorgungswegRente passed to setVersorgungswegRente.
    /// </summary>
    public class NettobeitragUebersicht : UIBasisControl
    {
        /// <summary>
        /// True while DataUpdated is running fillGUI, so a combo ValueChanged raised during the
        /// fill does not start a nested refill.
        /// </summary>
        private bool updating;

        private VersorgungswegRente mVersorgungswegRente;

        /// <summary>
        /// When true, the average field shows the plan's yearly average unchanged. When false,
        /// fillGUI divides that average by 12 and switches the label to the monthly text.
        /// </summary>
        private bool mUseJahreswerte;

        public InfoButton btnInfoSteuerersparnis;

        private UltraLabel label4;

        private UltraLabel label3;

        private CurrencyInput neDurchschnittlicherNettobeitragMonat;

        private CurrencyInput neSummeNettobeitraege;

        private UltraLabel label2;

        private UltraLabel label1;

        private IContainer components;

        /// <summary>
        /// Starts true, so the age combo is enabled unless a caller turns it off.
        /// </summary>
        private bool mIsRentenBeginnEditierbar = true;

        private UltraComboEditor cbBeginnLeistungsphase;

        public VersorgungswegRente VersorgungswegRente
        {
            get
            {
                return mVersorgungswegRente;
            }
            set
            {
                mVersorgungswegRente = value;
            }
        }

        public bool IsRentenBeginnEditierbar
        {
            get
            {
                return mIsRentenBeginnEditierbar;
            }
            set
            {
                mIsRentenBeginnEditierbar = value;
            }
        }

        public NettobeitragUebersicht()
        {
            InitializeComponent();
            // The flag is read once here; setting IsRentenBeginnEditierbar later takes effect only
            // on the next fillGUI.
            cbBeginnLeistungsphase.Enabled = IsRentenBeginnEditierbar;
        }

        /// <summary>
        /// Both fields must be stored before the refill, because fillGUI reads the plan and the
        /// yearly flag. If this runs while a refill is already under way, the values are stored but
        /// no new fill happens.
        /// </summary>
        public void setVersorgungswegRente(VersorgungswegRente versorgungswegRente, bool useJahreswerte)
        {
            mVersorgungswegRente = versorgungswegRente;
            mUseJahreswerte = useJahreswerte;
            DataUpdated();
        }

        /// <summary>
        /// Re-entry guard: refilling the combo raises ValueChanged, whose handler calls back here,
        /// so without the flag the fill would recurse.
        /// </summary>
        private void DataUpdated()
        {
            if (!updating)
            {
                updating = true;
                fillGUI();
                updating = false;
            }
        }

        public override void fillGUI()
        {
            // Clearing first keeps ages from an earlier fill from piling up. Without it, each
            // refill would list every age again.
            cbBeginnLeistungsphase.Items.Clear();
            // Ages run from the current age plus one up to 80; e.g. calculation year 2024, birth
            // year 1970 gives 55..80. If the customer is already 80 or older the list stays empty.
            for (int i = Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1; i <= 80; i++)
            {
                cbBeginnLeistungsphase.Items.Add(i);
            }
            // Setting Value fires ValueChanged, which writes the age back to the customer data;
            // the updating flag stops that write from triggering another fill.
            cbBeginnLeistungsphase.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VIP);
            if (mUseJahreswerte)
            {
                label2.Text = "durchschnittlicher Nettobeitrag pro Jahr";
                // The total appears the same in both modes; only the average and its label depend
                // on the flag.
                neSummeNettobeitraege.Value = VersorgungswegRente.getNettoBeitraege();
                neDurchschnittlicherNettobeitragMonat.Value = VersorgungswegRente.getSchnittNettobeitrag();
            }
            else
            {
                label2.Text = "durchschnittlicher Nettobeitrag pro Monat";
                neSummeNettobeitraege.Value = VersorgungswegRente.getNettoBeitraege();
                // The plan stores a yearly average, so the monthly view divides by 12; e.g. 2400
                // per year shows as 200.
                neDurchschnittlicherNettobeitragMonat.Value = VersorgungswegRente.getSchnittNettobeitrag() / 12;
            }
            cbBeginnLeistungsphase.Enabled = IsRentenBeginnEditierbar;
        }
        

        private void btnInfoSteuerersparnis_Click(object sender, EventArgs e)
        {
            // Opens the tax-saving info box through the base class, using a content key, a heading
            // and a window title.
            openInfoBox("InfoBoxSteuererspAltEinkG", "Steuerersparnis durch das AltEinkG", "Info Steuerersparnis");
        }

        private void cbBeginnLeistungsphase_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The value is empty while the list is refilled or when no listed age matches; the
            // list only ever holds ints from fillGUI.
            if (!(cbBeginnLeistungsphase.Value is int))
            {
                return;
            }
            int value = (int)cbBeginnLeistungsphase.Value;
            // The chosen age goes into the customer's base data before the refill. When this
            // handler fires inside fillGUI, the write still happens, but the following DataUpdated
            // call returns without doing anything.
            Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(value);
            DataUpdated();
        }

        protected override void Dispose(bool disposing)
        {
            // InitializeComponent never assigns components, so it stays null and only base.Dispose
            // does work here.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds a 461 by 85 panel with labels on the left and right-anchored value controls at x
        /// 334, in rows at y 0, 26 and 52. The combo uses DropDownList, so only listed ages can be
        /// picked, and its ValueChanged event is wired to the age handler. Both currency fields are
        /// read-only and have no tab stop.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.neDurchschnittlicherNettobeitragMonat = new Common_UI.Components.Input.CurrencyInput();
            this.neSummeNettobeitraege = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.btnInfoSteuerersparnis = new Common_UI.ButtonControls.InfoButton();
            this.cbBeginnLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            ((System.ComponentModel.ISupportInitialize)(this.neDurchschnittlicherNettobeitragMonat)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeNettobeitraege)).BeginInit();
            this.SuspendLayout();
            // label4
            this.label4.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label4.Location = new System.Drawing.Point(397, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(38, 23);
            this.label4.TabIndex = 14;
            this.label4.Text = "Jahre";
            // label3
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(210, 23);
            this.label3.TabIndex = 12;
            this.label3.Text = "Voraussichtliches Rentenbeginnalter";
            // neDurchschnittlicherNettobeitragMonat
            this.neDurchschnittlicherNettobeitragMonat.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neDurchschnittlicherNettobeitragMonat.Appearance = appearance;
            this.neDurchschnittlicherNettobeitragMonat.AutoSize = false;
            this.neDurchschnittlicherNettobeitragMonat.Location = new System.Drawing.Point(334, 52);
            this.neDurchschnittlicherNettobeitragMonat.Name = "neDurchschnittlicherNettobeitragMonat";
            this.neDurchschnittlicherNettobeitragMonat.PromptChar = ' ';
            this.neDurchschnittlicherNettobeitragMonat.ReadOnly = true;
            this.neDurchschnittlicherNettobeitragMonat.Size = new System.Drawing.Size(115, 22);
            this.neDurchschnittlicherNettobeitragMonat.TabIndex = 11;
            this.neDurchschnittlicherNettobeitragMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neDurchschnittlicherNettobeitragMonat.TabStop = false;
            // neSummeNettobeitraege
            this.neSummeNettobeitraege.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeNettobeitraege.Appearance = appearance2;
            this.neSummeNettobeitraege.AutoSize = false;
            this.neSummeNettobeitraege.Location = new System.Drawing.Point(334, 26);
            this.neSummeNettobeitraege.Name = "neSummeNettobeitraege";
            this.neSummeNettobeitraege.PromptChar = ' ';
            this.neSummeNettobeitraege.ReadOnly = true;
            this.neSummeNettobeitraege.Size = new System.Drawing.Size(115, 22);
            this.neSummeNettobeitraege.TabIndex = 10;
            this.neSummeNettobeitraege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeNettobeitraege.TabStop = false;
            // label2
            this.label2.Location = new System.Drawing.Point(0, 51);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(251, 22);
            this.label2.TabIndex = 9;
            this.label2.Text = "durchschnittlicher Nettobeitrag pro Monat";
            // label1
            this.label1.Location = new System.Drawing.Point(0, 26);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(283, 22);
            this.label1.TabIndex = 8;
            this.label1.Text = "Summe Nettobeiträge";
            // btnInfoSteuerersparnis
            this.btnInfoSteuerersparnis.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnInfoSteuerersparnis.BackColor = System.Drawing.Color.Red;
            this.btnInfoSteuerersparnis.ForeColor = System.Drawing.Color.Red;
            this.btnInfoSteuerersparnis.Location = new System.Drawing.Point(308, 26);
            this.btnInfoSteuerersparnis.Name = "btnInfoSteuerersparnis";
            this.btnInfoSteuerersparnis.Size = new System.Drawing.Size(22, 22);
            this.btnInfoSteuerersparnis.TabIndex = 15;
            this.btnInfoSteuerersparnis.TabStop = false;
            this.btnInfoSteuerersparnis.Tag = "infoButton";
            this.btnInfoSteuerersparnis.Click += new System.EventHandler(this.btnInfoSteuerersparnis_Click);
            // cbBeginnLeistungsphase
            this.cbBeginnLeistungsphase.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbBeginnLeistungsphase.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeginnLeistungsphase.Location = new System.Drawing.Point(334, 0);
            this.cbBeginnLeistungsphase.Name = "cbBeginnLeistungsphase";
            this.cbBeginnLeistungsphase.Size = new System.Drawing.Size(57, 21);
            this.cbBeginnLeistungsphase.TabIndex = 297;
            this.cbBeginnLeistungsphase.ValueChanged += new System.EventHandler(this.cbBeginnLeistungsphase_SelectedIndexChanged);
            // NettobeitragUebersicht
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.cbBeginnLeistungsphase);
            this.Controls.Add(this.btnInfoSteuerersparnis);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.neDurchschnittlicherNettobeitragMonat);
            this.Controls.Add(this.neSummeNettobeitraege);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "NettobeitragUebersicht";
            this.Size = new System.Drawing.Size(461, 85);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.neDurchschnittlicherNettobeitragMonat)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeNettobeitraege)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
