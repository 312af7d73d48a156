/*
 * Provides the entry dialog for a RISIKOLEBEN contribution: tariff, increase rate, start date and
 * term. The constructor takes the customer's scenario, saves its start date, and then calls
 * fillGUI, which sets every control from that scenario. A start date that passes validation is
 * written into the scenario straight away and the form is rebuilt from it. OK writes the term, the
 * tariff and the increase. Cancel puts back the saved start date.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using EvnoTo.BIO.Model;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using EvnoTo.BIO.Model.SzenarioDaten;

using SyraNor.Quotes.QuariNia.Enums;

using Common_Base.Application;



using EvraRia.Util;

using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames;


namespace DrateMex.BIO.ApplicationFrames.BeitragsErfassung
{
    public class Erfassung_RLS : UIDetailmasken
    {
        /// <summary>
        /// Every read and write in the dialog goes through getRLS() on this single reference. A
        /// start date stored here is therefore seen by the rest of the program even before OK is
        /// pressed.
        /// </summary>
        private readonly BIOSzenario szenario;
        private readonly DateTimeJN oldVersicherungsbeginn;

        public Erfassung_RLS()
		{
			InitializeComponent();
			setVisualStyle();
			registerKeyEventHandler(this);
            // The cast throws InvalidCastException if the scenario is not a BIOSzenario, so the
            // dialog is never built in that case.
            this.szenario = (BIOSzenario)Kunde.getSzenario();
            // This keeps the start date from when the dialog opened, so Cancel can restore it.
            this.oldVersicherungsbeginn = szenario.getRLS().getVersicherungsbeginn();
            // This must run after szenario and oldVersicherungsbeginn are assigned, because
            // fillGUI reads the scenario.
            fillGUI();
        }

        public void fillGUI()
        {
            // The age is taken at the start date, so the age limit and the term options shown both
            // depend on that date.
            int Alter = Kunde.getInteressent().getAlterExakt(szenario.getRLS().getVersicherungsbeginn());

            // Ages 18 to 69 inclusive get the input group. At 17 or 70, only the note is shown.
            // Both groups sit at the same location, so exactly one of them is visible.
            if (Alter < 18 || Alter > 69)
            {
                grpHinweis.Visible = true;
                grpBeitragsErfassung.Visible = false;
            }
            else
            {
                grpHinweis.Visible = false;
                grpBeitragsErfassung.Visible = true;

                // The order of items in cbIndex is keine, 3 % and 5 %. The rate therefore maps to
                // an index: 5 gives 2, 3 gives 1, and any other rate shows as none.
                switch (szenario.getRLS().getErhoehung())
                {
                    case 5:
                        cbIndex.SelectedIndex = 2;
                        break;
                    case 3:
                        cbIndex.SelectedIndex = 1;
                        break;
                    default:
                        cbIndex.SelectedIndex = 0;
                        break;
                }

                // Only LCL_29_RLS_V1 selects the first tariff entry; any other calculator type
                // shows komfort.
                switch (szenario.getRLS().getCalculatorType())
                {
                    case Calculator_Types.LCL_29_RLS_V1:
                        cbTarif.SelectedIndex = 0; //RISIKOLEBEN optimal
                        break;
                    default:
                        cbTarif.SelectedIndex = 1; //RISIKOLEBEN komfort
                        break;
                }

                cbZiellaufzeit.Items.Clear();
                // The latest term option makes the applicant 80 at its end, and no term option
                // runs past 40 years; for an applicant aged 45 the options are 10 to 35. At age 70
                // or over the list would be empty, and the age check above keeps that from
                // happening.
                int ziellaufzeitMax = Math.Min(80 - Alter, 40);
                // The list starts at 10, so it holds ziellaufzeitMax - 9 items. The check at the
                // end of neVersBeginn_Validated relies on this.
                for (int i = 10; i <= ziellaufzeitMax; i++)
                {
                    cbZiellaufzeit.Items.Add(i);
                }
                cbZiellaufzeit.Value = szenario.getRLS().getZiellaufzeit();
                neVersBeginn.Value = szenario.getRLS().getVersicherungsbeginn().getDateTime();
            }
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // Validated writes a new start date into the scenario as soon as it is accepted, so
            // cancelling has to put back the date that was captured when the dialog opened.
            szenario.getRLS().setVersicherungsbeginn(oldVersicherungsbeginn);
            Close();
        }
        private void btnOk_Click(object sender, EventArgs e)
		{
            // Only this path sets DialogResult to OK, so the caller can tell a confirmed dialog
            // from a cancelled one.
            DialogResult = DialogResult.OK;
            // The tariff and the increase are passed as combo indexes, not as values, so the item
            // order in the designer code must match what setValue expects. The start date is left
            // out here because neVersBeginn_Validated has already written it.
            szenario.getRLS().setValue((int)cbZiellaufzeit.Value, cbTarif.SelectedIndex, cbIndex.SelectedIndex);
            Close();
        }

        private void neVersBeginn_Validated(object sender, EventArgs e)
        {
            // An editor the user has emptied holds no DateTime. The stored date is shown again and
            // the scenario stays unchanged.
            if (!(neVersBeginn.Value is DateTime))
            {
                neVersBeginn.Value = szenario.getRLS().getVersicherungsbeginn().getDateTime();
                return;
            }
            DateTimeJN versBeginn = new DateTimeJN();
            versBeginn.setDateTime((DateTime)neVersBeginn.Value);
            // A start date is valid only within three months either side of the calculation date.
            // A date outside that window is rejected, and the editor goes back to the scenario's
            // stored date.
            if (versBeginn.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(3)) == 1 ||
                versBeginn.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(-3)) == -1)
            {
                new CustomMessageBox("Ungültiger Versicherungsbeginn").ShowDialog();
                // The rejected date is never stored, so the scenario keeps its previous start
                // date.
                neVersBeginn.Value = szenario.getRLS().getVersicherungsbeginn().getDateTime();
            }
            else
            {
                szenario.getRLS().setVersicherungsbeginn(versBeginn);
                // The age and the term options depend on the start date, so they are rebuilt,
                // keeping the selections made so far where they are still offered.
                // Only inputs that were shown are kept; a hidden group was never filled.
                bool warSichtbar = grpBeitragsErfassung.Visible;
                // These are read before fillGUI because it resets tariff, increase and term from
                // the scenario, which OK has not yet updated.
                int tarif = cbTarif.SelectedIndex;
                int index = cbIndex.SelectedIndex;
                object laufzeit = cbZiellaufzeit.Value;
                fillGUI();
                // If the group was hidden before, its controls held nothing worth keeping, and
                // fillGUI has already loaded the scenario values.
                if (!warSichtbar)
                    return;
                cbTarif.SelectedIndex = tarif;
                cbIndex.SelectedIndex = index;
                // Items run from 10 upward, so the largest term offered is 9 + Count. At age 45
                // there are 26 items, giving 35. An earlier choice of 38 would be dropped, leaving
                // the term fillGUI took from the scenario.
                if (laufzeit is int && (int)laufzeit <= 9 + cbZiellaufzeit.Items.Count)
                    cbZiellaufzeit.Value = laufzeit;
            }
        }

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// InitializeComponent never assigns components, so it stays null unless set elsewhere;
			// the check keeps Dispose from failing.
			if(disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
        }

        #region Windows Form Designer generated code
        private IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpBeitragsErfassung;
        public Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbIndex;
        public Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraGroupBox grpHinweis;
        public Infragistics.Win.Misc.UltraLabel label5;
        public Infragistics.Win.Misc.UltraLabel label6;
        public Infragistics.Win.Misc.UltraLabel lblVersBeginn;
        protected Infragistics.Win.UltraWinEditors.UltraDateTimeEditor neVersBeginn;
        public Infragistics.Win.Misc.UltraLabel lblMaximalbeitrag;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbZiellaufzeit;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbTarif;

        /// <summary>
        /// The item order of cbTarif and cbIndex set here is what fillGUI and setValue rely on when
        /// they work with SelectedIndex.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpBeitragsErfassung = new Infragistics.Win.Misc.UltraGroupBox();
            this.cbZiellaufzeit = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbTarif = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblMaximalbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.neVersBeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.lblVersBeginn = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.cbIndex = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.grpHinweis = new Infragistics.Win.Misc.UltraGroupBox();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitragsErfassung)).BeginInit();
            this.grpBeitragsErfassung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbZiellaufzeit)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTarif)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVersBeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbIndex)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpHinweis)).BeginInit();
            this.grpHinweis.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(428, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(134, 14);
            this.lblTitel.Text = "Erfassung RISIKOLEBEN";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(230, 241);
            this.btnAbbrechen.TabIndex = 2;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(104, 241);
            this.btnOk.TabIndex = 1;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // grpBeitragsErfassung
            // 
            this.grpBeitragsErfassung.Controls.Add(this.cbZiellaufzeit);
            this.grpBeitragsErfassung.Controls.Add(this.cbTarif);
            this.grpBeitragsErfassung.Controls.Add(this.lblMaximalbeitrag);
            this.grpBeitragsErfassung.Controls.Add(this.neVersBeginn);
            this.grpBeitragsErfassung.Controls.Add(this.lblVersBeginn);
            this.grpBeitragsErfassung.Controls.Add(this.label6);
            this.grpBeitragsErfassung.Controls.Add(this.label1);
            this.grpBeitragsErfassung.Controls.Add(this.cbIndex);
            this.grpBeitragsErfassung.Controls.Add(this.label2);
            this.grpBeitragsErfassung.Location = new System.Drawing.Point(19, 47);
            this.grpBeitragsErfassung.Name = "grpBeitragsErfassung";
            this.grpBeitragsErfassung.Size = new System.Drawing.Size(397, 135);
            this.grpBeitragsErfassung.TabIndex = 0;
            this.grpBeitragsErfassung.Text = "Beitragserfassung";
            // 
            // cbZiellaufzeit
            // 
            this.cbZiellaufzeit.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbZiellaufzeit.Location = new System.Drawing.Point(223, 97);
            this.cbZiellaufzeit.Name = "cbZiellaufzeit";
            this.cbZiellaufzeit.Size = new System.Drawing.Size(78, 21);
            this.cbZiellaufzeit.TabIndex = 3;
            // 
            // cbTarif
            // 
            this.cbTarif.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbTarif.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            new Infragistics.Win.ValueListItem("RISIKOLEBEN optimal", "RISIKOLEBEN optimal"),
            new Infragistics.Win.ValueListItem("RISIKOLEBEN komfort", "RISIKOLEBEN komfort")});
            this.cbTarif.Location = new System.Drawing.Point(223, 19);
            this.cbTarif.Name = "cbTarif";
            this.cbTarif.Size = new System.Drawing.Size(168, 21);
            this.cbTarif.TabIndex = 0;
            // 
            // lblMaximalbeitrag
            // 
            this.lblMaximalbeitrag.Location = new System.Drawing.Point(5, 19);
            this.lblMaximalbeitrag.Name = "lblMaximalbeitrag";
            this.lblMaximalbeitrag.Size = new System.Drawing.Size(178, 22);
            this.lblMaximalbeitrag.TabIndex = 49;
            this.lblMaximalbeitrag.Text = "Tarif";
            // 
            // neVersBeginn
            // 
            this.neVersBeginn.Location = new System.Drawing.Point(223, 45);
            this.neVersBeginn.Name = "neVersBeginn";
            this.neVersBeginn.Size = new System.Drawing.Size(96, 21);
            this.neVersBeginn.TabIndex = 1;
            this.neVersBeginn.Validated += new System.EventHandler(this.neVersBeginn_Validated);
            // 
            // lblVersBeginn
            // 
            this.lblVersBeginn.Location = new System.Drawing.Point(5, 45);
            this.lblVersBeginn.Name = "lblVersBeginn";
            this.lblVersBeginn.Size = new System.Drawing.Size(159, 22);
            this.lblVersBeginn.TabIndex = 44;
            this.lblVersBeginn.Text = "Versicherungsbeginn";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(309, 97);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(70, 22);
            this.label6.TabIndex = 43;
            this.label6.Text = "Jahre";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(5, 71);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(159, 22);
            this.label1.TabIndex = 35;
            this.label1.Text = "Dynamik";
            // 
            // cbIndex
            // 
            this.cbIndex.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbIndex.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            new Infragistics.Win.ValueListItem("keine", "keine"),
            new Infragistics.Win.ValueListItem("3 %", "3 %"),
            new Infragistics.Win.ValueListItem("5 %", "5 %")});
            this.cbIndex.Location = new System.Drawing.Point(223, 71);
            this.cbIndex.Name = "cbIndex";
            this.cbIndex.Size = new System.Drawing.Size(78, 21);
            this.cbIndex.TabIndex = 2;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(5, 97);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(159, 22);
            this.label2.TabIndex = 37;
            this.label2.Text = "Versicherungsdauer";
            // 
            // grpHinweis
            // 
            this.grpHinweis.Controls.Add(this.label5);
            this.grpHinweis.Location = new System.Drawing.Point(19, 47);
            this.grpHinweis.Name = "grpHinweis";
            this.grpHinweis.Size = new System.Drawing.Size(369, 149);
            this.grpHinweis.TabIndex = 47;
            this.grpHinweis.Text = "Hinweis";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(8, 19);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(355, 116);
            this.label5.TabIndex = 42;
            this.label5.Text = "Eine Berechnung ist nicht möglich, da Sie die derzeitige Altersgrenze von 18 Jahr" +
                " bzw. 69 Jahren über- bzw. unterschreiten.";
            // 
            // Erfassung_RLS
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(428, 270);
            this.Controls.Add(this.grpBeitragsErfassung);
            this.Controls.Add(this.grpHinweis);
            this.Name = "Erfassung_RLS";
            this.Text = "Erfassung RISIKOLEBEN";
            this.Titel = "Erfassung RISIKOLEBEN";
            this.Controls.SetChildIndex(this.grpHinweis, 0);
            this.Controls.SetChildIndex(this.grpBeitragsErfassung, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitragsErfassung)).EndInit();
            this.grpBeitragsErfassung.ResumeLayout(false);
            this.grpBeitragsErfassung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbZiellaufzeit)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTarif)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVersBeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbIndex)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpHinweis)).EndInit();
            this.grpHinweis.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
