/*
 * Edits the pension insurance part of a BRASANOR scenario and shows the contribution and capital
 * payout that the model holds for it. DataUpdated takes the scenario from the current customer
 * into the szenario field. It then fills tariff, payment mode, start date and both amounts while
 * the updating flag is set, reports the calculation status through CheckRespone and runs the
 * validation. The combo and date handlers write user changes back into that same scenario object,
 * and only while updating is false. DataUpdated must therefore have run before they or the button
 * handlers touch the model. validateControl turns the stored calculation status into the validity
 * result.
 */
using System;
using Common_Base_Calc.Types.Enums;
using System.Windows.Forms;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using static Tool_Core.BRASANOR.Model.SzenarioDaten.Rentenversicherung;
using Tool_Core.BRASANOR.Types.Enums;
using Tool_UI.BRASANOR.ApplicationFrames;
using Common_Base.Application;
using EvraRia.Collection;
using EvraRia.Util;
using Common_Base.Enums;

namespace Tool_UI.BRASANOR.ApplicationControls
{
    /// <summary>
    /// The fields are protected and the two init methods and the start-date handler are virtual, so
    /// a derived control can change the offered lists and the start-date rule.
    /// </summary>
    public class Rentenversicherung : UIBasis
    {
        #region fields

        /// <summary>
        /// True while DataUpdated or customInitialisation sets control values. Every handler here
        /// that writes to the model checks it, so values set by code are not written back.
        /// </summary>
        protected bool updating;

        /// <summary>
        /// Set only by DataUpdated and null until then. The handlers, the details button, Load and
        /// validateControl all read it.
        /// </summary>
        protected BRASANORSzenario szenario;

        /// <summary>
        /// Starts true and is cleared by the first DataUpdated of this instance, so the status
        /// reset below happens once per control.
        /// </summary>
        protected bool firststart = true;

        #endregion

        #region designfields

        private UltraGroupBox grpRentenversicherung;
        private UltraLabel lblTarif;
        protected UltraComboEditor cmbTarif;
        private UltraLabel label2;
        private UltraLabel label1;
        protected UltraDateTimeEditor datumBeginn;
        private UltraGroupBox grpDatenZurRenteversicherung;
        private UltraLabel lblBeitragPerAnno;
        private Common_UI.ButtonControls.InfoButton btnInfoKapitalAbfindung;
        private Common_UI.ButtonControls.DetailButton btnDetailsBeitragPerAnno;
        private UltraLabel label4;
        private Common_UI.Components.Input.CurrencyInput neKapitalabfindung;
        private Common_UI.Components.Input.CurrencyInput neBeitragPerAnno;
        private Common_UI.ButtonControls.InfoButton btnInfoRentenBeginn;
        protected UltraComboEditor cmbZahlungsweise;
        /// <summary>
        /// Both binding sources are typed to KeyValuePairJN&lt;Enum, string&gt; in the designer.
        /// Their combos display Value and return Key as the selected value, which the handlers cast
        /// to the enum.
        /// </summary>
        private System.Windows.Forms.BindingSource bindingZahlungsweise;
        private System.Windows.Forms.BindingSource bindingTarif;

        #endregion
        /// <summary>
        /// public Constructor
        /// </summary>
        public Rentenversicherung()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
            // Runs after InitializeComponent because it fills the binding sources created there.
            customInitialisation();
        }

        private void customInitialisation()
        {
            // Setting SelectedIndex during setup raises ValueChanged before any scenario is
            // loaded. The flag keeps the handlers from using the null szenario field.
            updating = true;
            // Tariffs are filled before payment modes, and each init selects index 0 while
            // updating is still true.
            this.initCmbTarif();
            this.initCmbZahlungsweise();
            updating = false;
        }

