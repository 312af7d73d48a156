using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;
using Common_UI.Components.Input;
using Common_UI.ButtonControls;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using Steema.TeeChart;

using Common_Base_Calc.Types.Enums;

using ZaldeNor.Steuer.Input.Kernparameter;
using Common_UI.ApplicationFrames;



namespace Tool_UI.DRAMEVAN.ApplicationControls
{
    public class Versorgungsbedarf : Common_UI.ApplicationImplementation.Base.UIBasis
	{
		#region UIBasis

        private int aktJahr;
        private bool cancelFillGui = false;
		private Tool_Core.DRAMEVAN.Model.Szenariodaten.DRAMEVANSzenario szenario = null;

        private int faktor = 12;   
        
		bool updating = false;

        private System.ComponentModel.IContainer components;


		public Versorgungsbedarf()
		{
            InitializeComponent();

            if (AppContextProvider.getApplicationContext() == null)
               return;
			
			registerKeyEventHandler(this);

			setVisualStyle();

            rbfondsgebunden.Text    = Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(ProduktVariante.fondsgebunden).getText();
            rbklassisch.Text        = Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(ProduktVariante.klassisch).getText();

		}

        public void setAktJahr(int value)
        {
            aktJahr = value;
        }

        public int getAktJahr()
        {
            return aktJahr;
        }

        public void setBerechnungsfaktor(int value) {
          faktor = value;
        }

        public int getBerechnungsfaktor() {
          return faktor;
        }

        public void setCancelFillGui(bool value)
        {
            cancelFillGui = value;
        }

        public bool isCancelFillGui()
        {
            return cancelFillGui;
        }


        public override void DataUpdated()
        {
            fillGUI();
            checkValidation();
        }

        /// <summary>
        /// Datenbeladung
        /// </summary>
        protected virtual void fillGUI()
        {
            if (isCancelFillGui())
                return;

			if (updating)
				return;
			updating = true;

            setSzenario();
            Rentenbedarf rentenbedarf               = szenario.getRentenbedarf();
            Versorgungsluecke versorgungsluecke     = szenario.getVersorgungsluecke();

            // Rentenbeginn
            cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Interessent);
            if (cbRentenbeginn.Value == null)
            {
              if (!Kunde.getInteressent().getGrunddaten().isRentenbeginnGeaendert())
                Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
              cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Interessent);
            }
            if (Kunde.isVerheiratet())
               setEhegatte();

            // heutiges Nettoeinkommen
            neNettoeinkommen.Value      = Common_Core.Module.ModulEinkommen.getNettoEinkommen(Kunde) / 12;
            // Inflation
            neInflation.Value           = rentenbedarf.getInflation();
            // Rentenbedarf an Rentenbeginn
            neRentenbedarfRentenbeginn.Value = rentenbedarf.getRentenbedarfZuRentenbeginnProJahr() / getBerechnungsfaktor();
            // Rentenbedarf heute
            neRentenbedarfInEuro.Value  = rentenbedarf.getRentenbedarfHeuteProJahr() / getBerechnungsfaktor();
            // Rentenbedarf in Prozent
            neRentenbedarfinProzent.Value = rentenbedarf.getRentenbedarfInProzent();

            // RB-Proz/EUR
            rdbRentenbedarfInProzent.Checked = rentenbedarf.isIstRentenbedarfInProzent();
            rdbRentenbedarfInEuro.Checked = !rentenbedarf.isIstRentenbedarfInProzent();
            if(rentenbedarf.isIstRentenbedarfInProzent())
            {
                this.neRentenbedarfInEuro.ReadOnly = true;
                this.neRentenbedarfinProzent.ReadOnly = false;
            }else
            {
                this.neRentenbedarfInEuro.ReadOnly = false;
                this.neRentenbedarfinProzent.ReadOnly = true;
            }
            this.neRentenbedarfInEuro.TabStop = !this.neRentenbedarfInEuro.ReadOnly;
            this.neRentenbedarfinProzent.TabStop = !this.neRentenbedarfinProzent.ReadOnly;

            // Versorgungslücke
            ZaldeNor.Versorgungsluecke.Input.IInputVersorgungsluecke input = new Common_Core.Model.Adapter.Versorgungsluecke.Input.InputVersorgungsluecke(Kunde, Common_Base_Calc.Types.Enums.Rententyp.alter, versorgungsluecke.getDynamisierung(), versorgungsluecke.getProduktVariante());
            Common_Core.Model.Adapter.Versorgungsluecke.VersorgungslueckeService versorgungsLueckeService = new Common_Core.Model.Adapter.Versorgungsluecke.VersorgungslueckeService(input);

            ZaldeNor.Versorgungsluecke.Output.IOutputVersorgungsluecke output = versorgungsLueckeService.getOutputVersorgungsluecke();

            NoetigeSparrateUtil noetigeSparrateUtil = (NoetigeSparrateUtil)Common_Base.Application.ClassReference.instantiate(Common_Base.Config.ConfigManager.getInstance().getApplicationDefinition().getNoetigeSparrateUtil());
            EvraRia.Collection.KeyValuePairJN<decimal, object> kapitalbedarfKVP = noetigeSparrateUtil.getNoetigerKapitalbedarfAltersversorgungsLuecke(Common_Base_Calc.Types.Enums.Rententyp.alter, Kunde, szenario.getVersorgungsluecke().getDynamisierung(), szenario.getVersorgungsluecke().getProduktVariante(), versorgungsLueckeService);

            neKapitalbedarf.Value = kapitalbedarfKVP.getKey();

            decimal nsrNetto = noetigeSparrateUtil.getNoetigeSparrate(Common_Base_Calc.Types.Enums.Rententyp.alter, Kunde, szenario.getVersorgungsluecke().getDynamisierung(), szenario.getVersorgungsluecke().getProduktVariante(), versorgungsLueckeService, kapitalbedarfKVP.getValue());

            neNoetigeSparrate.Value = EvraRia.Util.MathUtilsJN.roundDefault(nsrNetto / getBerechnungsfaktor());

            

            // Dynamisierung
            neDynamik.Value = versorgungsluecke.getDynamisierung();
            rbklassisch.Checked                 = versorgungsluecke.getProduktVariante() == ProduktVariante.klassisch;
            rbfondsgebunden.Checked             = versorgungsluecke.getProduktVariante() == ProduktVariante.fondsgebunden;
            

            if (!output.isHatAltersversorgungsLuecke() && !output.isHatAltersDeckungBestehendeVersorgung() && !output.isHatAltersUeberversorgungBestehendeVersorgung())
              this.ultraTabControl1.Tabs["uTabLuecke"].Visible = false;
            else {
              this.ultraTabControl1.Tabs["uTabLuecke"].Visible = true;

              chartVersorgungsluecke.Chart =
                  Common_Base.Charting.ChartUtil.ChartFactory.createVersorgungslueckeChart(
                  output.getAltersversorgungsLuecke(), output.getAltersDeckungBestehendeVersorgung(), output.getAltersUeberversorgungBestehendeVersorgung(),
                  true, output.isHatAltersversorgungsLuecke(), output.isHatAltersDeckungBestehendeVersorgung(), output.isHatAltersUeberversorgungBestehendeVersorgung());

              chartVersorgungsluecke.Refresh();
            }
            
