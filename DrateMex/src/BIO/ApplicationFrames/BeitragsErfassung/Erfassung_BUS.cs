/*
 * A dialog that edits the BUS settings of the current client's scenario. The constructor takes the
 * scenario and saves its start date and end age, and OnLoad then calls fillGUI. fillGUI shows
 * either the notice or the input group, depending on the client's age on the start date, and loads
 * the scenario values while the updating flag is set. The start date (when validated) and the end
 * age (when changed) are written into the scenario straight away. The three choice combos are
 * written only on OK, and Cancel puts back the saved start date and end age.
 */
namespace DrateMex.BIO.ApplicationFrames.BeitragsErfassung
{
	using EvnoTo.BIO.Model.SzenarioDaten;
	using Common_Base.Application;
	using EvraRia.Util;
	using Common_UI.ApplicationFrames;
	using Common_UI.ApplicationImplementation.Base;
	using System;
	using System.Windows.Forms;
	using Infragistics.Win;
	using Infragistics.Win.Misc;
	using Infragistics.Win.UltraWinEditors;
	using Common_UI.Components.Input;
	using Common_UI.ButtonControls;

    public class Erfassung_BUS : UIDetailmasken
	{

		#region Felder
		/// <summary>
		/// Shared by every handler, so edits to the start date and end age go directly into this
		/// scenario object.
		/// </summary>
		private BIOSzenario szenario;
		private DateTimeJN oldVersicherungsbeginn;
		private int oldEndalter;
		private bool updating = false;
		private System.ComponentModel.IContainer components = null;
		public UltraLabel lblMaximalbeitrag;
		private UltraComboEditor cbKarenzzeit;
		public UltraLabel label1;
		private UltraComboEditor cbErhNachLstg;
		public UltraLabel label2;
		private UltraComboEditor cbErhVorLstg;
		public UltraLabel label3;
		private UltraComboEditor cbEndalter;
		public UltraLabel label4;
		private UltraGroupBox grpBeitragsErfassung;
		private UltraGroupBox grpHinweis;
		public UltraLabel label5;
		protected UltraDateTimeEditor neVersBeginn;
		public UltraLabel lblVersBeginn;
		private UltraTextEditor txtBeruf;
		protected InfoButton infoBeruf;
		public UltraLabel label6;
		public UltraLabel label7;
		private IntegerInput naVersicherungsdauer;
		#endregion

		#region Konstruktoren
		public Erfassung_BUS()
		{
			this.InitializeComponent();
			setVisualStyle();
			this.registerKeyEventHandler(this);
			// The start date and end age are captured here so that Cancel can restore them.
			this.szenario = (BIOSzenario)this.Kunde.getSzenario();
			this.oldVersicherungsbeginn = this.szenario.getBUS().getVersicherungsbeginn();
			this.oldEndalter = this.szenario.getBUS().getEndalter();
		}
		#endregion

		#region EventHandler

			#region protected void OnLoad(EventArgs e)

			/// <summary>
			/// fillGUI runs here rather than in the constructor, after base.OnLoad.
			/// </summary>
			protected override void OnLoad(EventArgs e)
			{
				base.OnLoad(e);
				this.txtBeruf.BackColor = System.Drawing.SystemColors.Control;

				fillGUI();
			}

			#endregion Override OnLoad(EventArgs e)

		#endregion EventHandler

		#region GUI