        protected virtual void initCmbTarif()
        {
            foreach (KeyValuePairJN<Enum, string> type in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Tarif)))
            {
                // The tariffs are added in the order the provider returns them.
                bindingTarif.Add(type);
            }
            // Index 0 is only valid if the provider returns at least one tariff.
            this.cmbTarif.SelectedIndex = 0;
        }
        protected virtual void initCmbZahlungsweise()
        {
            // The pairs are built one by one instead of taken from the provider, so only these
            // four modes are offered, in this order.
            KeyValuePairJN<Enum, string> pairMonatlich = new KeyValuePairJN<Enum, string>(Zahlungsweise.monatlich, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.monatlich).getText());
            bindingZahlungsweise.Add(pairMonatlich);
            KeyValuePairJN<Enum, string> pairQuartalsweise = new KeyValuePairJN<Enum, string>(Zahlungsweise.quartalsweise, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.quartalsweise).getText());
            bindingZahlungsweise.Add(pairQuartalsweise);
            KeyValuePairJN<Enum, string> pairHalbjaehrlich = new KeyValuePairJN<Enum, string>(Zahlungsweise.halbjaehrlich, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.halbjaehrlich).getText());
            bindingZahlungsweise.Add(pairHalbjaehrlich);
            KeyValuePairJN<Enum, string> pairJaehrlich = new KeyValuePairJN<Enum, string>(Zahlungsweise.jaehrlich, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.jaehrlich).getText());
            bindingZahlungsweise.Add(pairJaehrlich);
            // The list offers monthly, quarterly, half-yearly and yearly payment. The einmalig
            // value tested in DataUpdated is not listed here, so it can only come from the model.
            this.cmbZahlungsweise.SelectedIndex = 0;    
        }

        public override void DataUpdated()
        {
            // DataUpdated sets the controls below, which raises ValueChanged. The flag stops those
            // handlers from writing the values back into the model and stops this method from
            // running again while it is still filling the screen.
            if (updating)
            {
                return;
            }

            updating = true;
            this.Cursor = Cursors.WaitCursor;
            
            // Fetched again on each refresh, so the handlers work on the scenario loaded by the
            // latest DataUpdated.
            szenario = (BRASANORSzenario)Kunde.getSzenario();

            // Only on the first refresh of this instance is the status forced to OK and the data
            // marked dirty. Because of this, a stale error status from the scenario does not open
            // an error dialog the first time the screen is shown.
            if (firststart)
            {
                szenario.getRentenversicherung().setBerechnungsStatus(StatusBerechnung.BerechnungOk);               
                szenario.getRentenversicherung().setDirty(true);
                firststart = false;
            }

            // Age in whole calendar years at the calculation date plus the loan term in years.
            // Example: calculation year 2024, birth year 1970 and a 30-year term give 54 + 30 =
            // 84, which is above 80 and disables the tariff choice.
            int laufzeitBis100 = (AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear()) + szenario.getDarlehensangaben().getLaufzeit();
            // The stored tariff is shown even when the combo is then disabled, so the user still
            // sees the choice.
            cmbTarif.Value = szenario.getRentenversicherung().getTarif();
            if(laufzeitBis100 > 80)
            {
                this.cmbTarif.Enabled = false;
            }
            else
            {
                this.cmbTarif.Enabled = true;
            }
            
            // Payment mode, start date and both amounts are read back from the model, so the
            // fields show the model state rather than earlier input.
            cmbZahlungsweise.Value = szenario.getRentenversicherung().getZahlungsweise();
            datumBeginn.Value = szenario.getRentenversicherung().getBeginnRentenversicherung().getDateTime();
            // Both amounts go into read-only fields that the user cannot edit.
            neBeitragPerAnno.Value = szenario.getRentenversicherung().getNoetigeBeitraegeJahrVersicherung();
            if (szenario.getRentenversicherung().getZahlungsweise() == Zahlungsweise.einmalig)
            {
                // A single payment has no yearly rate, so the label drops "p.a.".
                this.lblBeitragPerAnno.Text = "Beitrag";
            }
            else
            {
                this.lblBeitragPerAnno.Text = "Beitrag p.a.";
            }
            neKapitalabfindung.Value = szenario.getRentenversicherung().getNoetigeAblaufleistungVersicherung();

            // The normal cursor is restored before CheckRespone, so any modal dialog it opens
            // appears without the wait cursor.
            this.Cursor = Cursors.Default;
            // This must run after all fields are filled. The dialogs it opens are modal and can
            // appear while updating is still true.
            CheckRespone();
            this.checkValidation();
            updating = false;
        }

        /// <summary>
        /// Only the three error states make the control invalid. Every other status, including
        /// states not named here, counts as valid.
        /// </summary>
        public override ValidationErgebnis validateControl()
        {
            // Reads szenario, so this is only usable after DataUpdated has run.
            ValidationErgebnis checkresult = new ValidationErgebnis();
            if (szenario.getRentenversicherung().getBerechnungsStatus() == StatusBerechnung.KeineNetzverbindung
                || szenario.getRentenversicherung().getBerechnungsStatus() == StatusBerechnung.FehlerInBerechnung
                || szenario.getRentenversicherung().getBerechnungsStatus() == StatusBerechnung.UngueltigeEingabe
                )
            {
                checkresult.setIsValid(false);
            }
            else
            {
                checkresult.setIsValid(true);
            }
            
            return checkresult;            
        }

      private void btnDetailsBeitragPerAnno_Click(object sender, EventArgs e)
        {
            // The dialog gets the model object of the current scenario. It is only usable after
            // DataUpdated has set szenario.
            ErmittlungDesVersicherungsbeitrags dialog = new ErmittlungDesVersicherungsbeitrags(szenario.getRentenversicherung());
            // Modal and owned by this control, so the screen waits until the dialog is closed.
            dialog.ShowDialog(this);
        }

      private void btnInfoKapitalAbfindung_Click(object sender, EventArgs e)
      {
          HTMLInfoBox boxToDisplay = new HTMLInfoBox("InfoIllustrierteKapitalabfindung", "Illustrierte Kapitalabfindung", "Info");
          boxToDisplay.ShowDialog(this);
      }

      /// <summary>
      /// This is wired to ValueChanged, not to SelectedIndexChanged. The cast assumes the selected
      /// item's Key holds a Tarif.
      /// </summary>
      private void cmbTarif_SelectedIndexChanged(object sender, EventArgs e)
      {
          if (!updating)
          {
              // Only the tariff is stored. No refresh follows here, so the shown amounts stay
              // unchanged until the next DataUpdated.
              szenario.getRentenversicherung().setTarif((Tarif)this.cmbTarif.Value);
          }
      }

      private void cmbZahlungsweise_SelectedIndexChanged(object sender, EventArgs e)
      {
          if (!updating)
          {
              // Same rule for the payment mode. The label text with or without p.a. changes only
              // in DataUpdated.
              szenario.getRentenversicherung().setZahlungsweise((Zahlungsweise)this.cmbZahlungsweise.Value);
          }
      }

      /// <summary>
      /// Virtual, so a derived control can apply its own start-date rule.
      /// </summary>
      protected virtual void datumBeginn_Validated(object sender, EventArgs e)
      {
          if (updating) return;
          DateTimeJN currentDate = DateTimeJN.tryParse(datumBeginn.Text);

          //Auf den Ersten des Monats Runden falls Tag >1
          currentDate = new DateTimeJN(currentDate.getYear(), currentDate.getMonth(), currentDate.getDay() > 1 ? 1 : currentDate.getDay());

          // The accepted start date lies between one month before and five months after the
          // default start date. Dates outside this range are moved to the nearest bound, not
          // rejected.
          DateTimeJN maxDate = szenario.getRentenversicherung().getDefaultBeginnDatum().addMonths(5);
          DateTimeJN minDate = szenario.getRentenversicherung().getDefaultBeginnDatum().addMonths(-1);

          // Example: with a default start on 1 March the bounds are 1 February and 1 August. A
          // typed 15 October is rounded to 1 October and then moved to 1 August.
          if (currentDate.compareDate(minDate) == -1)
          {
              currentDate = minDate;
          }
          if (currentDate.compareDate(maxDate) == 1)
          {
              currentDate = maxDate;
          }

          // The corrected date is stored without a full refresh, so the other fields are not
          // updated by this handler.
          szenario.getRentenversicherung().setBeginnRentenversicherung(currentDate);
          // The field is reloaded from the model, so it shows the value after rounding and
          // clamping instead of the typed text.
          datumBeginn.Value = szenario.getRentenversicherung().getBeginnRentenversicherung().getDateTime();
      }

       private void btnInfoRentenBeginn_Click(object sender, EventArgs e)
       {
           HTMLInfoBox boxToDisplay = new HTMLInfoBox("InfoTarifBeginn", "Versicherungsbeginn", "Info");
           boxToDisplay.ShowDialog(this);
        }

      /// <summary>
      /// Without an application context, for example when the control is shown in the designer, the
      /// model is not touched. In that case szenario may not have been loaded yet.
      /// </summary>
      private void Rentenversicherung_Load(object sender, EventArgs e)
      {
          if (AppContextProvider.getApplicationContext() == null)
          {
              return;
          }
          this.Refresh();

          // Marking the data dirty on load makes the contribution be calculated again for this
          // screen.
          szenario.getRentenversicherung().setDirty(true);
      }

      /// <summary>
      /// Any status not listed leaves the details button in its current enabled state. The return
      /// statements only end the switch.
      /// </summary>
      private void CheckRespone()
      {
          // The dialogs opened below are modal, so the caller continues only after the user closes
          // them.
          switch (szenario.getRentenversicherung().getBerechnungsStatus())
          {
              case StatusBerechnung.FehlerInBerechnung:
                  // A specific error text from the calculation is preferred. The generic info page
                  // is shown only when that text is empty.
                  if (!StringUtilJN.isNullOrEmpty(szenario.getRentenversicherung().getErrorText()))
                  {
                      // The model's own error text is shown in a message box owned by this
                      // control.
                      CustomMessageBox customErrorBox = new CustomMessageBox(szenario.getRentenversicherung().getErrorText(), "Fehler in der Berechnung", 500,300);
                      customErrorBox.ShowDialog(this);
                  }
                  else
                  {
                      HTMLInfoBox boxtoDisplay = new HTMLInfoBox("InfoKeineRVBerechnungMoeglich", "Angebotsberechnung", "Info");
                      boxtoDisplay.ShowDialog(this);
                  }

                  // Only the BerechnungOk case enables the details button again. After an error it
                  // stays disabled until a later refresh reports success.
                  this.btnDetailsBeitragPerAnno.Enabled = false;
                  return;
              case StatusBerechnung.KeineNetzverbindung:
                   HTMLInfoBox boxtoDisplayNet = new HTMLInfoBox("InfoKeineNetzverbindung", "Angebotsberechnung", "Info");
                  boxtoDisplayNet.ShowDialog(this);
                  this.btnDetailsBeitragPerAnno.Enabled = false;
                  return;
              case StatusBerechnung.BerechnungOk:
                  this.btnDetailsBeitragPerAnno.Enabled = true;
                  return;            
          }
      }

      protected override void Dispose(bool disposing)
      {
          if (disposing && (components != null))
          {
              // This container also owns both binding sources, because they were created with it
              // in InitializeComponent.
              components.Dispose();
          }
          base.Dispose(disposing);
      }


      #region Windows Form Designer Code

      private System.ComponentModel.IContainer components;

     /// <summary>
     /// Designer-generated layout. Both combos use DropDownList, so only listed entries can be
     /// picked. Their ValueChanged events go to the handlers named SelectedIndexChanged, the date
     /// editor reports on Validated, and Load calls Rentenversicherung_Load.
     /// </summary>
     private void InitializeComponent()
      {
          this.components = new System.ComponentModel.Container();
          Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
          this.grpRentenversicherung = new Infragistics.Win.Misc.UltraGroupBox();
          this.btnInfoRentenBeginn = new Common_UI.ButtonControls.InfoButton();
          this.label2 = new Infragistics.Win.Misc.UltraLabel();
          this.label1 = new Infragistics.Win.Misc.UltraLabel();
          this.cmbZahlungsweise = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
          this.bindingZahlungsweise = new System.Windows.Forms.BindingSource(this.components);
          this.datumBeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
          this.lblTarif = new Infragistics.Win.Misc.UltraLabel();
          this.cmbTarif = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
          this.bindingTarif = new System.Windows.Forms.BindingSource(this.components);
          this.grpDatenZurRenteversicherung = new Infragistics.Win.Misc.UltraGroupBox();
          this.btnInfoKapitalAbfindung = new Common_UI.ButtonControls.InfoButton();
          this.btnDetailsBeitragPerAnno = new Common_UI.ButtonControls.DetailButton();
          this.label4 = new Infragistics.Win.Misc.UltraLabel();
          this.neKapitalabfindung = new Common_UI.Components.Input.CurrencyInput();
          this.neBeitragPerAnno = new Common_UI.Components.Input.CurrencyInput();
          this.lblBeitragPerAnno = new Infragistics.Win.Misc.UltraLabel();
          ((System.ComponentModel.ISupportInitialize)(this.grpRentenversicherung)).BeginInit();
          this.grpRentenversicherung.SuspendLayout();
          ((System.ComponentModel.ISupportInitialize)(this.cmbZahlungsweise)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.bindingZahlungsweise)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.datumBeginn)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.cmbTarif)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.bindingTarif)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.grpDatenZurRenteversicherung)).BeginInit();
          this.grpDatenZurRenteversicherung.SuspendLayout();
          ((System.ComponentModel.ISupportInitialize)(this.neKapitalabfindung)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.neBeitragPerAnno)).BeginInit();
          this.SuspendLayout();
          // 
          // grpRentenversicherung
          // 
          this.grpRentenversicherung.Controls.Add(this.btnInfoRentenBeginn);
          this.grpRentenversicherung.Controls.Add(this.label2);
          this.grpRentenversicherung.Controls.Add(this.label1);
          this.grpRentenversicherung.Controls.Add(this.cmbZahlungsweise);
          this.grpRentenversicherung.Controls.Add(this.datumBeginn);
          this.grpRentenversicherung.Controls.Add(this.lblTarif);
          this.grpRentenversicherung.Controls.Add(this.cmbTarif);
          this.grpRentenversicherung.Location = new System.Drawing.Point(19, 14);
          this.grpRentenversicherung.Name = "grpRentenversicherung";
          this.grpRentenversicherung.Size = new System.Drawing.Size(432, 108);
          this.grpRentenversicherung.TabIndex = 36;
          this.grpRentenversicherung.Text = "Angaben zur Rentenversicherung";
          // 
          // btnInfoRentenBeginn
          // 
          appearance1.BackColor = System.Drawing.Color.Red;
          appearance1.ForeColor = System.Drawing.Color.Red;
          this.btnInfoRentenBeginn.Appearance = appearance1;
          this.btnInfoRentenBeginn.BackColorInternal = System.Drawing.Color.Transparent;
          this.btnInfoRentenBeginn.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
          this.btnInfoRentenBeginn.ForeColor = System.Drawing.SystemColors.Control;
          appearance2.BackColor = System.Drawing.Color.Transparent;
          this.btnInfoRentenBeginn.HotTrackAppearance = appearance2;
          this.btnInfoRentenBeginn.Location = new System.Drawing.Point(197, 43);
          this.btnInfoRentenBeginn.Name = "btnInfoRentenBeginn";
          appearance3.BackColor = System.Drawing.Color.Transparent;
          this.btnInfoRentenBeginn.PressedAppearance = appearance3;
          this.btnInfoRentenBeginn.Size = new System.Drawing.Size(27, 23);
          this.btnInfoRentenBeginn.TabIndex = 20;
          this.btnInfoRentenBeginn.TabStop = false;
          this.btnInfoRentenBeginn.Tag = "infoButton";
          this.btnInfoRentenBeginn.Click += new System.EventHandler(this.btnInfoRentenBeginn_Click);
          // 
          // label2
          // 
          this.label2.AutoSize = true;
          this.label2.Location = new System.Drawing.Point(13, 75);
          this.label2.Name = "label2";
          this.label2.Size = new System.Drawing.Size(80, 14);
          this.label2.TabIndex = 18;
          this.label2.Text = "Zahlungsweise";
          // 
          // label1
          // 
          this.label1.AutoSize = true;
          this.label1.Location = new System.Drawing.Point(13, 49);
          this.label1.Name = "label1";
          this.label1.Size = new System.Drawing.Size(40, 14);
          this.label1.TabIndex = 17;
          this.label1.Text = "Beginn";
          // 
          // cmbZahlungsweise
          // 
          this.cmbZahlungsweise.DataSource = this.bindingZahlungsweise;
          this.cmbZahlungsweise.DisplayMember = "Value";
          this.cmbZahlungsweise.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
          this.cmbZahlungsweise.Location = new System.Drawing.Point(230, 72);
          this.cmbZahlungsweise.Name = "cmbZahlungsweise";
          this.cmbZahlungsweise.Size = new System.Drawing.Size(184, 21);
          this.cmbZahlungsweise.TabIndex = 2;
          this.cmbZahlungsweise.ValueMember = "Key";
          this.cmbZahlungsweise.ValueChanged += new System.EventHandler(this.cmbZahlungsweise_SelectedIndexChanged);
          // 
          // bindingZahlungsweise
          // 
          this.bindingZahlungsweise.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
          // 
          // datumBeginn
          // 
          this.datumBeginn.Location = new System.Drawing.Point(230, 46);
          this.datumBeginn.Name = "datumBeginn";
          this.datumBeginn.Size = new System.Drawing.Size(113, 21);
          this.datumBeginn.TabIndex = 1;
          this.datumBeginn.Tag = "";
          this.datumBeginn.Validated += new System.EventHandler(this.datumBeginn_Validated);
          // 
          // lblTarif
          // 
          this.lblTarif.AutoSize = true;
          this.lblTarif.Location = new System.Drawing.Point(13, 22);
          this.lblTarif.Name = "lblTarif";
          this.lblTarif.Size = new System.Drawing.Size(27, 14);
          this.lblTarif.TabIndex = 1;
          this.lblTarif.Text = "Tarif";
          // 
          // cmbTarif
          // 
          this.cmbTarif.DataSource = this.bindingTarif;
          this.cmbTarif.DisplayMember = "Value";
          this.cmbTarif.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
          this.cmbTarif.Location = new System.Drawing.Point(230, 19);
          this.cmbTarif.Name = "cmbTarif";
          this.cmbTarif.Size = new System.Drawing.Size(184, 21);
          this.cmbTarif.TabIndex = 0;
          this.cmbTarif.ValueMember = "Key";
          this.cmbTarif.ValueChanged += new System.EventHandler(this.cmbTarif_SelectedIndexChanged);
          // 
          // bindingTarif
          // 
          this.bindingTarif.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
          // 
          // grpDatenZurRenteversicherung
          // 
          this.grpDatenZurRenteversicherung.Controls.Add(this.btnInfoKapitalAbfindung);
          this.grpDatenZurRenteversicherung.Controls.Add(this.btnDetailsBeitragPerAnno);
          this.grpDatenZurRenteversicherung.Controls.Add(this.label4);
          this.grpDatenZurRenteversicherung.Controls.Add(this.neKapitalabfindung);
          this.grpDatenZurRenteversicherung.Controls.Add(this.neBeitragPerAnno);
          this.grpDatenZurRenteversicherung.Controls.Add(this.lblBeitragPerAnno);
          this.grpDatenZurRenteversicherung.Location = new System.Drawing.Point(19, 128);
          this.grpDatenZurRenteversicherung.Name = "grpDatenZurRenteversicherung";
          this.grpDatenZurRenteversicherung.Size = new System.Drawing.Size(432, 76);
          this.grpDatenZurRenteversicherung.TabIndex = 37;
          this.grpDatenZurRenteversicherung.Text = "Daten zur Rentenversicherung";
          // 
          // btnInfoKapitalAbfindung
          // 
          appearance4.BackColor = System.Drawing.Color.Red;
          appearance4.ForeColor = System.Drawing.Color.Red;
          this.btnInfoKapitalAbfindung.Appearance = appearance4;
          this.btnInfoKapitalAbfindung.BackColorInternal = System.Drawing.Color.Transparent;
          this.btnInfoKapitalAbfindung.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
          this.btnInfoKapitalAbfindung.ForeColor = System.Drawing.SystemColors.Control;
          appearance5.BackColor = System.Drawing.Color.Transparent;
          this.btnInfoKapitalAbfindung.HotTrackAppearance = appearance5;
          this.btnInfoKapitalAbfindung.Location = new System.Drawing.Point(301, 42);
          this.btnInfoKapitalAbfindung.Name = "btnInfoKapitalAbfindung";
          appearance6.BackColor = System.Drawing.Color.Transparent;
          this.btnInfoKapitalAbfindung.PressedAppearance = appearance6;
          this.btnInfoKapitalAbfindung.Size = new System.Drawing.Size(27, 23);
          this.btnInfoKapitalAbfindung.TabIndex = 8;
          this.btnInfoKapitalAbfindung.TabStop = false;
          this.btnInfoKapitalAbfindung.Tag = "infoButton";
          this.btnInfoKapitalAbfindung.Click += new System.EventHandler(this.btnInfoKapitalAbfindung_Click);
          // 
          // btnDetailsBeitragPerAnno
          // 
          appearance7.BackColor = System.Drawing.Color.Green;
          appearance7.ForeColor = System.Drawing.Color.Green;
          this.btnDetailsBeitragPerAnno.Appearance = appearance7;
          this.btnDetailsBeitragPerAnno.BackColorInternal = System.Drawing.Color.Transparent;
          this.btnDetailsBeitragPerAnno.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
          this.btnDetailsBeitragPerAnno.ForeColor = System.Drawing.SystemColors.Control;
          appearance8.BackColor = System.Drawing.Color.Transparent;
          this.btnDetailsBeitragPerAnno.HotTrackAppearance = appearance8;
          this.btnDetailsBeitragPerAnno.Location = new System.Drawing.Point(301, 17);
          this.btnDetailsBeitragPerAnno.Name = "btnDetailsBeitragPerAnno";
          appearance9.BackColor = System.Drawing.Color.Transparent;
          this.btnDetailsBeitragPerAnno.PressedAppearance = appearance9;
          this.btnDetailsBeitragPerAnno.Size = new System.Drawing.Size(27, 23);
          this.btnDetailsBeitragPerAnno.TabIndex = 7;
          this.btnDetailsBeitragPerAnno.TabStop = false;
          this.btnDetailsBeitragPerAnno.Tag = "detailButton";
          this.btnDetailsBeitragPerAnno.Click += new System.EventHandler(this.btnDetailsBeitragPerAnno_Click);
          // 
          // label4
          // 
          this.label4.AutoSize = true;
          this.label4.Location = new System.Drawing.Point(13, 48);
          this.label4.Name = "label4";
          this.label4.Size = new System.Drawing.Size(141, 14);
          this.label4.TabIndex = 6;
          this.label4.Text = "Illustrierte Kapitalabfindung";
          // 
          // neKapitalabfindung
          // 
          appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
          this.neKapitalabfindung.Appearance = appearance10;
          this.neKapitalabfindung.AutoSize = false;
          this.neKapitalabfindung.Location = new System.Drawing.Point(334, 45);
          this.neKapitalabfindung.Name = "neKapitalabfindung";
          this.neKapitalabfindung.PromptChar = ' ';
          this.neKapitalabfindung.ReadOnly = true;
          this.neKapitalabfindung.Size = new System.Drawing.Size(80, 22);
          this.neKapitalabfindung.TabIndex = 5;
          this.neKapitalabfindung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neKapitalabfindung.TabStop = false;
          // 
          // neBeitragPerAnno
          // 
          appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
          this.neBeitragPerAnno.Appearance = appearance11;
          this.neBeitragPerAnno.AutoSize = false;
          this.neBeitragPerAnno.Location = new System.Drawing.Point(334, 19);
          this.neBeitragPerAnno.Name = "neBeitragPerAnno";
          this.neBeitragPerAnno.PromptChar = ' ';
          this.neBeitragPerAnno.ReadOnly = true;
          this.neBeitragPerAnno.Size = new System.Drawing.Size(80, 22);
          this.neBeitragPerAnno.TabIndex = 4;
          this.neBeitragPerAnno.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neBeitragPerAnno.TabStop = false;
          // 
          // lblBeitragPerAnno
          // 
          this.lblBeitragPerAnno.AutoSize = true;
          this.lblBeitragPerAnno.Location = new System.Drawing.Point(13, 22);
          this.lblBeitragPerAnno.Name = "lblBeitragPerAnno";
          this.lblBeitragPerAnno.Size = new System.Drawing.Size(62, 14);
          this.lblBeitragPerAnno.TabIndex = 2;
          this.lblBeitragPerAnno.Text = "Beitrag p.a.";
          // 
          // Rentenversicherung
          // 
          this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
          this.Controls.Add(this.grpRentenversicherung);
          this.Controls.Add(this.grpDatenZurRenteversicherung);
          this.Name = "Rentenversicherung";
          this.Load += new System.EventHandler(this.Rentenversicherung_Load);
          ((System.ComponentModel.ISupportInitialize)(this.grpRentenversicherung)).EndInit();
          this.grpRentenversicherung.ResumeLayout(false);
          this.grpRentenversicherung.PerformLayout();
          ((System.ComponentModel.ISupportInitialize)(this.cmbZahlungsweise)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.bindingZahlungsweise)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.datumBeginn)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.cmbTarif)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.bindingTarif)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.grpDatenZurRenteversicherung)).EndInit();
          this.grpDatenZurRenteversicherung.ResumeLayout(false);
          this.grpDatenZurRenteversicherung.PerformLayout();
          ((System.ComponentModel.ISupportInitialize)(this.neKapitalabfindung)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.neBeitragPerAnno)).EndInit();
          this.ResumeLayout(false);

      }
      #endregion
       
    }
}