            cbJahreszahl.Items.Clear();
            int tempRentenBeginnJahr = Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.Interessent).getYear();
            for (int i = tempRentenBeginnJahr; i < Kunde.getGrunddatenOutputs().getTodesDatum(VIPA.Interessent).getYear(); i++)
            {
                cbJahreszahl.Items.Add(i);
            }

            if (getAktJahr() == 0)
                setAktJahr(Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.Interessent).getYear());

            cbJahreszahl.Value = getAktJahr();

          // brutto / netto
            setVersorgung();

            //auswertungstabelle
            versorgungsAuswertungTabelle1.fillTabelleMitComboBoxAuswahl();

            KernparameterSTUtil kernparameterST = new KernparameterSTUtil(Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.Interessent).getYear());
            this.lblGrundfreibetragRentenbeginn.Text = string.Format("Steuerlicher Grundfreibetrag in der Rentenphase {0:C2} (Erhöhung bis Rentenbeginn um jährliche Inflation)", kernparameterST.getGrundfreibetrag((double) Kunde.getSzenario().getRentenbedarf().getInflation()));

            if (Kunde.isVerheiratet())
            {
                pnlRentenbeginnEhepartner.Visible = true;
                this.chkPartnerRentenbeginnAbweichend.Checked = Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert();
                this.cbRentenbeginnPartner.Enabled = this.chkPartnerRentenbeginnAbweichend.Checked;
            }
            else
            {
                pnlRentenbeginnEhepartner.Visible = false;
            }
            
            setControlsLocation();

            updating = false;
		}

        private void setSzenario()
        {
            this.szenario = (Tool_Core.DRAMEVAN.Model.Szenariodaten.DRAMEVANSzenario)Kunde.getSzenario();
            int mindestAlter = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1);
            int hoechstesAlter = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();

            this.cbRentenbeginn.Items.Clear();
            for (int i = mindestAlter; i <= hoechstesAlter; i++)
            {
                this.cbRentenbeginn.Items.Add(i);
            }	
	    }

        private void setEhegatte()
        {
          cbRentenbeginnPartner.Items.Clear();
          int mindestAlter = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getEhegatte().getGeburtsdatum().getYear() + 1);
          int hoechstesAlter = Math.Min(Kunde.getGrunddatenOutputs().getTodesDatum(VIPA.Interessent).getYear() - Kunde.getEhegatte().getGeburtsdatum().getYear(), Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
  

          // mindestAlter immer setzen
          hoechstesAlter = Math.Max(hoechstesAlter, mindestAlter);
          for (int i = mindestAlter; i <= hoechstesAlter; i++)
          {
            cbRentenbeginnPartner.Items.Add(i);
          }
          cbRentenbeginnPartner.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Ehepartner);


          if (cbRentenbeginnPartner.Value == null)
          {
            cbRentenbeginnPartner.SelectedIndex = 0;
            Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter((int)cbRentenbeginnPartner.Value);
          }
        }


		/// <summary>
		/// Datenprüfung - Meldung beim Verlassen des Features
		/// </summary>
		public override Common_UI.ApplicationImplementation.Base.ValidationErgebnis validateControl()
		{

			Common_UI.ApplicationImplementation.Base.ValidationErgebnis tempErg = new Common_UI.ApplicationImplementation.Base.ValidationErgebnis();

			return tempErg;
			
		}

        protected virtual void setVersorgung()
        {
            Infragistics.Win.UltraWinEditors.UltraComboEditor cb = this.cbJahreszahl;
            int altJahr = getAktJahr();
            int cbItem = -1;

            for (int i = 0; i < cb.Items.Count; i++)
            {
                if ((int)cb.Items[i].DataValue == altJahr)
                {
                    cbItem = i;
                    break;
                }
            }

            if (cbItem == -1)
                cbItem = 0;

            // Brutto
            naBruttoversorgung.Value = Common_Core.Module.ModulEinkommen.getSummeAlleEinnahmen(Kunde, (int)cb.Items[cbItem].DataValue) / 12;
            // Netto
            naNettoversorgung.Value = Common_Core.Module.ModulEinkommen.getNettoEinkommen(Kunde, (int)cb.Items[cbItem].DataValue) / 12;
        }

        private void neRentenbedarfinProzent_Validated(object sender, System.EventArgs e)
        {
            if (!updating)
                szenario.getRentenbedarf().setRentenbedarfInProzent((decimal)neRentenbedarfinProzent.Value);
            fillGUI();
        }

        private void neRentenbedarfInEuro_Validated(object sender, System.EventArgs e)
        {
            if (!updating)
                szenario.getRentenbedarf().setRentenbedarfHeuteProJahr(neRentenbedarfInEuro.Value * getBerechnungsfaktor());
        }

        private void neInflation_Validated(object sender, System.EventArgs e)
        {
            decimal newValue = (decimal)neInflation.Value;
			szenario.getRentenbedarf().setInflation(newValue);
            fillGUI();
        }

        private void neDynamik_Validated(object sender, System.EventArgs e)
        {
            decimal tempEingabe = (decimal)neDynamik.Value;

            if (tempEingabe < 0)
                this.szenario.getVersorgungsluecke().setDynamisierung(0);
            else if (tempEingabe > 0.2m)
            {
                CustomMessageBox tempBox = new CustomMessageBox("Die Dynamisierung der Sparrate darf 20% nicht übersteigen.", "Hinweis");
                tempBox.ShowDialog();
                this.szenario.getVersorgungsluecke().setDynamisierung(0.2m);
            }
            else
                this.szenario.getVersorgungsluecke().setDynamisierung(tempEingabe);

            fillGUI();
        }

        private void rbklassisch_CheckedChanged(object sender, System.EventArgs e)
        {
            toggleKlassischFondsgebunden();
        }

        private void toggleKlassischFondsgebunden()
        {
          #region Imperative Version

            if (!updating)
            {
                if (this.rbfondsgebunden.Checked && !this.rbklassisch.Checked)
                {
                    this.szenario.getVersorgungsluecke().setProduktVariante(ProduktVariante.fondsgebunden);
                    szenario.getVersorgungsluecke().setAnlageform(Anlageform.fondsgebunden);
                }
                else if (!this.rbfondsgebunden.Checked && this.rbklassisch.Checked)
                {
                    this.szenario.getVersorgungsluecke().setProduktVariante(ProduktVariante.klassisch);
                    szenario.getVersorgungsluecke().setAnlageform(Anlageform.klassisch);
                }
                else
                {
                    // default: fondsgebunden verwenden falls beide checked oder beide ungecheckt
                    this.szenario.getVersorgungsluecke().setProduktVariante(ProduktVariante.fondsgebunden);
                    szenario.getVersorgungsluecke().setAnlageform(Anlageform.fondsgebunden);
                }
            }

            #endregion Imperative Version

        }

        //---------------------------------------------------------------------
        // Button-Models
        //---------------------------------------------------------------------

        private void btnInfoNoetigesKapital_Click(object sender, System.EventArgs e)
        {
            openInfoBox("InfoDeckungLuecke", "Deckung der Lücke", "Info Versorgungsbedarf");
        }



        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            
            // explizit den Rentenbeginn Focussieren
            this.ActiveControl = this.cbRentenbeginn;

            this.checkValidation();
        }



        private void btnGrenzsteuersatzImAlter_Click(object sender, EventArgs e)
        {
            Common_UI.ApplicationFrames.ErfassungGrenzsteuersatzImAlter erfassung = new Common_UI.ApplicationFrames.ErfassungGrenzsteuersatzImAlter();
            erfassung.ShowDialog(this);
            fillGUI();
        }

        private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating) return;
            {
                // reaktion auf aenderung im ersten Feature
                Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)cbRentenbeginn.Value);

                int tempAltesJahr = this.getAktJahr();
                this.setAktJahr(Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.Interessent).getYear());
                if ((Kunde.getInteressent().getPflichtversorgung() == Pflichtversorgung.mitPflichtversorgung) && (tempAltesJahr != this.getAktJahr()))
                {
                    if (this.getAktJahr() < Kunde.getGrunddatenOutputs().getRentenbeginnDatumFruehestGesetzlich(VIPA.Interessent).getYear())
                    {
                        CustomMessageBox tempBox = new CustomMessageBox("Der eingegebene Rentenbeginn liegt vor dem frühest möglichen Rentenbeginn der gesetzlichen Altersrente.", "Hinweis");
                        tempBox.ShowDialog(this);
                    }
                }

                if (Kunde.isVerheiratet()) 
                {
                  if (!Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert())
                  {
                    Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Interessent));
                  }
                }

            }

            this.fillGUI();
        }


        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                  components.Dispose();
                this.versorgungsAuswertungTabelle1.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Lebenserwartung
        /// </summary>
        private void btnLebenserwartung_Click(object sender, EventArgs e)
        {
            Common_UI.ApplicationFrames.ErfassungLebenserwartung tempFrm = new Common_UI.ApplicationFrames.ErfassungLebenserwartung(true);
            tempFrm.ShowDialog(); 
            fillGUI();

        }

        private void btnDetailInfoInflation_Click(object sender, EventArgs e)
        {
            Common_UI.ApplicationFrames.Zusatzinformationen.DetailInfoInflation tempFrm = new Common_UI.ApplicationFrames.Zusatzinformationen.DetailInfoInflation();
            tempFrm.ShowDialog();
        }

        private void infoRentenbedarf_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoRentenbedarf", "Rentenbedarf", "Info Rentenbedarf");
        }


        protected virtual void calcButtonBestehendeVersorgung_Click(object sender, EventArgs e)
        {
            Tool_UI.DRAMEVAN.ApplicationFrames.ErfassungBruttoVersorgung erfassungBruttoVersorgung = new Tool_UI.DRAMEVAN.ApplicationFrames.ErfassungBruttoVersorgung();
            erfassungBruttoVersorgung.ShowDialog(this);
            this.DataUpdated();
        }

        private void cbJahreszahl_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (!updating)
            {
                int tempAltesJahr = this.getAktJahr();
                this.setAktJahr((int)this.cbJahreszahl.Value);
                if ((Kunde.getInteressent().getPflichtversorgung() == Pflichtversorgung.mitPflichtversorgung) && (tempAltesJahr != this.getAktJahr()))
                {
                    if (this.getAktJahr() < Kunde.getGrunddatenOutputs().getRentenbeginnDatumFruehestGesetzlich(VIPA.Interessent).getYear())
                    {
                        CustomMessageBox tempBox = new CustomMessageBox("Der eingegebene Rentenbeginn liegt vor dem frühest möglichen Rentenbeginn der gesetzlichen Altersrente.", "Hinweis");
                        tempBox.ShowDialog(this);
                    }
                }
            }
            this.setVersorgung();
        }

        private void btnDetailNettoversorgung_Click(object sender, EventArgs e)
        {
            Tool_UI.DRAMEVAN.ApplicationFrames.DetailNettoVersorgung tempFrm = new Tool_UI.DRAMEVAN.ApplicationFrames.DetailNettoVersorgung();
            tempFrm.ShowDialog(this);
        }


        public override void checkValidation()
        {
            if (AppContextProvider.getApplicationContext() == null )
               return;

            if (validateControl().IsValid())
            {
                if (!isCancelFillGui())
                    this.doValidIndexChanged(this.ermittleMaxValidNavigationIndex(this.NavigationsEintrag.getIndexNext()), new Common_UI.ApplicationImplementation.Base.ValidationErgebnis());
            }
            else
            {
                this.doValidIndexChanged(this.NavigationsEintrag.getIndex(), new Common_UI.ApplicationImplementation.Base.ValidationErgebnis());
            }
            
        }

        private void rdbRentenbedarfInProzent_CheckedChanged(object sender, EventArgs e)
        {
            if (!updating)
                szenario.getRentenbedarf().setIstRentenbedarfInProzent(rdbRentenbedarfInProzent.Checked);
            fillGUI();
        }

        private void chkPartnerRentenbeginnAbweichend_CheckedChanged(object sender, EventArgs e)
        {
          Kunde.getEhegatte().getGrunddaten().setRentenbeginnGeaendert(chkPartnerRentenbeginnAbweichend.Checked);
          if (!chkPartnerRentenbeginnAbweichend.Checked)
          {
            if(Kunde.isVerheiratet())
            {
              if (!Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert())
              {
                Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Interessent));
              }
            }
          }
          fillGUI();
        }

        private void cbRentenbeginnPartner_ValueChanged(object sender, EventArgs e)
        {
          if (updating) return;
          Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter( (int) cbRentenbeginnPartner.Value);

          fillGUI();

        }

        protected virtual void setControlsLocation()
        {
          if(Kunde.isVerheiratet())
          {
            this.label4.Location = new Point(6,82);
            this.neNettoeinkommen.Location = new Point(280,82);

            this.rdbRentenbedarfInProzent.Location = new Point(8,111);
            this.infoRentenbedarf.Location = new Point(255,111);
            this.neRentenbedarfinProzent.Location = new Point(280,111);

            this.rdbRentenbedarfInEuro.Location = new Point(8,141);
            this.neRentenbedarfInEuro.Location = new Point(280,141);

            this.label1.Location = new Point(6,171);
            this.btnDetailInfoInflation.Location = new Point(255,170);
            this.neInflation.Location = new Point(280,171);

            this.label5.Location = new Point(6,201);
            this.neRentenbedarfRentenbeginn.Location = new Point(280,201);
          } else
          {
            this.label4.Location = new Point(6,58);
            this.neNettoeinkommen.Location = new Point(280,58);

            this.rdbRentenbedarfInProzent.Location = new Point(8,87);
            this.neRentenbedarfinProzent.Location = new Point(280,87);
            this.infoRentenbedarf.Location = new Point(255,87);

            this.rdbRentenbedarfInEuro.Location = new Point(8,117);
            this.neRentenbedarfInEuro.Location = new Point(280,117);

            this.label1.Location = new Point(6,147);
            this.btnDetailInfoInflation.Location = new Point(255,146);
            this.neInflation.Location = new Point(280,147);

            this.label5.Location = new Point(6,177);
            this.neRentenbedarfRentenbeginn.Location = new Point(280,177);
          }
        }

        #region InitializeComponent

        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.chartVersorgungsluecke = new Steema.TeeChart.TChart();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.lblGrundfreibetragRentenbeginn = new Infragistics.Win.Misc.UltraLabel();
            this.versorgungsAuswertungTabelle1 = new Tool_UI.DRAMEVAN.ApplicationControls.VersorgungsAuswertungTabelle();
            this.grpErmittlungRentenbedarf = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlRentenbeginnEhepartner = new System.Windows.Forms.Panel();
            this.chkPartnerRentenbeginnAbweichend = new System.Windows.Forms.CheckBox();
            this.cbRentenbeginnPartner = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.rdbRentenbedarfInEuro = new System.Windows.Forms.RadioButton();
            this.rdbRentenbedarfInProzent = new System.Windows.Forms.RadioButton();
            this.infoRentenbedarf = new Common_UI.ButtonControls.InfoButton();
            this.btnDetailInfoInflation = new Common_UI.ButtonControls.InfoButton();
            this.btnLebenserwartung = new Common_UI.ButtonControls.CalcButton();
            this.cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.neInflation = new Common_UI.Components.Input.PercentageInput();
            this.neRentenbedarfRentenbeginn = new Common_UI.Components.Input.CurrencyInput();
            this.neRentenbedarfInEuro = new Common_UI.Components.Input.CurrencyInput();
            this.neRentenbedarfinProzent = new Common_UI.Components.Input.PercentageInput();
            this.neNettoeinkommen = new Common_UI.Components.Input.CurrencyInput();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblRentenbeginn = new Infragistics.Win.Misc.UltraLabel();
            this.grpDeckungderVersorgungsluecke = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnGrenzsteuersatzImAlter = new Common_UI.ButtonControls.CalcButton();
            this.btnInfoNoetigesKapital = new Common_UI.ButtonControls.InfoButton();
            this.rbfondsgebunden = new System.Windows.Forms.RadioButton();
            this.rbklassisch = new System.Windows.Forms.RadioButton();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.neDynamik = new Common_UI.Components.Input.PercentageInput();
            this.lblDynamik = new Infragistics.Win.Misc.UltraLabel();
            this.neKapitalbedarf = new Common_UI.Components.Input.CurrencyInput();
            this.neNoetigeSparrate = new Common_UI.Components.Input.CurrencyInput();
            this.lblnoetigeSparrate = new Infragistics.Win.Misc.UltraLabel();
            this.lblKapitalbedarf = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.grpBestehendeVersorgung = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnDetailNettoversorgung = new Common_UI.ButtonControls.DetailButton();
            this.calcButtonBestehendeVersorgung = new Common_UI.ButtonControls.CalcButton();
            this.cbJahreszahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.naNettoversorgung = new Common_UI.Components.Input.CurrencyInput();
            this.naBruttoversorgung = new Common_UI.Components.Input.CurrencyInput();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpErmittlungRentenbedarf)).BeginInit();
            this.grpErmittlungRentenbedarf.SuspendLayout();
            this.pnlRentenbeginnEhepartner.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnPartner)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neInflation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfRentenbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfInEuro)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfinProzent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoeinkommen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpDeckungderVersorgungsluecke)).BeginInit();
            this.grpDeckungderVersorgungsluecke.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neDynamik)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKapitalbedarf)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNoetigeSparrate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpBestehendeVersorgung)).BeginInit();
            this.grpBestehendeVersorgung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbJahreszahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoversorgung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBruttoversorgung)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.chartVersorgungsluecke);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(787, 258);
            // 
            // chartVersorgungsluecke
            // 
            this.chartVersorgungsluecke.Aspect.ElevationFloat = 345;
            this.chartVersorgungsluecke.Aspect.RotationFloat = 345;
            this.chartVersorgungsluecke.Axes.Bottom.Automatic = true;
            this.chartVersorgungsluecke.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Bottom.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Bottom.Labels.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Bottom.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Depth.Automatic = true;
            this.chartVersorgungsluecke.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Depth.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Depth.Labels.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Depth.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.DepthTop.Automatic = true;
            this.chartVersorgungsluecke.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.DepthTop.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.DepthTop.Labels.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.DepthTop.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Left.AutomaticMaximum = false;
            this.chartVersorgungsluecke.Axes.Left.AutomaticMinimum = false;
            this.chartVersorgungsluecke.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Left.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Left.Labels.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Left.Maximum = 1737;
            this.chartVersorgungsluecke.Axes.Left.Minimum = 572;
            this.chartVersorgungsluecke.Axes.Left.MinimumOffset = 64;
            this.chartVersorgungsluecke.Axes.Left.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Right.Automatic = true;
            this.chartVersorgungsluecke.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Right.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Right.Labels.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Right.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Top.Automatic = true;
            this.chartVersorgungsluecke.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Top.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Top.Labels.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Top.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.BackColor = System.Drawing.Color.Transparent;
            this.chartVersorgungsluecke.Dock = System.Windows.Forms.DockStyle.Fill;
            this.chartVersorgungsluecke.Footer.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Header.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Header.Lines = new string[] {
        "TeeChart"};
            this.chartVersorgungsluecke.Legend.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Legend.Shadow.Visible = true;
            this.chartVersorgungsluecke.Legend.Title.Font.Bold = true;
            this.chartVersorgungsluecke.Legend.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Legend.Title.Pen.Visible = false;
            this.chartVersorgungsluecke.Location = new System.Drawing.Point(0, 0);
            this.chartVersorgungsluecke.Name = "chartVersorgungsluecke";
            this.chartVersorgungsluecke.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.chartVersorgungsluecke.Size = new System.Drawing.Size(787, 258);
            this.chartVersorgungsluecke.SubFooter.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.SubHeader.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.TabIndex = 5;
            this.chartVersorgungsluecke.TabStop = false;
            this.chartVersorgungsluecke.Walls.Back.AutoHide = false;
            this.chartVersorgungsluecke.Walls.Bottom.AutoHide = false;
            this.chartVersorgungsluecke.Walls.Left.AutoHide = false;
            this.chartVersorgungsluecke.Walls.Right.AutoHide = false;
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.lblGrundfreibetragRentenbeginn);
            this.ultraTabPageControl2.Controls.Add(this.versorgungsAuswertungTabelle1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(787, 258);
            // 
            // lblGrundfreibetragRentenbeginn
            // 
            this.lblGrundfreibetragRentenbeginn.Location = new System.Drawing.Point(6, 232);
            this.lblGrundfreibetragRentenbeginn.Name = "lblGrundfreibetragRentenbeginn";
            this.lblGrundfreibetragRentenbeginn.Size = new System.Drawing.Size(775, 22);
            this.lblGrundfreibetragRentenbeginn.TabIndex = 6;
            this.lblGrundfreibetragRentenbeginn.Text = "Steuerlicher Grundfreibetrag in der Rentenphase {0:C2} (Erhöhung bis Rentenbeginn " +
                "um jährliche Inflation)";
            // 
            // versorgungsAuswertungTabelle1
            // 
            this.versorgungsAuswertungTabelle1.BackColor = System.Drawing.SystemColors.Control;
            this.versorgungsAuswertungTabelle1.Dock = System.Windows.Forms.DockStyle.Top;
            this.versorgungsAuswertungTabelle1.Location = new System.Drawing.Point(0, 0);
            this.versorgungsAuswertungTabelle1.Name = "versorgungsAuswertungTabelle1";
            this.versorgungsAuswertungTabelle1.Size = new System.Drawing.Size(787, 226);
            this.versorgungsAuswertungTabelle1.TabIndex = 0;
            this.versorgungsAuswertungTabelle1.TabStop = false;
            // 
            // grpErmittlungRentenbedarf
            // 
            this.grpErmittlungRentenbedarf.Controls.Add(this.pnlRentenbeginnEhepartner);
            this.grpErmittlungRentenbedarf.Controls.Add(this.rdbRentenbedarfInEuro);
            this.grpErmittlungRentenbedarf.Controls.Add(this.rdbRentenbedarfInProzent);
            this.grpErmittlungRentenbedarf.Controls.Add(this.infoRentenbedarf);
            this.grpErmittlungRentenbedarf.Controls.Add(this.btnDetailInfoInflation);
            this.grpErmittlungRentenbedarf.Controls.Add(this.btnLebenserwartung);
            this.grpErmittlungRentenbedarf.Controls.Add(this.cbRentenbeginn);
            this.grpErmittlungRentenbedarf.Controls.Add(this.neInflation);
            this.grpErmittlungRentenbedarf.Controls.Add(this.neRentenbedarfRentenbeginn);
            this.grpErmittlungRentenbedarf.Controls.Add(this.neRentenbedarfInEuro);
            this.grpErmittlungRentenbedarf.Controls.Add(this.neRentenbedarfinProzent);
            this.grpErmittlungRentenbedarf.Controls.Add(this.neNettoeinkommen);
            this.grpErmittlungRentenbedarf.Controls.Add(this.label5);
            this.grpErmittlungRentenbedarf.Controls.Add(this.label4);
            this.grpErmittlungRentenbedarf.Controls.Add(this.label1);
            this.grpErmittlungRentenbedarf.Controls.Add(this.lblRentenbeginn);
            this.grpErmittlungRentenbedarf.Location = new System.Drawing.Point(18, 13);
            this.grpErmittlungRentenbedarf.Name = "grpErmittlungRentenbedarf";
            this.grpErmittlungRentenbedarf.Size = new System.Drawing.Size(385, 246);
            this.grpErmittlungRentenbedarf.TabIndex = 1;
            this.grpErmittlungRentenbedarf.Text = "Ermittlung des Rentenbedarfs";
            // 
            // pnlRentenbeginnEhepartner
            // 
            this.pnlRentenbeginnEhepartner.Controls.Add(this.chkPartnerRentenbeginnAbweichend);
            this.pnlRentenbeginnEhepartner.Controls.Add(this.cbRentenbeginnPartner);
            this.pnlRentenbeginnEhepartner.Location = new System.Drawing.Point(6, 51);
            this.pnlRentenbeginnEhepartner.Name = "pnlRentenbeginnEhepartner";
            this.pnlRentenbeginnEhepartner.Size = new System.Drawing.Size(373, 27);
            this.pnlRentenbeginnEhepartner.TabIndex = 306;
            // 
            // chkPartnerRentenbeginnAbweichend
            // 
            this.chkPartnerRentenbeginnAbweichend.AutoSize = true;
            this.chkPartnerRentenbeginnAbweichend.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkPartnerRentenbeginnAbweichend.Location = new System.Drawing.Point(-1, 6);
            this.chkPartnerRentenbeginnAbweichend.Name = "chkPartnerRentenbeginnAbweichend";
            this.chkPartnerRentenbeginnAbweichend.Size = new System.Drawing.Size(197, 17);
            this.chkPartnerRentenbeginnAbweichend.TabIndex = 39;
            this.chkPartnerRentenbeginnAbweichend.Text = "Rentenbeginn Partner - abweichend";
            this.chkPartnerRentenbeginnAbweichend.UseVisualStyleBackColor = true;
            this.chkPartnerRentenbeginnAbweichend.CheckedChanged += new System.EventHandler(this.chkPartnerRentenbeginnAbweichend_CheckedChanged);
            // 
            // cbRentenbeginnPartner
            // 
            this.cbRentenbeginnPartner.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenbeginnPartner.Location = new System.Drawing.Point(274, 2);
            this.cbRentenbeginnPartner.Name = "cbRentenbeginnPartner";
            this.cbRentenbeginnPartner.Size = new System.Drawing.Size(51, 21);
            this.cbRentenbeginnPartner.TabIndex = 3;
            this.cbRentenbeginnPartner.ValueChanged += new System.EventHandler(this.cbRentenbeginnPartner_ValueChanged);
            // 
            // rdbRentenbedarfInEuro
            // 
            this.rdbRentenbedarfInEuro.Location = new System.Drawing.Point(8, 141);
            this.rdbRentenbedarfInEuro.Name = "rdbRentenbedarfInEuro";
            this.rdbRentenbedarfInEuro.Size = new System.Drawing.Size(208, 22);
            this.rdbRentenbedarfInEuro.TabIndex = 305;
            this.rdbRentenbedarfInEuro.Text = "davon Rentenbedarf in €";
            // 
            // rdbRentenbedarfInProzent
            // 
            this.rdbRentenbedarfInProzent.Location = new System.Drawing.Point(8, 111);
            this.rdbRentenbedarfInProzent.Name = "rdbRentenbedarfInProzent";
            this.rdbRentenbedarfInProzent.Size = new System.Drawing.Size(208, 22);
            this.rdbRentenbedarfInProzent.TabIndex = 304;
            this.rdbRentenbedarfInProzent.Text = "davon Rentenbedarf in %";
            this.rdbRentenbedarfInProzent.CheckedChanged += new System.EventHandler(this.rdbRentenbedarfInProzent_CheckedChanged);
            // 
            // infoRentenbedarf
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoRentenbedarf.Appearance = appearance1;
            this.infoRentenbedarf.BackColorInternal = System.Drawing.Color.Red;
            this.infoRentenbedarf.ForeColor = System.Drawing.Color.Red;
            this.infoRentenbedarf.Location = new System.Drawing.Point(255, 111);
            this.infoRentenbedarf.Name = "infoRentenbedarf";
            this.infoRentenbedarf.Size = new System.Drawing.Size(22, 22);
            this.infoRentenbedarf.TabIndex = 303;
            this.infoRentenbedarf.TabStop = false;
            this.infoRentenbedarf.Tag = "infoButton";
            this.infoRentenbedarf.Click += new System.EventHandler(this.infoRentenbedarf_Click);
            // 
            // btnDetailInfoInflation
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.btnDetailInfoInflation.Appearance = appearance2;
            this.btnDetailInfoInflation.BackColorInternal = System.Drawing.Color.Orange;
            this.btnDetailInfoInflation.ForeColor = System.Drawing.Color.Orange;
            this.btnDetailInfoInflation.Location = new System.Drawing.Point(255, 170);
            this.btnDetailInfoInflation.Name = "btnDetailInfoInflation";
            this.btnDetailInfoInflation.Size = new System.Drawing.Size(22, 22);
            this.btnDetailInfoInflation.TabIndex = 302;
            this.btnDetailInfoInflation.TabStop = false;
            this.btnDetailInfoInflation.Tag = "infoButton";
            this.btnDetailInfoInflation.Click += new System.EventHandler(this.btnDetailInfoInflation_Click);
            // 
            // btnLebenserwartung
            // 
            appearance3.BackColor = System.Drawing.Color.Blue;
            appearance3.ForeColor = System.Drawing.Color.Blue;
            this.btnLebenserwartung.Appearance = appearance3;
            this.btnLebenserwartung.BackColorInternal = System.Drawing.Color.Blue;
            this.btnLebenserwartung.ForeColor = System.Drawing.Color.Blue;
            this.btnLebenserwartung.Location = new System.Drawing.Point(255, 25);
            this.btnLebenserwartung.Name = "btnLebenserwartung";
            this.btnLebenserwartung.Size = new System.Drawing.Size(22, 22);
            this.btnLebenserwartung.TabIndex = 301;
            this.btnLebenserwartung.TabStop = false;
            this.btnLebenserwartung.Tag = "calcButton";
            this.btnLebenserwartung.Click += new System.EventHandler(this.btnLebenserwartung_Click);
            // 
            // cbRentenbeginn
            // 
            this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenbeginn.Location = new System.Drawing.Point(280, 25);
            this.cbRentenbeginn.Name = "cbRentenbeginn";
            this.cbRentenbeginn.Size = new System.Drawing.Size(51, 21);
            this.cbRentenbeginn.TabIndex = 2;
            this.cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
            // 
            // neInflation
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neInflation.Appearance = appearance4;
            this.neInflation.AutoSize = false;
            this.neInflation.DataFilter = percentageDataFilter1;
            this.neInflation.Location = new System.Drawing.Point(280, 171);
            this.neInflation.MaskInput = "nnn.nn\\%";
            this.neInflation.MaxValue = new decimal(new int[] {
            7,
            0,
            0,
            0});
            this.neInflation.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neInflation.Name = "neInflation";
            this.neInflation.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neInflation.PromptChar = ' ';
            this.neInflation.Size = new System.Drawing.Size(65, 22);
            this.neInflation.TabIndex = 5;
            this.neInflation.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neInflation.ValueChanged += new System.EventHandler(this.neInflation_Validated);
            this.neInflation.Validated += new System.EventHandler(this.neInflation_Validated);
            // 
            // neRentenbedarfRentenbeginn
            // 
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neRentenbedarfRentenbeginn.Appearance = appearance5;
            this.neRentenbedarfRentenbeginn.AutoSize = false;
            this.neRentenbedarfRentenbeginn.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neRentenbedarfRentenbeginn.Location = new System.Drawing.Point(280, 201);
            this.neRentenbedarfRentenbeginn.MaskInput = "{currency:-9.2}";
            this.neRentenbedarfRentenbeginn.Name = "neRentenbedarfRentenbeginn";
            this.neRentenbedarfRentenbeginn.PromptChar = ' ';
            this.neRentenbedarfRentenbeginn.ReadOnly = true;
            this.neRentenbedarfRentenbeginn.Size = new System.Drawing.Size(100, 22);
            this.neRentenbedarfRentenbeginn.TabIndex = 9;
            this.neRentenbedarfRentenbeginn.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRentenbedarfRentenbeginn.TabStop = false;
            // 
            // neRentenbedarfInEuro
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neRentenbedarfInEuro.Appearance = appearance6;
            this.neRentenbedarfInEuro.AutoSize = false;
            this.neRentenbedarfInEuro.Location = new System.Drawing.Point(280, 141);
            this.neRentenbedarfInEuro.Name = "neRentenbedarfInEuro";
            this.neRentenbedarfInEuro.PromptChar = ' ';
            this.neRentenbedarfInEuro.Size = new System.Drawing.Size(100, 22);
            this.neRentenbedarfInEuro.TabIndex = 4;
            this.neRentenbedarfInEuro.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRentenbedarfInEuro.Validated += new System.EventHandler(this.neRentenbedarfInEuro_Validated);
            // 
            // neRentenbedarfinProzent
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neRentenbedarfinProzent.Appearance = appearance7;
            this.neRentenbedarfinProzent.AutoSize = false;
            this.neRentenbedarfinProzent.DataFilter = percentageDataFilter2;
            this.neRentenbedarfinProzent.Location = new System.Drawing.Point(280, 111);
            this.neRentenbedarfinProzent.MaskInput = "nnn.nn\\%";
            this.neRentenbedarfinProzent.Name = "neRentenbedarfinProzent";
            this.neRentenbedarfinProzent.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRentenbedarfinProzent.PromptChar = ' ';
            this.neRentenbedarfinProzent.Size = new System.Drawing.Size(65, 22);
            this.neRentenbedarfinProzent.TabIndex = 3;
            this.neRentenbedarfinProzent.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRentenbedarfinProzent.Validated += new System.EventHandler(this.neRentenbedarfinProzent_Validated);
            // 
            // neNettoeinkommen
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neNettoeinkommen.Appearance = appearance8;
            this.neNettoeinkommen.AutoSize = false;
            this.neNettoeinkommen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoeinkommen.Location = new System.Drawing.Point(280, 82);
            this.neNettoeinkommen.MaskInput = "{currency:-9.2}";
            this.neNettoeinkommen.Name = "neNettoeinkommen";
            this.neNettoeinkommen.PromptChar = ' ';
            this.neNettoeinkommen.ReadOnly = true;
            this.neNettoeinkommen.Size = new System.Drawing.Size(100, 22);
            this.neNettoeinkommen.TabIndex = 6;
            this.neNettoeinkommen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoeinkommen.TabStop = false;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(6, 201);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(220, 22);
            this.label5.TabIndex = 5;
            this.label5.Text = "Rentenbedarf zu Rentenbeginn";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 82);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(220, 22);
            this.label4.TabIndex = 4;
            this.label4.Text = "heutiges Nettoeinkommen p.M.";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(6, 171);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(218, 22);
            this.label1.TabIndex = 1;
            this.label1.Text = "Inflation";
            // 
            // lblRentenbeginn
            // 
            this.lblRentenbeginn.Location = new System.Drawing.Point(6, 25);
            this.lblRentenbeginn.Name = "lblRentenbeginn";
            this.lblRentenbeginn.Size = new System.Drawing.Size(220, 23);
            this.lblRentenbeginn.TabIndex = 0;
            this.lblRentenbeginn.Text = "Rentenbeginn Interessent";
            // 
            // grpDeckungderVersorgungsluecke
            // 
            this.grpDeckungderVersorgungsluecke.Controls.Add(this.btnGrenzsteuersatzImAlter);
            this.grpDeckungderVersorgungsluecke.Controls.Add(this.btnInfoNoetigesKapital);
            this.grpDeckungderVersorgungsluecke.Controls.Add(this.rbfondsgebunden);
            this.grpDeckungderVersorgungsluecke.Controls.Add(this.rbklassisch);
            this.grpDeckungderVersorgungsluecke.Controls.Add(this.label9);
            this.grpDeckungderVersorgungsluecke.Controls.Add(this.neDynamik);
            this.grpDeckungderVersorgungsluecke.Controls.Add(this.lblDynamik);
            this.grpDeckungderVersorgungsluecke.Controls.Add(this.neKapitalbedarf);
            this.grpDeckungderVersorgungsluecke.Controls.Add(this.neNoetigeSparrate);
            this.grpDeckungderVersorgungsluecke.Controls.Add(this.lblnoetigeSparrate);
            this.grpDeckungderVersorgungsluecke.Controls.Add(this.lblKapitalbedarf);
            this.grpDeckungderVersorgungsluecke.Location = new System.Drawing.Point(416, 110);
            this.grpDeckungderVersorgungsluecke.Name = "grpDeckungderVersorgungsluecke";
            this.grpDeckungderVersorgungsluecke.Size = new System.Drawing.Size(389, 149);
            this.grpDeckungderVersorgungsluecke.TabIndex = 9;
            this.grpDeckungderVersorgungsluecke.Text = "Deckung der Lücke mit privater Rentenversicherung";
            // 
            // btnGrenzsteuersatzImAlter
            // 
            appearance9.BackColor = System.Drawing.Color.Blue;
            appearance9.ForeColor = System.Drawing.Color.Blue;
            this.btnGrenzsteuersatzImAlter.Appearance = appearance9;
            this.btnGrenzsteuersatzImAlter.BackColorInternal = System.Drawing.Color.Blue;
            this.btnGrenzsteuersatzImAlter.ForeColor = System.Drawing.Color.Blue;
            this.btnGrenzsteuersatzImAlter.Location = new System.Drawing.Point(145, 23);
            this.btnGrenzsteuersatzImAlter.Name = "btnGrenzsteuersatzImAlter";
            this.btnGrenzsteuersatzImAlter.Size = new System.Drawing.Size(22, 22);
            this.btnGrenzsteuersatzImAlter.TabIndex = 286;
            this.btnGrenzsteuersatzImAlter.TabStop = false;
            this.btnGrenzsteuersatzImAlter.Tag = "calcButton";
            this.btnGrenzsteuersatzImAlter.Click += new System.EventHandler(this.btnGrenzsteuersatzImAlter_Click);
            // 
            // btnInfoNoetigesKapital
            // 
            appearance10.BackColor = System.Drawing.Color.Red;
            appearance10.ForeColor = System.Drawing.Color.Red;
            this.btnInfoNoetigesKapital.Appearance = appearance10;
            this.btnInfoNoetigesKapital.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoNoetigesKapital.ForeColor = System.Drawing.Color.Red;
            this.btnInfoNoetigesKapital.Location = new System.Drawing.Point(169, 23);
            this.btnInfoNoetigesKapital.Name = "btnInfoNoetigesKapital";
            this.btnInfoNoetigesKapital.Size = new System.Drawing.Size(22, 22);
            this.btnInfoNoetigesKapital.TabIndex = 283;
            this.btnInfoNoetigesKapital.TabStop = false;
            this.btnInfoNoetigesKapital.Tag = "infoButton";
            this.btnInfoNoetigesKapital.Click += new System.EventHandler(this.btnInfoNoetigesKapital_Click);
            // 
            // rbfondsgebunden
            // 
            this.rbfondsgebunden.Location = new System.Drawing.Point(275, 113);
            this.rbfondsgebunden.Name = "rbfondsgebunden";
            this.rbfondsgebunden.Size = new System.Drawing.Size(112, 22);
            this.rbfondsgebunden.TabIndex = 16;
            this.rbfondsgebunden.Text = "fondsgebunden";
            // 
            // rbklassisch
            // 
            this.rbklassisch.Checked = true;
            this.rbklassisch.Location = new System.Drawing.Point(196, 113);
            this.rbklassisch.Name = "rbklassisch";
            this.rbklassisch.Size = new System.Drawing.Size(100, 22);
            this.rbklassisch.TabIndex = 15;
            this.rbklassisch.TabStop = true;
            this.rbklassisch.Text = "klassisch";
            this.rbklassisch.CheckedChanged += new System.EventHandler(this.rbklassisch_CheckedChanged);
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(12, 113);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(92, 22);
            this.label9.TabIndex = 14;
            this.label9.Text = "Produktvariante";
            // 
            // neDynamik
            // 
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neDynamik.Appearance = appearance11;
            this.neDynamik.AutoSize = false;
            this.neDynamik.DataFilter = percentageDataFilter3;
            this.neDynamik.Location = new System.Drawing.Point(196, 83);
            this.neDynamik.MaskInput = "nnn.nn\\%";
            this.neDynamik.Name = "neDynamik";
            this.neDynamik.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neDynamik.PromptChar = ' ';
            this.neDynamik.Size = new System.Drawing.Size(50, 22);
            this.neDynamik.TabIndex = 10;
            this.neDynamik.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neDynamik.Validated += new System.EventHandler(this.neDynamik_Validated);
            // 
            // lblDynamik
            // 
            this.lblDynamik.Location = new System.Drawing.Point(12, 83);
            this.lblDynamik.Name = "lblDynamik";
            this.lblDynamik.Size = new System.Drawing.Size(162, 22);
            this.lblDynamik.TabIndex = 12;
            this.lblDynamik.Text = "Dynamisierung der Sparrate";
            // 
            // neKapitalbedarf
            // 
            appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neKapitalbedarf.Appearance = appearance12;
            this.neKapitalbedarf.AutoSize = false;
            this.neKapitalbedarf.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neKapitalbedarf.Location = new System.Drawing.Point(196, 23);
            this.neKapitalbedarf.Name = "neKapitalbedarf";
            this.neKapitalbedarf.PromptChar = ' ';
            this.neKapitalbedarf.ReadOnly = true;
            this.neKapitalbedarf.Size = new System.Drawing.Size(100, 22);
            this.neKapitalbedarf.TabIndex = 8;
            this.neKapitalbedarf.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neKapitalbedarf.TabStop = false;
            // 
            // neNoetigeSparrate
            // 
            appearance13.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neNoetigeSparrate.Appearance = appearance13;
            this.neNoetigeSparrate.AutoSize = false;
            this.neNoetigeSparrate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNoetigeSparrate.Location = new System.Drawing.Point(196, 53);
            this.neNoetigeSparrate.Name = "neNoetigeSparrate";
            this.neNoetigeSparrate.PromptChar = ' ';
            this.neNoetigeSparrate.ReadOnly = true;
            this.neNoetigeSparrate.Size = new System.Drawing.Size(100, 22);
            this.neNoetigeSparrate.TabIndex = 9;
            this.neNoetigeSparrate.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNoetigeSparrate.TabStop = false;
            // 
            // lblnoetigeSparrate
            // 
            this.lblnoetigeSparrate.Location = new System.Drawing.Point(12, 53);
            this.lblnoetigeSparrate.Name = "lblnoetigeSparrate";
            this.lblnoetigeSparrate.Size = new System.Drawing.Size(157, 22);
            this.lblnoetigeSparrate.TabIndex = 7;
            this.lblnoetigeSparrate.Text = "nötige monatliche Sparrate";
            // 
            // lblKapitalbedarf
            // 
            this.lblKapitalbedarf.Location = new System.Drawing.Point(12, 23);
            this.lblKapitalbedarf.Name = "lblKapitalbedarf";
            this.lblKapitalbedarf.Size = new System.Drawing.Size(123, 22);
            this.lblKapitalbedarf.TabIndex = 6;
            this.lblKapitalbedarf.Text = "nötiger Kapitalbedarf";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(16, 265);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(791, 284);
            this.ultraTabControl1.TabIndex = 37;
            ultraTab3.Key = "uTabLuecke";
            ultraTab3.TabPage = this.ultraTabPageControl1;
            ultraTab3.Text = "Versorgungslücke pro Monat";
            ultraTab4.TabPage = this.ultraTabPageControl2;
            ultraTab4.Text = "Tabellen";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab3,
            ultraTab4});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(787, 258);
            // 
            // grpBestehendeVersorgung
            // 
            this.grpBestehendeVersorgung.Controls.Add(this.btnDetailNettoversorgung);
            this.grpBestehendeVersorgung.Controls.Add(this.calcButtonBestehendeVersorgung);
            this.grpBestehendeVersorgung.Controls.Add(this.cbJahreszahl);
            this.grpBestehendeVersorgung.Controls.Add(this.naNettoversorgung);
            this.grpBestehendeVersorgung.Controls.Add(this.naBruttoversorgung);
            this.grpBestehendeVersorgung.Controls.Add(this.label7);
            this.grpBestehendeVersorgung.Controls.Add(this.label6);
            this.grpBestehendeVersorgung.Location = new System.Drawing.Point(416, 13);
            this.grpBestehendeVersorgung.Name = "grpBestehendeVersorgung";
            this.grpBestehendeVersorgung.Size = new System.Drawing.Size(389, 89);
            this.grpBestehendeVersorgung.TabIndex = 38;
            this.grpBestehendeVersorgung.Text = "Bestehende Altersversorgung";
            // 
            // btnDetailNettoversorgung
            // 
            appearance14.BackColor = System.Drawing.Color.Green;
            appearance14.ForeColor = System.Drawing.Color.Green;
            this.btnDetailNettoversorgung.Appearance = appearance14;
            this.btnDetailNettoversorgung.BackColorInternal = System.Drawing.Color.Green;
            this.btnDetailNettoversorgung.ForeColor = System.Drawing.Color.Green;
            this.btnDetailNettoversorgung.Location = new System.Drawing.Point(169, 56);
            this.btnDetailNettoversorgung.Name = "btnDetailNettoversorgung";
            this.btnDetailNettoversorgung.Size = new System.Drawing.Size(22, 22);
            this.btnDetailNettoversorgung.TabIndex = 285;
            this.btnDetailNettoversorgung.TabStop = false;
            this.btnDetailNettoversorgung.Tag = "detailButton";
            this.btnDetailNettoversorgung.Click += new System.EventHandler(this.btnDetailNettoversorgung_Click);
            // 
            // calcButtonBestehendeVersorgung
            // 
            appearance15.BackColor = System.Drawing.Color.Blue;
            appearance15.ForeColor = System.Drawing.Color.Blue;
            this.calcButtonBestehendeVersorgung.Appearance = appearance15;
            this.calcButtonBestehendeVersorgung.BackColorInternal = System.Drawing.Color.Blue;
            this.calcButtonBestehendeVersorgung.ForeColor = System.Drawing.Color.Blue;
            this.calcButtonBestehendeVersorgung.Location = new System.Drawing.Point(169, 25);
            this.calcButtonBestehendeVersorgung.Name = "calcButtonBestehendeVersorgung";
            this.calcButtonBestehendeVersorgung.Size = new System.Drawing.Size(22, 22);
            this.calcButtonBestehendeVersorgung.TabIndex = 284;
            this.calcButtonBestehendeVersorgung.TabStop = false;
            this.calcButtonBestehendeVersorgung.Tag = "calcButton";
            this.calcButtonBestehendeVersorgung.Click += new System.EventHandler(this.calcButtonBestehendeVersorgung_Click);
            // 
            // cbJahreszahl
            // 
            this.cbJahreszahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbJahreszahl.Location = new System.Drawing.Point(306, 25);
            this.cbJahreszahl.Name = "cbJahreszahl";
            this.cbJahreszahl.Size = new System.Drawing.Size(77, 21);
            this.cbJahreszahl.TabIndex = 9;
            this.cbJahreszahl.ValueChanged += new System.EventHandler(this.cbJahreszahl_SelectedIndexChanged);
            // 
            // naNettoversorgung
            // 
            appearance16.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance16.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naNettoversorgung.Appearance = appearance16;
            this.naNettoversorgung.AutoSize = false;
            this.naNettoversorgung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naNettoversorgung.Location = new System.Drawing.Point(196, 56);
            this.naNettoversorgung.MaskInput = "{currency:-9.2}";
            this.naNettoversorgung.Name = "naNettoversorgung";
            this.naNettoversorgung.PromptChar = ' ';
            this.naNettoversorgung.ReadOnly = true;
            this.naNettoversorgung.Size = new System.Drawing.Size(100, 22);
            this.naNettoversorgung.TabIndex = 8;
            this.naNettoversorgung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naNettoversorgung.TabStop = false;
            // 
            // naBruttoversorgung
            // 
            appearance17.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance17.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBruttoversorgung.Appearance = appearance17;
            this.naBruttoversorgung.AutoSize = false;
            this.naBruttoversorgung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBruttoversorgung.Location = new System.Drawing.Point(196, 25);
            this.naBruttoversorgung.MaskInput = "{currency:-9.2}";
            this.naBruttoversorgung.Name = "naBruttoversorgung";
            this.naBruttoversorgung.PromptChar = ' ';
            this.naBruttoversorgung.ReadOnly = true;
            this.naBruttoversorgung.Size = new System.Drawing.Size(100, 22);
            this.naBruttoversorgung.TabIndex = 7;
            this.naBruttoversorgung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBruttoversorgung.TabStop = false;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(7, 56);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(160, 23);
            this.label7.TabIndex = 2;
            this.label7.Text = "Nettoversorgung p.M.";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(7, 25);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(160, 23);
            this.label6.TabIndex = 1;
            this.label6.Text = "Bruttoversorgung p.M.";
            // 
            // Versorgungsbedarf
            // 
            this.Controls.Add(this.grpBestehendeVersorgung);
            this.Controls.Add(this.ultraTabControl1);
            this.Controls.Add(this.grpErmittlungRentenbedarf);
            this.Controls.Add(this.grpDeckungderVersorgungsluecke);
            this.Name = "Versorgungsbedarf";
            this.Size = new System.Drawing.Size(824, 561);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpErmittlungRentenbedarf)).EndInit();
            this.grpErmittlungRentenbedarf.ResumeLayout(false);
            this.grpErmittlungRentenbedarf.PerformLayout();
            this.pnlRentenbeginnEhepartner.ResumeLayout(false);
            this.pnlRentenbeginnEhepartner.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnPartner)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neInflation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfRentenbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfInEuro)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfinProzent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoeinkommen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpDeckungderVersorgungsluecke)).EndInit();
            this.grpDeckungderVersorgungsluecke.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neDynamik)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKapitalbedarf)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNoetigeSparrate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpBestehendeVersorgung)).EndInit();
            this.grpBestehendeVersorgung.ResumeLayout(false);
            this.grpBestehendeVersorgung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbJahreszahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoversorgung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBruttoversorgung)).EndInit();
            this.ResumeLayout(false);

        }
		#endregion
		#endregion



        protected CurrencyInput neNettoeinkommen;
        protected PercentageInput neInflation;
        protected CurrencyInput neRentenbedarfRentenbeginn;
        protected CurrencyInput neRentenbedarfInEuro;
        protected PercentageInput neRentenbedarfinProzent;
        protected InfoButton btnInfoNoetigesKapital;
        protected CalcButton btnGrenzsteuersatzImAlter;
        protected UltraGroupBox grpDeckungderVersorgungsluecke;
        protected UltraLabel label5;
        protected UltraLabel label4;
        protected UltraLabel label1;
        protected UltraLabel lblRentenbeginn;
        protected TChart chartVersorgungsluecke;
        protected CurrencyInput neKapitalbedarf;
        protected CurrencyInput neNoetigeSparrate;
        protected UltraLabel lblnoetigeSparrate;
        protected UltraLabel lblKapitalbedarf;
        protected System.Windows.Forms.RadioButton rbfondsgebunden;
        protected System.Windows.Forms.RadioButton rbklassisch;
        protected UltraLabel label9;
        protected PercentageInput neDynamik;
        protected UltraLabel lblDynamik;
        protected UltraGroupBox grpErmittlungRentenbedarf;
        public UltraComboEditor cbRentenbeginn;
        protected CalcButton btnLebenserwartung;
        public VersorgungsAuswertungTabelle versorgungsAuswertungTabelle1;
        protected InfoButton btnDetailInfoInflation;
        protected InfoButton infoRentenbedarf;
        protected Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        protected Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        protected Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        protected CalcButton calcButtonBestehendeVersorgung;
        protected UltraComboEditor cbJahreszahl;
        protected CurrencyInput naNettoversorgung;
        protected CurrencyInput naBruttoversorgung;
        protected UltraLabel label7;
        protected UltraLabel label6;
        public Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        protected UltraGroupBox grpBestehendeVersorgung;
        protected DetailButton btnDetailNettoversorgung;
        protected System.Windows.Forms.RadioButton rdbRentenbedarfInEuro;
        protected System.Windows.Forms.RadioButton rdbRentenbedarfInProzent;
        protected UltraLabel lblGrundfreibetragRentenbeginn;
        private Panel pnlRentenbeginnEhepartner;
        public UltraComboEditor cbRentenbeginnPartner;
        protected CheckBox chkPartnerRentenbeginnAbweichend;



    }
}