			#region FillGUI
			public void fillGUI()
			{
				updating = true;
				// When the client's age on the start date is below 15 or above 61, only the notice
				// is shown and none of the inputs are filled.
				if (this.Kunde.getInteressent().getAlterExakt(this.szenario.getBUS().getVersicherungsbeginn()) < 15 ||
					this.Kunde.getInteressent().getAlterExakt(this.szenario.getBUS().getVersicherungsbeginn()) > 61)
				{
					this.grpHinweis.Visible = true;
					this.grpBeitragsErfassung.Visible = false;
				}
				else
				{
					this.grpHinweis.Visible = false;
					this.grpBeitragsErfassung.Visible = true;

					this.txtBeruf.Text = szenario.getBerufBU();

					//combox: Karenz
					cbKarenzzeit.SelectedIndex = (int) szenario.getBUS().getDeferredPeriod();

					//Combox: Erh nach Leistungsfall
					cbErhNachLstg.SelectedIndex = (int)szenario.getBUS().getPostClaimEscalation();

					//Combox: Erh vor Leistungsfall
					cbErhVorLstg.SelectedIndex = Convert.ToInt32(szenario.getBUS().getPreClaimIndexation());

					//Combox: Leistungsalter
					this.cbEndalter.Items.Clear();
					// The lowest end age offered is the larger of 55 and the client's age at start
					// plus 6, and the list always ends at 67. Example: age 52 gives 58 to 67; age
					// 40 gives 55 to 67. Ages above 61 never reach this branch, so the list is
					// never empty.
					int tempStartAlter = Math.Max(55, this.Kunde.getInteressent().getAlterExakt(this.szenario.getBUS().getVersicherungsbeginn()) +6);
					for (int i = tempStartAlter; i <= 67; i++)
					{
						cbEndalter.Items.Add(i);
					}
					// The duration is refreshed before the end age is assigned, while updating is
					// still set, so it shows the stored scenario value rather than a recalculated
					// one.
					updateVersicherungsalter();
					cbEndalter.Value = this.szenario.getBUS().getEndalter();
					neVersBeginn.Value = this.szenario.getBUS().getVersicherungsbeginn().getDateTime();
				}
				
				// Cleared only after every control is filled, so selections the user makes later
				// are written through to the scenario.
				updating = false;
			}

			#endregion FillGUI

			#region UpdateVersAlter
			private void updateVersicherungsalter()
			{
				// The field is read-only and only shows the scenario's value, so it must be
				// refreshed after every end-age change.
				this.naVersicherungsdauer.Value = this.szenario.getBUS().getVersicherungsalter();
			}
			#endregion UpdateVersAlter
		
		#endregion GUI

		#region private void btnOk_Click(System.Object sender, System.EventArgs e)
		private void btnOk_Click(System.Object sender, System.EventArgs e)
		{
			// The result is set before Close, so the caller sees OK whichever branch runs.
			this.DialogResult = System.Windows.Forms.DialogResult.OK;
			// Values are written only when the input group was shown. With the notice visible the
			// combos were never filled, so writing them would store unset indexes.
			if (!this.grpHinweis.Visible)
			{
				// Each SelectedIndex is cast back to its enum, which mirrors the casts in fillGUI;
				// changing the item order in either place changes what is stored.
				szenario.getBUS().setValue(
						(SyraNor.Quotes.QuariNia.Enums.DeferredPeriod) cbKarenzzeit.SelectedIndex,
						(SyraNor.Quotes.QuariNia.Products.BUS.PostClaimEscalation) cbErhNachLstg.SelectedIndex,
						(SyraNor.Quotes.QuariNia.Products.BUS.PreClaimIndexation) cbErhVorLstg.SelectedIndex);
			}
			this.Close();
		}
		#endregion

        #region private void btnAbbrechen_Click(System.Object sender, System.EventArgs e)
        /// <summary>
        /// The start date and end age are written to the scenario as soon as they are edited.
        /// Cancel puts back the values captured in the constructor, but the combo values are stored
        /// only on OK.
        /// </summary>
        private void btnAbbrechen_Click(System.Object sender, System.EventArgs e)
		{
			this.szenario.getBUS().setVersicherungsbeginn(this.oldVersicherungsbeginn);
			this.szenario.getBUS().setEndalter(this.oldEndalter);
			this.Close();
		}
		#endregion

		#region neVersBeginn_Validated
		/// <summary>
		/// Runs when the date editor loses focus after validation, and is the only place that
		/// writes the start date.
		/// </summary>
		private void neVersBeginn_Validated(object sender, System.EventArgs e)
		{
			//in eigene Variable kopieren und mit anderem Datum arbeiten, da sonst beim Datumsvergleich der Zeitpunkt 0 Uhr von altem Datum abgegliechen wird (Berechnungsdatum von heute und neuem Datum im Zeitpunkt 0 Uhr ist gleich)
			if (!(this.neVersBeginn.Value is DateTime))
			{
				// A value that is not a DateTime is not stored; the editor shows the stored start
				// date again.
				neVersBeginn.Value = this.szenario.getBUS().getVersicherungsbeginn().getDateTime();
				return;
			}
			DateTimeJN temp = new DateTimeJN();
			temp.setDateTime(((DateTime)this.neVersBeginn.Value));
			// The start date must lie within three months either side of the calculation date. A
			// date outside that range is rejected and the control is reset to the stored start
			// date, so the scenario keeps its last valid value.
			if (temp.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(3)) == 1 ||
				temp.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(-3)) == -1)
			{
				new CustomMessageBox(string.Format("Ungültiges Beginndatum")).ShowDialog();
				neVersBeginn.Value = this.szenario.getBUS().getVersicherungsbeginn().getDateTime();
			}
			else
				this.szenario.getBUS().setVersicherungsbeginn(temp);
		}
		#endregion

		#region infoBeruf_Click
		private void infoBeruf_Click(object sender, EventArgs e)
		{
			openInfoBox("InfoRBBBeitragserfassungBeruf", "Beruf", "Beruf");
		}
		#endregion

		#region cbEndalter_SelectedIndexChanged
		/// <summary>
		/// Wired to cbEndalter.ValueChanged in InitializeComponent, despite its name.
		/// </summary>
		private void cbEndalter_SelectedIndexChanged(object sender, EventArgs e)
		{
			// Setting Value or clearing Items inside fillGUI raises this event, so the flag keeps
			// that refill from writing back into the scenario.
			if (updating) return;
			// The items are the ints added in fillGUI, so Value unboxes to the chosen end age.
			this.szenario.getBUS().setEndalter((int)this.cbEndalter.Value);
			// The scenario is updated first, so the duration read back reflects the new end age.
			this.updateVersicherungsalter();
		}
		#endregion

		#region protected void Dispose(Boolean disposing)
		/// <summary>
		/// Releases the designer's component container before the base class cleans up.
		/// </summary>
		protected override void Dispose(Boolean disposing)
		{
			if (disposing && (components != null))
				components.Dispose();

			base.Dispose(disposing);
		}
		#endregion

		#region Vom Windows Form Designer generierter Code
		/// <summary>
		/// Both group boxes sit at the same position, and fillGUI decides which one is visible.
		/// cbEndalter gets no items here; its list depends on the client's age and is built in
		/// fillGUI.
		/// </summary>
		private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem5 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem6 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem7 = new Infragistics.Win.ValueListItem();
            this.lblMaximalbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.cbKarenzzeit = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.cbErhNachLstg = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.cbErhVorLstg = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.cbEndalter = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.grpBeitragsErfassung = new Infragistics.Win.Misc.UltraGroupBox();
            this.naVersicherungsdauer = new Common_UI.Components.Input.IntegerInput();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.infoBeruf = new Common_UI.ButtonControls.InfoButton();
            this.txtBeruf = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.neVersBeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.lblVersBeginn = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.grpHinweis = new Infragistics.Win.Misc.UltraGroupBox();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.grpBeitragsErfassung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naVersicherungsdauer)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVersBeginn)).BeginInit();
            this.grpHinweis.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(415, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(175, 13);
            this.lblTitel.Text = "Erfassung Berufsunfähigkeitsschutz";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(223, 279);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(97, 279);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // lblMaximalbeitrag
            // 
            this.lblMaximalbeitrag.Location = new System.Drawing.Point(8, 45);
            this.lblMaximalbeitrag.Name = "lblMaximalbeitrag";
            this.lblMaximalbeitrag.Size = new System.Drawing.Size(183, 22);
            this.lblMaximalbeitrag.TabIndex = 32;
            this.lblMaximalbeitrag.Text = "Beruf";
            // 
            // cbKarenzzeit
            // 
            this.cbKarenzzeit.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem1.DataValue = "keine";
            valueListItem1.DisplayText = "keine";
            valueListItem2.DataValue = "3";
            valueListItem2.DisplayText = "3";
            valueListItem3.DataValue = "6";
            valueListItem3.DisplayText = "6";
            this.cbKarenzzeit.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3});
            this.cbKarenzzeit.Location = new System.Drawing.Point(228, 123);
            this.cbKarenzzeit.Name = "cbKarenzzeit";
            this.cbKarenzzeit.Size = new System.Drawing.Size(78, 21);
            this.cbKarenzzeit.TabIndex = 4;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(8, 123);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(205, 22);
            this.label1.TabIndex = 35;
            this.label1.Text = "Karenzzeit";
            // 
            // cbErhNachLstg
            // 
            this.cbErhNachLstg.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem4.DataValue = "keine";
            valueListItem4.DisplayText = "keine";
            valueListItem5.DataValue = "3 %";
            valueListItem5.DisplayText = "3 %";
            this.cbErhNachLstg.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem4,
            valueListItem5});
            this.cbErhNachLstg.Location = new System.Drawing.Point(228, 175);
            this.cbErhNachLstg.Name = "cbErhNachLstg";
            this.cbErhNachLstg.Size = new System.Drawing.Size(78, 21);
            this.cbErhNachLstg.TabIndex = 8;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(8, 175);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(205, 22);
            this.label2.TabIndex = 37;
            this.label2.Text = "Erhöhung nach Leistungsfall";
            // 
            // cbErhVorLstg
            // 
            this.cbErhVorLstg.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem6.DataValue = "keine";
            valueListItem6.DisplayText = "keine";
            valueListItem7.DataValue = "3 %";
            valueListItem7.DisplayText = "3 %";
            this.cbErhVorLstg.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem6,
            valueListItem7});
            this.cbErhVorLstg.Location = new System.Drawing.Point(228, 149);
            this.cbErhVorLstg.Name = "cbErhVorLstg";
            this.cbErhVorLstg.Size = new System.Drawing.Size(78, 21);
            this.cbErhVorLstg.TabIndex = 6;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(8, 149);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(205, 22);
            this.label3.TabIndex = 39;
            this.label3.Text = "Erhöhung vor Leistungsfall";
            // 
            // cbEndalter
            // 
            this.cbEndalter.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbEndalter.Location = new System.Drawing.Point(228, 71);
            this.cbEndalter.Name = "cbEndalter";
            this.cbEndalter.Size = new System.Drawing.Size(78, 21);
            this.cbEndalter.TabIndex = 2;
            this.cbEndalter.ValueChanged += new System.EventHandler(this.cbEndalter_SelectedIndexChanged);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(8, 71);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(205, 22);
            this.label4.TabIndex = 41;
            this.label4.Text = "Leistungsdauer bis Lebensjahr";
            // 
            // grpBeitragsErfassung
            // 
            this.grpBeitragsErfassung.Controls.Add(this.naVersicherungsdauer);
            this.grpBeitragsErfassung.Controls.Add(this.label7);
            this.grpBeitragsErfassung.Controls.Add(this.infoBeruf);
            this.grpBeitragsErfassung.Controls.Add(this.txtBeruf);
            this.grpBeitragsErfassung.Controls.Add(this.neVersBeginn);
            this.grpBeitragsErfassung.Controls.Add(this.lblVersBeginn);
            this.grpBeitragsErfassung.Controls.Add(this.label6);
            this.grpBeitragsErfassung.Controls.Add(this.lblMaximalbeitrag);
            this.grpBeitragsErfassung.Controls.Add(this.cbEndalter);
            this.grpBeitragsErfassung.Controls.Add(this.label4);
            this.grpBeitragsErfassung.Controls.Add(this.label1);
            this.grpBeitragsErfassung.Controls.Add(this.cbErhVorLstg);
            this.grpBeitragsErfassung.Controls.Add(this.cbKarenzzeit);
            this.grpBeitragsErfassung.Controls.Add(this.label3);
            this.grpBeitragsErfassung.Controls.Add(this.label2);
            this.grpBeitragsErfassung.Controls.Add(this.cbErhNachLstg);
            this.grpBeitragsErfassung.Location = new System.Drawing.Point(19, 48);
            this.grpBeitragsErfassung.Name = "grpBeitragsErfassung";
            this.grpBeitragsErfassung.Size = new System.Drawing.Size(388, 206);
            this.grpBeitragsErfassung.TabIndex = 0;
            this.grpBeitragsErfassung.TabStop = false;
            this.grpBeitragsErfassung.Text = "Beitragserfassung";
            // 
            // naVersicherungsdauer
            // 
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVersicherungsdauer.Appearance = appearance16;
            this.naVersicherungsdauer.AutoSize = false;
            this.naVersicherungsdauer.Location = new System.Drawing.Point(228, 97);
            this.naVersicherungsdauer.Name = "naVersicherungsdauer";
            this.naVersicherungsdauer.PromptChar = ' ';
            this.naVersicherungsdauer.ReadOnly = true;
            this.naVersicherungsdauer.Size = new System.Drawing.Size(78, 22);
            this.naVersicherungsdauer.TabIndex = 325;
            this.naVersicherungsdauer.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVersicherungsdauer.TabStop = false;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(8, 97);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(205, 22);
            this.label7.TabIndex = 53;
            this.label7.Text = "Versicherungsdauer bis Lebensjahr";
            // 
            // infoBeruf
            // 
            this.infoBeruf.BackColor = System.Drawing.Color.Red;
            this.infoBeruf.ForeColor = System.Drawing.Color.Red;
            this.infoBeruf.Location = new System.Drawing.Point(203, 45);
            this.infoBeruf.Margin = new System.Windows.Forms.Padding(0);
            this.infoBeruf.Name = "infoBeruf";
            this.infoBeruf.Size = new System.Drawing.Size(22, 22);
            this.infoBeruf.TabIndex = 52;
            this.infoBeruf.TabStop = false;
            this.infoBeruf.Tag = "infoButton";
            this.infoBeruf.Click += new System.EventHandler(this.infoBeruf_Click);
            // 
            // txtBeruf
            // 
            this.txtBeruf.BackColor = System.Drawing.SystemColors.Control;
            this.txtBeruf.Location = new System.Drawing.Point(228, 45);
            this.txtBeruf.Name = "txtBeruf";
            this.txtBeruf.ReadOnly = true;
            this.txtBeruf.Size = new System.Drawing.Size(154, 20);
            this.txtBeruf.TabIndex = 43;
            this.txtBeruf.TabStop = false;
            // 
            // neVersBeginn
            // 
            this.neVersBeginn.Location = new System.Drawing.Point(228, 19);
            this.neVersBeginn.Name = "neVersBeginn";
            this.neVersBeginn.Size = new System.Drawing.Size(96, 21);
            this.neVersBeginn.TabIndex = 1;
            this.neVersBeginn.Validated += new System.EventHandler(this.neVersBeginn_Validated);
            // 
            // lblVersBeginn
            // 
            this.lblVersBeginn.Location = new System.Drawing.Point(8, 19);
            this.lblVersBeginn.Name = "lblVersBeginn";
            this.lblVersBeginn.Size = new System.Drawing.Size(159, 22);
            this.lblVersBeginn.TabIndex = 2;
            this.lblVersBeginn.Text = "Versicherungsbeginn";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(312, 123);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(70, 22);
            this.label6.TabIndex = 42;
            this.label6.Text = "Monate";
            // 
            // grpHinweis
            // 
            this.grpHinweis.Controls.Add(this.label5);
            this.grpHinweis.Location = new System.Drawing.Point(19, 48);
            this.grpHinweis.Name = "grpHinweis";
            this.grpHinweis.Size = new System.Drawing.Size(388, 212);
            this.grpHinweis.TabIndex = 45;
            this.grpHinweis.TabStop = false;
            this.grpHinweis.Text = "Hinweis";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(8, 19);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(374, 184);
            this.label5.TabIndex = 42;
            this.label5.Text = "Eine Berechnung ist nicht möglich, da Sie die derzeitigen Altersgrenze von 15 bzw" +
    ". 61 Jahren über- bzw. unterschreiten.";
            // 
            // Erfassung_BUS
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(415, 308);
            this.Controls.Add(this.grpBeitragsErfassung);
            this.Controls.Add(this.grpHinweis);
            this.Name = "Erfassung_BUS";
            this.Text = "Erfassung Berufsunfähigkeitsschutz";
            this.Titel = "Erfassung Berufsunfähigkeitsschutz";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.grpHinweis, 0);
            this.Controls.SetChildIndex(this.grpBeitragsErfassung, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.grpBeitragsErfassung.ResumeLayout(false);
            this.grpBeitragsErfassung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naVersicherungsdauer)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVersBeginn)).EndInit();
            this.grpHinweis.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
