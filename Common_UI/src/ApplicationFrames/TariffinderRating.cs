/*
 * Shows a dialog where the user sets four weighting factors and an investment strategy for one
 * pension type, then ranks tariffs with them and lists the results in grids. All state lives in
 * the customer scenario, and every handler writes its change there and then calls fillGUI. fillGUI
 * re-reads the weights, checks that they sum to exactly 1.0 and only then runs the tariff finder:
 * once for most types, and for Bav a second time with the flag set for the BoLz list. The updating
 * flag stops the control changes that fillGUI makes from re-entering the handlers. On close
 * without OK, only the strategy is restored; weight changes stay in the scenario and are reported
 * to the controller.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Tariffinder;
using Common_Core.Model.Adapter.Tariffinder.Input;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Application.Interfaces;
using Common_UI.Components.Grids;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTabControl;
using ZaldeNor.Tariffinder.Input;
using ZaldeNor.Tariffinder.Output;

namespace Common_UI.ApplicationFrames
{
   public class TariffinderRating : UIDetailmasken
   {
      /// <summary>
      /// Strategy read in the constructor, before the user can change anything; OnFormClosing
      /// writes it back unless the dialog ends with OK.
      /// </summary>
      private readonly Anlagestrategie oldAnlageStrategie;
      private readonly IController controller;
      private readonly Rententyp rententyp;
      /// <summary>
      /// Result of the last valid calculation; read by setGrid and flexTarifeListe_ClickCell, so it
      /// must stay in step with the rows shown in flexTarifeListe.
      /// </summary>
      private IOutputTarifFinder outputTarifFinder;
      /// <summary>
      /// Only assigned when rententyp is Bav and the weights sum to 1.0; the Bav-only branches read
      /// it on that assumption.
      /// </summary>
      private IOutputTarifFinder outputTarifFinderBOLZ;      
      /// <summary>
      /// True while fillGUI is writing to controls, so that the ValueChanged and CheckedChanged
      /// handlers this raises return without writing back or recursing.
      /// </summary>
      private bool updating = false;
      private System.ComponentModel.IContainer components;
      private UltraLabel label1;
      private UltraLabel label2;
      private UltraLabel label3;
      private UltraButton btnTarifauswahl;
      private UltraLabel label5;
      private UltraLabel label6;
      private UltraLabel label7;
      private UltraLabel label8;
      private UltraLabel label9;
      private RadioButton rdbKonservativ;
      private RadioButton rdbsicherheitorientiert;
      private RadioButton rdbertragsorientiert;
      private RadioButton rdbwachstumsorientiert;
      private RadioButton rdbchancenorientiert;
      private UltraLabel label10;
      private UltraPictureBox pictureBox1;
      private UltraLabel lblDatumDatenstand;
      private UltraLabel lblAnzahlTarife_BOLZ;
      private UltraLabel lblProdukte_BOLZ;
      private UltraLabel lblAnzahlTarife;
      private UltraLabel lblProdukte;
      private UltraButton btnTarifauswahlBOLZ;
      private Common_UI.ButtonControls.InfoButton infoProduktprioritaeten;
      private Common_UI.ButtonControls.InfoButton infoAnlagestrategie;
      private PercentageInput neGewichtungSicherheit;
      private PercentageInput neGewichtungTransparenz;
      private PercentageInput neGewichtungFlexibilitaet;
      private PercentageInput neGewichtungRendite;
      private UltraLabel label4;
      private UltraLabel label11;
      private UltraLabel label12;
      private UltraLabel label13;
      private UltraPanel panel1;
      private PercentageInput naSummeGewichtung;
      private UltraButton Reset;
      private UltraLabel label14;
      private UltraTabControl ultraTabControl1;
      private UltraTabSharedControlsPage ultraTabSharedControlsPage1;
      private UltraTabPageControl utabBzMl;
      private UltraTabPageControl utabBoLz;
      private MainGrid flexTarifeListe;
      private MainGrid flexTarifeListeBAV_BoLz;

      /// <summary>
      /// Reads the strategy after InitializeComponent, so oldAnlageStrategie holds the scenario
      /// value as it was when the dialog opened.
      /// </summary>
      public TariffinderRating(Rententyp rententyp1, IController controller1)
      {
         InitializeComponent();   

         registerKeyEventHandler(this);
         setVisualStyle();

         this.rententyp = rententyp1;
         this.controller = controller1;
         this.oldAnlageStrategie = Kunde.getSzenario().getAnlagewuensche().getAnlagestrategie();         
      }

      protected override void OnLoad( System.EventArgs e )
      {
         base.OnLoad( e );
         // The first fill happens on load rather than in the constructor; every later refresh goes
         // through the handlers.
         fillGUI();         
      }

      private void fillGUI()
      {
         // Guards against re-entry: setting Value and Checked below raises change events whose
         // handlers call back into fillGUI.
         if( updating )
         {
            return;
         }
         updating = true;

         naSummeGewichtung.Value = Kunde.getSzenario().getTariffinderTarife().getSummeGewichtung( rententyp );
         // Checking a radio button here raises CheckedChanged, but setAnlagestrategie returns
         // early because updating is already true.
         getAnlagestrategie();
         neGewichtungSicherheit.Value = (Kunde.getSzenario().getTariffinderTarife().getGewichtungsfaktorSicherheit(rententyp));
         neGewichtungRendite.Value = Kunde.getSzenario().getTariffinderTarife().getGewichtungsfaktorBruttorendite(rententyp);
         neGewichtungFlexibilitaet.Value = Kunde.getSzenario().getTariffinderTarife().getGewichtungsfaktorFlexibilitaet(rententyp);
         neGewichtungTransparenz.Value = Kunde.getSzenario().getTariffinderTarife().getGewichtungsfaktorTransparenz(rententyp);
         lblTitel.Text = string.Format( "{0}-Rating", getProduktBezeichung( rententyp ) );

         // Exact decimal comparison, so four factors of 0.25 pass while 0.4 + 0.3 + 0.2 + 0.05 =
         // 0.95 fails. On failure the inputs turn red and the results are hidden, and the old
         // finder output and grid rows are kept unchanged.
         if( Kunde.getSzenario().getTariffinderTarife().getSummeGewichtung( rententyp ) != 1.0m )
         {
            setFarbe( Color.Red );            
            label9.Visible = false;
            ultraTabControl1.Visible = false;
            lblDatumDatenstand.Visible = false;
         }
         else
         {
            setFarbe( Color.LightGreen );
            label9.Visible = true;
            ultraTabControl1.Visible = true;
            lblDatumDatenstand.Visible = true;

            // The third argument is false for the standard list; the Bav branch below repeats the
            // run with true for the BoLz list.
            IInputTarifFinder input = new InputTarifFinder( Kunde.getSzenario().getTariffinderTarife(), rententyp, false );
            TariffinderService tariffinderService = new TariffinderService(input);
            this.outputTarifFinder = tariffinderService.getOutputTarifFinder();

            int anzahlTarife = this.outputTarifFinder.getTarifListe().size();
            // Picks the wording by count: 0 gives the "no product" text, 1 the singular, and
            // anything larger puts the count into the plural text.
            switch( anzahlTarife )
            {
               case 0:
                  lblProdukte.Text = "Bei der angegebenen Konstellation ist kein Produkt vorhanden.";
                  break;
               case 1:
                  lblProdukte.Text = string.Format( "Das beste {0}-Produkt entsprechend Ihren Wünschen und Zielen.", getProduktBezeichung( rententyp ) );
                  break;
               default:
                  lblProdukte.Text = string.Format( "Die {0} besten {1}-Produkte entsprechend Ihren Wünschen und Zielen.", anzahlTarife, getProduktBezeichung( rententyp ) );
                  break;
            }

            // The total line appears only when the finder's maximum exceeds the configured tariff
            // count. For example, a maximum of 50 with 10 configured shows it, while 10 and 10
            // leaves the label empty.
            if( this.outputTarifFinder.getMaxAnzahlTarife() >= Kunde.getSzenario().getTariffinderTarife().getAnzahlTarife() + 1 )
            {
               lblAnzahlTarife.Text = string.Format( "Aus einer Auswahl von insgesamt {0} berücksichtigten {1}-Produkten.", this.outputTarifFinder.getMaxAnzahlTarife(), getProduktBezeichung( rententyp ) );
            }
            else
            {
               lblAnzahlTarife.Text = string.Empty;
            }

            // Bav is the only type with a second ranking; the text logic mirrors the standard
            // list.
            if ( this.rententyp == Rententyp.Bav )
            {
                IInputTarifFinder inputBOLZ = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), rententyp, true);
                TariffinderService tariffinderServiceBOLZ = new TariffinderService(inputBOLZ);
                this.outputTarifFinderBOLZ = tariffinderServiceBOLZ.getOutputTarifFinder();

                int anzahlTarifeBOLZ = this.outputTarifFinderBOLZ.getTarifListe().size();
                switch (anzahlTarifeBOLZ)
                {
                    case 0:
                        lblProdukte_BOLZ.Text = "Bei der angegebenen Konstellation ist kein Produkt vorhanden.";
                        break;
                    case 1:
                        lblProdukte_BOLZ.Text = string.Format("Das beste {0}-Produkt entsprechend Ihren Wünschen und Zielen.", getProduktBezeichung(rententyp));
                        break;
                    default:
                        lblProdukte_BOLZ.Text = string.Format("Die {0} besten {1}-Produkte entsprechend Ihren Wünschen und Zielen.", anzahlTarifeBOLZ, getProduktBezeichung(rententyp));
                        break;
                }

                if (this.outputTarifFinderBOLZ.getMaxAnzahlTarife() >= Kunde.getSzenario().getTariffinderTarife().getAnzahlTarife() + 1)
                {
                    lblAnzahlTarife_BOLZ.Text = string.Format("Aus einer Auswahl von insgesamt {0} berücksichtigten {1}-Produkten.", this.outputTarifFinderBOLZ.getMaxAnzahlTarife(), getProduktBezeichung(rententyp));
                }
                else
                {
                    lblAnzahlTarife_BOLZ.Text = string.Empty;
                }
            }
            lblDatumDatenstand.Text = string.Format( "Rating Datenstand vom {0}", Kunde.getSzenario().getTariffinderTarife().getStandRating( rententyp ).toString( "y" ) );
            // Bav tab rules: a tab with an empty list is hidden, and a non-empty BzMl tab is
            // selected. If both lists are empty, BzMl is shown anyway so its "no product" label
            // stays visible. Other types hide the BoLz tab and rename BzMl to the product title.
            if (this.rententyp == Rententyp.Bav)
            {
                if (this.outputTarifFinderBOLZ.getTarifListe().size() <= 0)
                {
                    this.ultraTabControl1.Tabs["utabBoLz"].Visible = false;
                }
                else
                {
                    this.ultraTabControl1.Tabs["utabBoLz"].Visible = true;
                }
                if (this.outputTarifFinder.getTarifListe().size() <= 0)
                {
                    this.ultraTabControl1.Tabs["utabBzMl"].Visible = false;
                }
                else
                {
                    this.ultraTabControl1.Tabs["utabBzMl"].Visible = true;
                    this.ultraTabControl1.Tabs["utabBzMl"].Selected = true;
                }
                if (this.outputTarifFinderBOLZ.getTarifListe().size() <= 0 && this.outputTarifFinder.getTarifListe().size() <= 0)
                {
                    this.ultraTabControl1.Tabs["utabBzMl"].Visible = true;
                    this.ultraTabControl1.Tabs["utabBzMl"].Selected = true;
                }
                this.ultraTabControl1.Tabs["utabBzMl"].Text = "Beitragszusage mit Mindestleistung (BzMl)";
            }
            else
            {
                this.ultraTabControl1.Tabs["utabBoLz"].Visible = false;
                this.ultraTabControl1.Tabs["utabBzMl"].Text = string.Format("{0}-Rating", getProduktBezeichung(rententyp));
            }
            // Called only in the valid branch, where outputTarifFinder, and for Bav also
            // outputTarifFinderBOLZ, were just recomputed.
            setGrid();
         }
         updating = false;
      }
      /// <summary>
      /// Builds one set of column descriptions and uses it for both grids. Each row is added in
      /// tariff-list order, which the click handlers rely on to map a row back to its Tarif.
      /// </summary>
      private void setGrid()
      {
         IListJN<GridColumnDescription> columnDesc = new ListJN<GridColumnDescription>();
         columnDesc.add(new GridColumnDescription("Rang", typeof(decimal), 43, string.Empty, true, GridColumnDescription.TextAlignment.CENTER));
         columnDesc.add(new GridColumnDescription("Anbieter", typeof(string), 201, string.Empty, true));
         columnDesc.add(new GridColumnDescription(getProduktBezeichung(this.rententyp), typeof(string), 261, string.Empty, true));
         // The click handlers match on the key "Bewertung", so renaming this column stops the
         // detail dialog from opening.
         columnDesc.add(new GridColumnDescription("Bewertung", typeof(decimal), 72, "N1", true, GridColumnDescription.TextAlignment.CENTER, "#FF0066CC", 5, "Bewertung"));

         IListJN<object[]> data = new ListJN<object[]>();
         foreach (Tarif tarif in this.outputTarifFinder.getTarifListe())
         {
            // Element order must match the order of columnDesc: rank, company, tariff name,
            // overall score.
            data.add(new object[] { tarif.getRang(), tarif.getUnternehmen(), tarif.getTarifBezeichnung(), tarif.getNoteGesamt() });
         }
         flexTarifeListe.setData(columnDesc, data);

         // Applied after setData, once the band and its "Bewertung" column exist.
         flexTarifeListe.DisplayLayout.Bands[0].Columns["Bewertung"].CellActivation = Activation.AllowEdit;
         flexTarifeListe.DisplayLayout.Override.CellDisplayStyle = CellDisplayStyle.Default;
         flexTarifeListe.DisplayLayout.Appearance.FontData.Name = "Microsoft Sans Serif";
         flexTarifeListe.DisplayLayout.Appearance.FontData.SizeInPoints = 8.25f;
         flexTarifeListe.DisplayLayout.Scrollbars = Scrollbars.Default;

         // The BoLz grid gets a fresh row list but reuses the same column descriptions.
         if (this.rententyp == Rententyp.Bav)
         {
             // für bOLZ Liste anlegen
             data = new ListJN<object[]>( );
             foreach(Tarif tarif in this.outputTarifFinderBOLZ.getTarifListe())
             {
                 data.add( new object[ ] { tarif.getRang( ), tarif.getUnternehmen( ), tarif.getTarifBezeichnung( ), tarif.NoteGesamt} );
             }
             this.flexTarifeListeBAV_BoLz.setData( columnDesc, data );
            
            flexTarifeListeBAV_BoLz.DisplayLayout.Override.CellDisplayStyle = CellDisplayStyle.Default;
            flexTarifeListeBAV_BoLz.DisplayLayout.Bands[0].Columns["Bewertung"].CellActivation = Activation.AllowEdit;
            flexTarifeListeBAV_BoLz.DisplayLayout.Appearance.FontData.Name = "Microsoft Sans Serif";
            flexTarifeListeBAV_BoLz.DisplayLayout.Appearance.FontData.SizeInPoints = 8.25f;
            flexTarifeListeBAV_BoLz.DisplayLayout.Scrollbars = Scrollbars.Default;
        }
      }

      /// <summary>
      /// Colors only the four editable weights, not the read-only sum field.
      /// </summary>
      private void setFarbe( Color color )
      {
         
         this.neGewichtungSicherheit.Appearance.BackColor = color;
         this.neGewichtungRendite.Appearance.BackColor = color;
         this.neGewichtungFlexibilitaet.Appearance.BackColor = color;
         this.neGewichtungTransparenz.Appearance.BackColor = color;         
      }

      /// <summary>
      /// Maps the pension type to the product word used in titles and labels; any other type yields
      /// an empty string, which makes the title just "-Rating".
      /// </summary>
      private string getProduktBezeichung(Rententyp rententyp1)
      {
         string name = string.Empty;
         switch( rententyp1 )
         {
            case Rententyp.Basis:
               name = "Basisrenten";
               break;
            case Rententyp.Riester:
               name = "Riester";
               break;
            case Rententyp.KLV:
               name = "Privatrenten";
               break;
            case Rententyp.Bav:            
               name = "bAV";
               break;
         }
         
         return name;
      }

      private void btnOk_Click( object sender, System.EventArgs e )
      {
         // DialogResult is set before Close so that OnFormClosing can tell OK apart from every
         // other way of closing.
         this.DialogResult = System.Windows.Forms.DialogResult.OK;
         Close();
      }

      private void btnAbbrechen_Click( object sender, System.EventArgs e )
      {
         this.DialogResult = System.Windows.Forms.DialogResult.Cancel;
         Close();
      }

      /// <summary>
      /// Uses the first checked button in declaration order and then refreshes, which redraws the
      /// scale image and reranks the tariffs. Unlike the weight handlers, it does not mark the
      /// controller as changed.
      /// </summary>
      private void setAnlagestrategie()
      {
         if( updating )
         {
            return;
         }
         if( this.rdbKonservativ.Checked == true )
         {
            Kunde.getSzenario().getAnlagewuensche().setAnlagestrategie( Anlagestrategie.KONSERVATIV );
         }
         else if( rdbsicherheitorientiert.Checked == true )
         {
            Kunde.getSzenario().getAnlagewuensche().setAnlagestrategie( Anlagestrategie.SICHERHEITSORIENTIERT );
         }
         else if( rdbertragsorientiert.Checked == true )
         {
            Kunde.getSzenario().getAnlagewuensche().setAnlagestrategie( Anlagestrategie.ERTRAGSORIENTIERT );
         }
         else if( rdbwachstumsorientiert.Checked == true )
         {
            Kunde.getSzenario().getAnlagewuensche().setAnlagestrategie( Anlagestrategie.WACHSTUMSORIENTIERT );
         }
         else if( rdbchancenorientiert.Checked == true )
         {
            Kunde.getSzenario().getAnlagewuensche().setAnlagestrategie( Anlagestrategie.CHANCENORIENTIERT );
         }
         this.fillGUI();
      }

      /// <summary>
      /// Mirrors the scenario strategy into the radio buttons and picks the scale image: the two
      /// safer strategies share the left image, ERTRAGSORIENTIERT gets the middle one, and the two
      /// riskier ones share the right. Any other value leaves the controls as they are.
      /// </summary>
      private void getAnlagestrategie()
      {
         switch( Kunde.getSzenario().getAnlagewuensche().getAnlagestrategie() )
         {
            case Anlagestrategie.KONSERVATIV:
               this.rdbKonservativ.Checked = true;
               this.pictureBox1.Image = ResourceHelper.getResourceImage( "Waage_links.png" );
               return;
            case Anlagestrategie.SICHERHEITSORIENTIERT:
               this.rdbsicherheitorientiert.Checked = true;
               this.pictureBox1.Image = ResourceHelper.getResourceImage( "Waage_links.png" );
               return;
            case Anlagestrategie.ERTRAGSORIENTIERT:
               this.rdbertragsorientiert.Checked = true;
               this.pictureBox1.Image = ResourceHelper.getResourceImage( "Waage.png" );
               return;
            case Anlagestrategie.WACHSTUMSORIENTIERT:
               this.rdbwachstumsorientiert.Checked = true;
               this.pictureBox1.Image = ResourceHelper.getResourceImage( "Waage_rechts.png" );
               return;
            case Anlagestrategie.CHANCENORIENTIERT:
               this.rdbchancenorientiert.Checked = true;
               this.pictureBox1.Image = ResourceHelper.getResourceImage( "Waage_rechts.png" );
               return;
         }
      }

      /// <summary>
      /// Shared by both tariff-selection buttons. Whatever the child dialog returns, the tariff
      /// data is marked dirty and everything is recalculated.
      /// </summary>
      private void btnTarifauswahl_Click( object sender, System.EventArgs e )
      {
         new TariffinderUnternehemnsAuswahl( false ).ShowDialog();
         Kunde.getSzenario().getTariffinderTarife().setDirty( true );
         this.fillGUI();
      }

      /// <summary>
      /// CheckedChanged fires for both the button losing and the button gaining the check; testing
      /// Checked means only the newly selected one writes the strategy.
      /// </summary>
      private void rdbKonservativ_CheckedChanged( object sender, System.EventArgs e )
      {
         if( this.rdbKonservativ.Checked == true )
         {
            setAnlagestrategie();
         }
      }

      private void rdbsicherheitorientiert_CheckedChanged( object sender, System.EventArgs e )
      {
         if( this.rdbsicherheitorientiert.Checked == true )
         {
            setAnlagestrategie();
         }
      }

      private void rdbertragsorientiert_CheckedChanged( object sender, System.EventArgs e )
      {
         if( this.rdbertragsorientiert.Checked == true )
         {
            setAnlagestrategie();
         }
      }

      private void rdbwachstumsorientiert_CheckedChanged( object sender, System.EventArgs e )
      {
         if( this.rdbwachstumsorientiert.Checked == true )
         {
            setAnlagestrategie();
         }
      }

      private void rdbchancenorientiert_CheckedChanged( object sender, System.EventArgs e )
      {
         if( this.rdbchancenorientiert.Checked == true )
         {
            setAnlagestrategie();
         }
      }

      /// <summary>
      /// The two grids are disposed explicitly in addition to the components container.
      /// </summary>
      protected override void Dispose( bool disposing ) 
      {
         if( disposing )
         {
            if( components != null )
            {
               components.Dispose();
            }
         }
         if( disposing )
         {
            this.flexTarifeListe.Dispose();
            this.flexTarifeListeBAV_BoLz.Dispose();
         }
         base.Dispose( disposing );
      }  

      private void infoProduktprioritaeten_Click( object sender, System.EventArgs e )
      {
         // Opens the shared info box with its key, title and caption.
         this.openInfoBox( "InfoTariffinderProduktprio", "Produktprioritäten", "Info" );
      }

      private void infoAnlagestrategie_Click( object sender, System.EventArgs e )
      {
         new InfoChancenRisiken().ShowDialog( this );
      }

      #region Component Designer generated code
      /// <summary>
      /// Erforderliche Methode für die Designerunterstützung.
      /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
      /// </summary>
      private void InitializeComponent()
      {
         this.components = new System.ComponentModel.Container();
         Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
         Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
         Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
         Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
         Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
         Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
         Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
         Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
         Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
         Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
         Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3 = new Common_UI.Components.Input.PercentageDataFilter();
         Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
         Common_UI.Components.Input.PercentageDataFilter percentageDataFilter4 = new Common_UI.Components.Input.PercentageDataFilter();
         Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
         Common_UI.Components.Input.PercentageDataFilter percentageDataFilter5 = new Common_UI.Components.Input.PercentageDataFilter();
         Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
         Infragistics.Win.UltraWinTabControl.UltraTab Utabtmp2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
         Infragistics.Win.UltraWinTabControl.UltraTab Utabtmp3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
         this.utabBzMl = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
         this.flexTarifeListe = new Common_UI.Components.Grids.MainGrid();
         this.lblProdukte = new Infragistics.Win.Misc.UltraLabel();
         this.lblAnzahlTarife = new Infragistics.Win.Misc.UltraLabel();
         this.btnTarifauswahl = new Infragistics.Win.Misc.UltraButton();
         this.utabBoLz = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
         this.flexTarifeListeBAV_BoLz = new Common_UI.Components.Grids.MainGrid();
         this.lblProdukte_BOLZ = new Infragistics.Win.Misc.UltraLabel();
         this.btnTarifauswahlBOLZ = new Infragistics.Win.Misc.UltraButton();
         this.lblAnzahlTarife_BOLZ = new Infragistics.Win.Misc.UltraLabel();
         this.label1 = new Infragistics.Win.Misc.UltraLabel();
         this.label2 = new Infragistics.Win.Misc.UltraLabel();
         this.label3 = new Infragistics.Win.Misc.UltraLabel();
         this.label5 = new Infragistics.Win.Misc.UltraLabel();
         this.label6 = new Infragistics.Win.Misc.UltraLabel();
         this.label7 = new Infragistics.Win.Misc.UltraLabel();
         this.label8 = new Infragistics.Win.Misc.UltraLabel();
         this.label9 = new Infragistics.Win.Misc.UltraLabel();
         this.rdbKonservativ = new System.Windows.Forms.RadioButton();
         this.rdbsicherheitorientiert = new System.Windows.Forms.RadioButton();
         this.rdbertragsorientiert = new System.Windows.Forms.RadioButton();
         this.rdbwachstumsorientiert = new System.Windows.Forms.RadioButton();
         this.rdbchancenorientiert = new System.Windows.Forms.RadioButton();
         this.label10 = new Infragistics.Win.Misc.UltraLabel();
         this.pictureBox1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
         this.lblDatumDatenstand = new Infragistics.Win.Misc.UltraLabel();
         this.infoProduktprioritaeten = new Common_UI.ButtonControls.InfoButton();
         this.infoAnlagestrategie = new Common_UI.ButtonControls.InfoButton();
         this.neGewichtungSicherheit = new Common_UI.Components.Input.PercentageInput();
         this.neGewichtungTransparenz = new Common_UI.Components.Input.PercentageInput();
         this.neGewichtungFlexibilitaet = new Common_UI.Components.Input.PercentageInput();
         this.neGewichtungRendite = new Common_UI.Components.Input.PercentageInput();
         this.label4 = new Infragistics.Win.Misc.UltraLabel();
         this.label11 = new Infragistics.Win.Misc.UltraLabel();
         this.label12 = new Infragistics.Win.Misc.UltraLabel();
         this.label13 = new Infragistics.Win.Misc.UltraLabel();
         this.panel1 = new Infragistics.Win.Misc.UltraPanel();
         this.naSummeGewichtung = new Common_UI.Components.Input.PercentageInput();
         this.Reset = new Infragistics.Win.Misc.UltraButton();
         this.label14 = new Infragistics.Win.Misc.UltraLabel();
         this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
         this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
         this.pnlHeader.ClientArea.SuspendLayout();
         this.pnlHeader.SuspendLayout();
         this.utabBzMl.SuspendLayout();
         ((System.ComponentModel.ISupportInitialize)(this.flexTarifeListe)).BeginInit();
         this.utabBoLz.SuspendLayout();
         ((System.ComponentModel.ISupportInitialize)(this.flexTarifeListeBAV_BoLz)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.neGewichtungSicherheit)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.neGewichtungTransparenz)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.neGewichtungFlexibilitaet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.neGewichtungRendite)).BeginInit();
         this.panel1.SuspendLayout();
         ((System.ComponentModel.ISupportInitialize)(this.naSummeGewichtung)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
         this.ultraTabControl1.SuspendLayout();
         this.SuspendLayout();
         // 
         // pnlHeader
         // 
         this.pnlHeader.Size = new System.Drawing.Size(994, 32);
         // 
         // pnlHeader.ClientArea
         // 
         // 
         // lblTitel
         // 
         this.lblTitel.Size = new System.Drawing.Size(37, 14);
         this.lblTitel.Text = "Rating";
         // 
         // btnAbbrechen
         // 
         this.btnAbbrechen.Location = new System.Drawing.Point(513, 672);
         this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
         // 
         // btnOk
         // 
         this.btnOk.Location = new System.Drawing.Point(387, 672);
         this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
         // 
         // utabBzMl
         // 
         this.utabBzMl.Controls.Add(this.flexTarifeListe);
         this.utabBzMl.Controls.Add(this.lblProdukte);
         this.utabBzMl.Controls.Add(this.lblAnzahlTarife);
         this.utabBzMl.Controls.Add(this.btnTarifauswahl);
         this.utabBzMl.Location = new System.Drawing.Point(1, 23);
         this.utabBzMl.Name = "utabBzMl";
         this.utabBzMl.Size = new System.Drawing.Size(860, 239);
         // 
         // flexTarifeListe
         // 
         appearance3.BackColor = System.Drawing.SystemColors.Window;
         appearance3.BorderColor = System.Drawing.SystemColors.InactiveCaption;
         appearance3.FontData.Name = "Microsoft Sans Serif";
         appearance3.FontData.SizeInPoints = 8.25F;
         this.flexTarifeListe.DisplayLayout.Appearance = appearance3;
         ultraGridBand1.Expandable = false;
         appearance1.BackColor = System.Drawing.Color.White;
         appearance1.FontData.Name = "Microsoft Sans Serif";
         appearance1.FontData.SizeInPoints = 8.25F;
         ultraGridBand1.Header.Appearance = appearance1;
         appearance2.BackColor = System.Drawing.Color.White;
         ultraGridBand1.Override.FixedRowAppearance = appearance2;
         this.flexTarifeListe.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
         this.flexTarifeListe.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
         this.flexTarifeListe.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
         this.flexTarifeListe.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
         appearance4.BackColor = System.Drawing.Color.White;
         this.flexTarifeListe.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
         appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder;
         appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark;
         appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
         appearance5.BorderColor = System.Drawing.SystemColors.Window;
         this.flexTarifeListe.DisplayLayout.GroupByBox.Appearance = appearance5;
         appearance6.ForeColor = System.Drawing.SystemColors.GrayText;
         this.flexTarifeListe.DisplayLayout.GroupByBox.BandLabelAppearance = appearance6;
         this.flexTarifeListe.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
         this.flexTarifeListe.DisplayLayout.GroupByBox.Hidden = true;
         appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight;
         appearance7.BackColor2 = System.Drawing.SystemColors.Control;
         appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical;
         appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
         this.flexTarifeListe.DisplayLayout.GroupByBox.PromptAppearance = appearance7;
         this.flexTarifeListe.DisplayLayout.MaxColScrollRegions = 1;
         this.flexTarifeListe.DisplayLayout.MaxRowScrollRegions = 1;
         appearance8.BackColor = System.Drawing.SystemColors.Window;
         appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
         this.flexTarifeListe.DisplayLayout.Override.ActiveCellAppearance = appearance8;
         appearance9.BackColor = System.Drawing.SystemColors.Window;
         appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
         this.flexTarifeListe.DisplayLayout.Override.ActiveRowAppearance = appearance9;
         this.flexTarifeListe.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
         this.flexTarifeListe.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
         this.flexTarifeListe.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
         this.flexTarifeListe.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
         this.flexTarifeListe.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
         this.flexTarifeListe.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
         this.flexTarifeListe.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
         this.flexTarifeListe.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
         this.flexTarifeListe.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
         this.flexTarifeListe.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
         this.flexTarifeListe.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
         appearance10.BackColor = System.Drawing.SystemColors.Window;
         this.flexTarifeListe.DisplayLayout.Override.CardAreaAppearance = appearance10;
         appearance11.BorderColor = System.Drawing.Color.Silver;
         appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
         this.flexTarifeListe.DisplayLayout.Override.CellAppearance = appearance11;
         this.flexTarifeListe.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
         this.flexTarifeListe.DisplayLayout.Override.CellPadding = 0;
         appearance12.BackColor = System.Drawing.Color.White;
         this.flexTarifeListe.DisplayLayout.Override.FixedHeaderAppearance = appearance12;
         appearance13.BackColor = System.Drawing.Color.White;
         this.flexTarifeListe.DisplayLayout.Override.FixedRowAppearance = appearance13;
         this.flexTarifeListe.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
         appearance14.BackColor = System.Drawing.SystemColors.Control;
         appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark;
         appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
         appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical;
         appearance14.BorderColor = System.Drawing.SystemColors.Window;
         this.flexTarifeListe.DisplayLayout.Override.GroupByRowAppearance = appearance14;
         appearance15.TextHAlignAsString = "Left";
         this.flexTarifeListe.DisplayLayout.Override.HeaderAppearance = appearance15;
         this.flexTarifeListe.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
         this.flexTarifeListe.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
         this.flexTarifeListe.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
         appearance16.BackColor = System.Drawing.SystemColors.Window;
         appearance16.BorderColor = System.Drawing.Color.Silver;
         this.flexTarifeListe.DisplayLayout.Override.RowAppearance = appearance16;
         this.flexTarifeListe.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
         this.flexTarifeListe.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
         this.flexTarifeListe.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
         this.flexTarifeListe.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
         this.flexTarifeListe.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
         appearance17.BackColor = System.Drawing.SystemColors.ControlLight;
         this.flexTarifeListe.DisplayLayout.Override.TemplateAddRowAppearance = appearance17;
         this.flexTarifeListe.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
         this.flexTarifeListe.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
         this.flexTarifeListe.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
         this.flexTarifeListe.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
         this.flexTarifeListe.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
         this.flexTarifeListe.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
         this.flexTarifeListe.Location = new System.Drawing.Point(0, 46);
         this.flexTarifeListe.Name = "flexTarifeListe";
         this.flexTarifeListe.ShowContextMenuExportToExcel = false;
         this.flexTarifeListe.ShowContextMenuExportToPdf = false;
         this.flexTarifeListe.Size = new System.Drawing.Size(581, 191);
         this.flexTarifeListe.TabIndex = 61;
         this.flexTarifeListe.Tag = "ignore";
         this.flexTarifeListe.Text = "mainGrid1";
         this.flexTarifeListe.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
         this.flexTarifeListe.UseOwnExport = false;
         this.flexTarifeListe.ClickCell += new Infragistics.Win.UltraWinGrid.ClickCellEventHandler(this.flexTarifeListe_ClickCell);
         // 
         // lblProdukte
         // 
         this.lblProdukte.Location = new System.Drawing.Point(0, 0);
         this.lblProdukte.Name = "lblProdukte";
         this.lblProdukte.Size = new System.Drawing.Size(550, 22);
         this.lblProdukte.TabIndex = 59;
         this.lblProdukte.Tag = "labelBold";
         this.lblProdukte.Text = "Die {0} besten {1}-Produkte entsprechend Ihren Wünschen und Zielen. ";
         // 
         // lblAnzahlTarife
         // 
         this.lblAnzahlTarife.Location = new System.Drawing.Point(0, 23);
         this.lblAnzahlTarife.Name = "lblAnzahlTarife";
         this.lblAnzahlTarife.Size = new System.Drawing.Size(547, 22);
         this.lblAnzahlTarife.TabIndex = 60;
         this.lblAnzahlTarife.Tag = "";
         this.lblAnzahlTarife.Text = "Aus einer Auswahl von insgesamt {0} berücksichtigten {1}-Produkten. ";
         // 
         // btnTarifauswahl
         // 
         this.btnTarifauswahl.BackColorInternal = System.Drawing.Color.White;
         this.btnTarifauswahl.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
         this.btnTarifauswahl.Location = new System.Drawing.Point(587, 209);
         this.btnTarifauswahl.Name = "btnTarifauswahl";
         this.btnTarifauswahl.Size = new System.Drawing.Size(125, 25);
         this.btnTarifauswahl.TabIndex = 10;
         this.btnTarifauswahl.Tag = "buttonDefault";
         this.btnTarifauswahl.Text = "Tarifauswahl";
         this.btnTarifauswahl.Click += new System.EventHandler(this.btnTarifauswahl_Click);
         // 
         // utabBoLz
         // 
         this.utabBoLz.Controls.Add(this.flexTarifeListeBAV_BoLz);
         this.utabBoLz.Controls.Add(this.lblProdukte_BOLZ);
         this.utabBoLz.Controls.Add(this.btnTarifauswahlBOLZ);
         this.utabBoLz.Controls.Add(this.lblAnzahlTarife_BOLZ);
         this.utabBoLz.Location = new System.Drawing.Point(-10000, -10000);
         this.utabBoLz.Name = "utabBoLz";
         this.utabBoLz.Size = new System.Drawing.Size(860, 239);
         // 
         // flexTarifeListeBAV_BoLz
         // 
         appearance18.BackColor = System.Drawing.SystemColors.Window;
         appearance18.BorderColor = System.Drawing.SystemColors.InactiveCaption;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Appearance = appearance18;
         ultraGridBand2.Expandable = false;
         appearance19.BackColor = System.Drawing.Color.White;
         ultraGridBand2.Header.Appearance = appearance19;
         appearance20.BackColor = System.Drawing.Color.White;
         ultraGridBand2.Override.FixedRowAppearance = appearance20;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
         this.flexTarifeListeBAV_BoLz.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
         appearance21.BackColor = System.Drawing.Color.White;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.EmptyRowSettings.CellAppearance = appearance21;
         appearance22.BackColor = System.Drawing.SystemColors.ActiveBorder;
         appearance22.BackColor2 = System.Drawing.SystemColors.ControlDark;
         appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
         appearance22.BorderColor = System.Drawing.SystemColors.Window;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.GroupByBox.Appearance = appearance22;
         appearance23.ForeColor = System.Drawing.SystemColors.GrayText;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.GroupByBox.BandLabelAppearance = appearance23;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.GroupByBox.Hidden = true;
         appearance24.BackColor = System.Drawing.SystemColors.ControlLightLight;
         appearance24.BackColor2 = System.Drawing.SystemColors.Control;
         appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical;
         appearance24.ForeColor = System.Drawing.SystemColors.GrayText;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.GroupByBox.PromptAppearance = appearance24;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.MaxColScrollRegions = 1;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.MaxRowScrollRegions = 1;
         appearance25.BackColor = System.Drawing.SystemColors.Window;
         appearance25.ForeColor = System.Drawing.SystemColors.ControlText;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.ActiveCellAppearance = appearance25;
         appearance26.BackColor = System.Drawing.SystemColors.Window;
         appearance26.ForeColor = System.Drawing.SystemColors.ControlText;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.ActiveRowAppearance = appearance26;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
         appearance27.BackColor = System.Drawing.SystemColors.Window;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.CardAreaAppearance = appearance27;
         appearance28.BorderColor = System.Drawing.Color.Silver;
         appearance28.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.CellAppearance = appearance28;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.CellPadding = 0;
         appearance29.BackColor = System.Drawing.Color.White;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.FixedHeaderAppearance = appearance29;
         appearance30.BackColor = System.Drawing.Color.White;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.FixedRowAppearance = appearance30;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
         appearance31.BackColor = System.Drawing.SystemColors.Control;
         appearance31.BackColor2 = System.Drawing.SystemColors.ControlDark;
         appearance31.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
         appearance31.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical;
         appearance31.BorderColor = System.Drawing.SystemColors.Window;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.GroupByRowAppearance = appearance31;
         appearance32.TextHAlignAsString = "Left";
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.HeaderAppearance = appearance32;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
         appearance33.BackColor = System.Drawing.SystemColors.Window;
         appearance33.BorderColor = System.Drawing.Color.Silver;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.RowAppearance = appearance33;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
         appearance34.BackColor = System.Drawing.SystemColors.ControlLight;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.TemplateAddRowAppearance = appearance34;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
         this.flexTarifeListeBAV_BoLz.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
         this.flexTarifeListeBAV_BoLz.Location = new System.Drawing.Point(0, 46);
         this.flexTarifeListeBAV_BoLz.Name = "flexTarifeListeBAV_BoLz";
         this.flexTarifeListeBAV_BoLz.ShowContextMenuExportToExcel = false;
         this.flexTarifeListeBAV_BoLz.ShowContextMenuExportToPdf = false;
         this.flexTarifeListeBAV_BoLz.Size = new System.Drawing.Size(581, 191);
         this.flexTarifeListeBAV_BoLz.TabIndex = 59;
         this.flexTarifeListeBAV_BoLz.Tag = "ignore";
         this.flexTarifeListeBAV_BoLz.Text = "mainGrid1";
         this.flexTarifeListeBAV_BoLz.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
         this.flexTarifeListeBAV_BoLz.UseOwnExport = false;
         this.flexTarifeListeBAV_BoLz.ClickCell += new Infragistics.Win.UltraWinGrid.ClickCellEventHandler(this.flexTarifeListeBAV_BoLz_ClickCell);
         // 
         // lblProdukte_BOLZ
         // 
         this.lblProdukte_BOLZ.Location = new System.Drawing.Point(0, 0);
         this.lblProdukte_BOLZ.Name = "lblProdukte_BOLZ";
         this.lblProdukte_BOLZ.Size = new System.Drawing.Size(550, 22);
         this.lblProdukte_BOLZ.TabIndex = 57;
         this.lblProdukte_BOLZ.Tag = "labelBold";
         this.lblProdukte_BOLZ.Text = "Die {0} besten {1}-Produkte entsprechend Ihren Wünschen und Zielen. ";
         // 
         // btnTarifauswahlBOLZ
         // 
         this.btnTarifauswahlBOLZ.BackColorInternal = System.Drawing.Color.White;
         this.btnTarifauswahlBOLZ.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
         this.btnTarifauswahlBOLZ.Location = new System.Drawing.Point(587, 209);
         this.btnTarifauswahlBOLZ.Name = "btnTarifauswahlBOLZ";
         this.btnTarifauswahlBOLZ.Size = new System.Drawing.Size(125, 25);
         this.btnTarifauswahlBOLZ.TabIndex = 10;
         this.btnTarifauswahlBOLZ.Tag = "buttonDefault";
         this.btnTarifauswahlBOLZ.Text = "Tarifauswahl";
         this.btnTarifauswahlBOLZ.Click += new System.EventHandler(this.btnTarifauswahl_Click);
         // 
         // lblAnzahlTarife_BOLZ
         // 
         this.lblAnzahlTarife_BOLZ.Location = new System.Drawing.Point(0, 23);
         this.lblAnzahlTarife_BOLZ.Name = "lblAnzahlTarife_BOLZ";
         this.lblAnzahlTarife_BOLZ.Size = new System.Drawing.Size(547, 22);
         this.lblAnzahlTarife_BOLZ.TabIndex = 58;
         this.lblAnzahlTarife_BOLZ.Tag = "";
         this.lblAnzahlTarife_BOLZ.Text = "Aus einer Auswahl von insgesamt {0} berücksichtigten {1}-Produkten. ";
         // 
         // label1
         // 
         this.label1.Location = new System.Drawing.Point(12, 41);
         this.label1.Name = "label1";
         this.label1.Size = new System.Drawing.Size(296, 22);
         this.label1.TabIndex = 32;
         this.label1.Tag = "big";
         this.label1.Text = "Ihre persönliche Gewichtung?";
         // 
         // label2
         // 
         this.label2.Location = new System.Drawing.Point(12, 67);
         this.label2.Name = "label2";
         this.label2.Size = new System.Drawing.Size(366, 22);
         this.label2.TabIndex = 33;
         this.label2.Text = "Legen Sie bitte hier Ihre persönliche Gewichtung fest:";
         // 
         // label3
         // 
         this.label3.Location = new System.Drawing.Point(13, 250);
         this.label3.Name = "label3";
         this.label3.Size = new System.Drawing.Size(256, 56);
         this.label3.TabIndex = 34;
         this.label3.Text = "Die Summe der vier Werte muss genau 100% ergeben. Wenn diese rot erscheinen, weic" +
             "ht die Summe von 100% ab.";
         // 
         // label5
         // 
         this.label5.Location = new System.Drawing.Point(482, 41);
         this.label5.Name = "label5";
         this.label5.Size = new System.Drawing.Size(380, 22);
         this.label5.TabIndex = 41;
         this.label5.Tag = "big";
         this.label5.Text = "Welcher Anlegertyp sind Sie?";
         // 
         // label6
         // 
         this.label6.Location = new System.Drawing.Point(482, 67);
         this.label6.Name = "label6";
         this.label6.Size = new System.Drawing.Size(296, 22);
         this.label6.TabIndex = 42;
         this.label6.Text = "Anlegertyp: Wie würden Sie sich einschätzen?";
         // 
         // label7
         // 
         this.label7.Location = new System.Drawing.Point(482, 93);
         this.label7.Name = "label7";
         this.label7.Size = new System.Drawing.Size(296, 22);
         this.label7.TabIndex = 43;
         this.label7.Text = "Legen Sie mehr Wert auf Sicherheit oder Rendite?";
         // 
         // label8
         // 
         this.label8.Location = new System.Drawing.Point(482, 119);
         this.label8.Name = "label8";
         this.label8.Size = new System.Drawing.Size(296, 22);
         this.label8.TabIndex = 44;
         this.label8.Text = "Ihre Anlagestrategie:";
         // 
         // label9
         // 
         this.label9.Location = new System.Drawing.Point(180, 348);
         this.label9.Name = "label9";
         this.label9.Size = new System.Drawing.Size(598, 22);
         this.label9.TabIndex = 45;
         this.label9.Tag = "big";
         this.label9.Text = "Ergebnis: Die besten Vorsorge-Produkte für Sie";
         // 
         // rdbKonservativ
         // 
         this.rdbKonservativ.Location = new System.Drawing.Point(483, 151);
         this.rdbKonservativ.Name = "rdbKonservativ";
         this.rdbKonservativ.Size = new System.Drawing.Size(189, 22);
         this.rdbKonservativ.TabIndex = 5;
         this.rdbKonservativ.TabStop = true;
         this.rdbKonservativ.Text = "konservativ";
         this.rdbKonservativ.CheckedChanged += new System.EventHandler(this.rdbKonservativ_CheckedChanged);
         // 
         // rdbsicherheitorientiert
         // 
         this.rdbsicherheitorientiert.Location = new System.Drawing.Point(483, 179);
         this.rdbsicherheitorientiert.Name = "rdbsicherheitorientiert";
         this.rdbsicherheitorientiert.Size = new System.Drawing.Size(189, 22);
         this.rdbsicherheitorientiert.TabIndex = 6;
         this.rdbsicherheitorientiert.TabStop = true;
         this.rdbsicherheitorientiert.Text = "sicherheitsorientiert";
         this.rdbsicherheitorientiert.CheckedChanged += new System.EventHandler(this.rdbsicherheitorientiert_CheckedChanged);
         // 
         // rdbertragsorientiert
         // 
         this.rdbertragsorientiert.Location = new System.Drawing.Point(483, 207);
         this.rdbertragsorientiert.Name = "rdbertragsorientiert";
         this.rdbertragsorientiert.Size = new System.Drawing.Size(189, 22);
         this.rdbertragsorientiert.TabIndex = 7;
         this.rdbertragsorientiert.TabStop = true;
         this.rdbertragsorientiert.Text = "ertragsorientiert";
         this.rdbertragsorientiert.CheckedChanged += new System.EventHandler(this.rdbertragsorientiert_CheckedChanged);
         // 
         // rdbwachstumsorientiert
         // 
         this.rdbwachstumsorientiert.Location = new System.Drawing.Point(483, 235);
         this.rdbwachstumsorientiert.Name = "rdbwachstumsorientiert";
         this.rdbwachstumsorientiert.Size = new System.Drawing.Size(189, 22);
         this.rdbwachstumsorientiert.TabIndex = 8;
         this.rdbwachstumsorientiert.TabStop = true;
         this.rdbwachstumsorientiert.Text = "wachstumsorientiert";
         this.rdbwachstumsorientiert.CheckedChanged += new System.EventHandler(this.rdbwachstumsorientiert_CheckedChanged);
         // 
         // rdbchancenorientiert
         // 
         this.rdbchancenorientiert.Location = new System.Drawing.Point(483, 263);
         this.rdbchancenorientiert.Name = "rdbchancenorientiert";
         this.rdbchancenorientiert.Size = new System.Drawing.Size(189, 22);
         this.rdbchancenorientiert.TabIndex = 9;
         this.rdbchancenorientiert.TabStop = true;
         this.rdbchancenorientiert.Text = "chancenorientiert";
         this.rdbchancenorientiert.CheckedChanged += new System.EventHandler(this.rdbchancenorientiert_CheckedChanged);
         // 
         // label10
         // 
         this.label10.Location = new System.Drawing.Point(482, 288);
         this.label10.Name = "label10";
         this.label10.Size = new System.Drawing.Size(477, 44);
         this.label10.TabIndex = 51;
         this.label10.Text = "Wählen Sie die Anlagestrategie Ihres Kunden aus. Klicken Sie auf die entsprechend" +
             "e Auswahlmöglichkeit.";
         // 
         // pictureBox1
         // 
         this.pictureBox1.BorderShadowColor = System.Drawing.Color.Empty;
         this.pictureBox1.Location = new System.Drawing.Point(642, 151);
         this.pictureBox1.Name = "pictureBox1";
         this.pictureBox1.Size = new System.Drawing.Size(164, 129);
         this.pictureBox1.TabIndex = 53;
         // 
         // lblDatumDatenstand
         // 
         this.lblDatumDatenstand.Location = new System.Drawing.Point(107, 642);
         this.lblDatumDatenstand.Name = "lblDatumDatenstand";
         this.lblDatumDatenstand.Size = new System.Drawing.Size(547, 22);
         this.lblDatumDatenstand.TabIndex = 54;
         this.lblDatumDatenstand.Text = "Rating Datenstand vom: {0}";
         // 
         // infoProduktprioritaeten
         // 
         appearance35.BackColor = System.Drawing.Color.Red;
         appearance35.ForeColor = System.Drawing.Color.Red;
         this.infoProduktprioritaeten.Appearance = appearance35;
         this.infoProduktprioritaeten.BackColorInternal = System.Drawing.Color.Red;
         this.infoProduktprioritaeten.ForeColor = System.Drawing.Color.Red;
         this.infoProduktprioritaeten.Location = new System.Drawing.Point(279, 258);
         this.infoProduktprioritaeten.Name = "infoProduktprioritaeten";
         this.infoProduktprioritaeten.Size = new System.Drawing.Size(167, 25);
         this.infoProduktprioritaeten.TabIndex = 58;
         this.infoProduktprioritaeten.TabStop = false;
         this.infoProduktprioritaeten.Tag = "infoButtonBig";
         this.infoProduktprioritaeten.Text = "Produktprioritäten";
         this.infoProduktprioritaeten.Click += new System.EventHandler(this.infoProduktprioritaeten_Click);
         // 
         // infoAnlagestrategie
         // 
         appearance36.BackColor = System.Drawing.Color.Red;
         appearance36.ForeColor = System.Drawing.Color.Red;
         this.infoAnlagestrategie.Appearance = appearance36;
         this.infoAnlagestrategie.BackColorInternal = System.Drawing.Color.Red;
         this.infoAnlagestrategie.ForeColor = System.Drawing.Color.Red;
         this.infoAnlagestrategie.Location = new System.Drawing.Point(822, 258);
         this.infoAnlagestrategie.Name = "infoAnlagestrategie";
         this.infoAnlagestrategie.Size = new System.Drawing.Size(137, 25);
         this.infoAnlagestrategie.TabIndex = 59;
         this.infoAnlagestrategie.TabStop = false;
         this.infoAnlagestrategie.Tag = "infoButtonBig";
         this.infoAnlagestrategie.Text = "Anlagestrategie";
         this.infoAnlagestrategie.Click += new System.EventHandler(this.infoAnlagestrategie_Click);
         // 
         // neGewichtungSicherheit
         // 
         appearance37.TextTrimming = Infragistics.Win.TextTrimming.None;
         this.neGewichtungSicherheit.Appearance = appearance37;
         this.neGewichtungSicherheit.AutoSize = false;
         this.neGewichtungSicherheit.DataFilter = percentageDataFilter1;
         this.neGewichtungSicherheit.Location = new System.Drawing.Point(201, 99);
         this.neGewichtungSicherheit.Margin = new System.Windows.Forms.Padding(0);
         this.neGewichtungSicherheit.MaskInput = "nnn\\%";
         this.neGewichtungSicherheit.MaxValue = 100;
         this.neGewichtungSicherheit.Name = "neGewichtungSicherheit";
         this.neGewichtungSicherheit.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
         this.neGewichtungSicherheit.PromptChar = ' ';
         this.neGewichtungSicherheit.Size = new System.Drawing.Size(68, 22);
         this.neGewichtungSicherheit.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
         this.neGewichtungSicherheit.SpinIncrement = new decimal(new int[] {
            5,
            0,
            0,
            0});
         this.neGewichtungSicherheit.TabIndex = 0;
         this.neGewichtungSicherheit.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
         this.neGewichtungSicherheit.ValueChanged += new System.EventHandler(this.neGewichtungSicherheit_ValueChanged);
         // 
         // neGewichtungTransparenz
         // 
         appearance38.TextTrimming = Infragistics.Win.TextTrimming.None;
         this.neGewichtungTransparenz.Appearance = appearance38;
         this.neGewichtungTransparenz.AutoSize = false;
         this.neGewichtungTransparenz.DataFilter = percentageDataFilter2;
         this.neGewichtungTransparenz.Location = new System.Drawing.Point(201, 183);
         this.neGewichtungTransparenz.Margin = new System.Windows.Forms.Padding(0);
         this.neGewichtungTransparenz.MaskInput = "nnn\\%";
         this.neGewichtungTransparenz.MaxValue = 100;
         this.neGewichtungTransparenz.Name = "neGewichtungTransparenz";
         this.neGewichtungTransparenz.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
         this.neGewichtungTransparenz.PromptChar = ' ';
         this.neGewichtungTransparenz.Size = new System.Drawing.Size(68, 22);
         this.neGewichtungTransparenz.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
         this.neGewichtungTransparenz.SpinIncrement = new decimal(new int[] {
            5,
            0,
            0,
            0});
         this.neGewichtungTransparenz.TabIndex = 3;
         this.neGewichtungTransparenz.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
         this.neGewichtungTransparenz.ValueChanged += new System.EventHandler(this.neGewichtungTransparenz_ValueChanged);
         // 
         // neGewichtungFlexibilitaet
         // 
         appearance39.TextTrimming = Infragistics.Win.TextTrimming.None;
         this.neGewichtungFlexibilitaet.Appearance = appearance39;
         this.neGewichtungFlexibilitaet.AutoSize = false;
         this.neGewichtungFlexibilitaet.DataFilter = percentageDataFilter3;
         this.neGewichtungFlexibilitaet.Location = new System.Drawing.Point(201, 155);
         this.neGewichtungFlexibilitaet.Margin = new System.Windows.Forms.Padding(0);
         this.neGewichtungFlexibilitaet.MaskInput = "nnn\\%";
         this.neGewichtungFlexibilitaet.MaxValue = 100;
         this.neGewichtungFlexibilitaet.Name = "neGewichtungFlexibilitaet";
         this.neGewichtungFlexibilitaet.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
         this.neGewichtungFlexibilitaet.PromptChar = ' ';
         this.neGewichtungFlexibilitaet.Size = new System.Drawing.Size(68, 22);
         this.neGewichtungFlexibilitaet.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
         this.neGewichtungFlexibilitaet.SpinIncrement = new decimal(new int[] {
            5,
            0,
            0,
            0});
         this.neGewichtungFlexibilitaet.TabIndex = 2;
         this.neGewichtungFlexibilitaet.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
         this.neGewichtungFlexibilitaet.ValueChanged += new System.EventHandler(this.neGewichtungFlexibilitaet_ValueChanged);
         // 
         // neGewichtungRendite
         // 
         appearance40.TextTrimming = Infragistics.Win.TextTrimming.None;
         this.neGewichtungRendite.Appearance = appearance40;
         this.neGewichtungRendite.AutoSize = false;
         this.neGewichtungRendite.DataFilter = percentageDataFilter4;
         this.neGewichtungRendite.Location = new System.Drawing.Point(201, 127);
         this.neGewichtungRendite.Margin = new System.Windows.Forms.Padding(0);
         this.neGewichtungRendite.MaskInput = "nnn\\%";
         this.neGewichtungRendite.MaxValue = 100;
         this.neGewichtungRendite.Name = "neGewichtungRendite";
         this.neGewichtungRendite.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
         this.neGewichtungRendite.PromptChar = ' ';
         this.neGewichtungRendite.Size = new System.Drawing.Size(68, 22);
         this.neGewichtungRendite.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
         this.neGewichtungRendite.SpinIncrement = new decimal(new int[] {
            5,
            0,
            0,
            0});
         this.neGewichtungRendite.TabIndex = 1;
         this.neGewichtungRendite.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
         this.neGewichtungRendite.ValueChanged += new System.EventHandler(this.neGewichtungRendite_ValueChanged);
         // 
         // label4
         // 
         this.label4.Location = new System.Drawing.Point(12, 99);
         this.label4.Name = "label4";
         this.label4.Size = new System.Drawing.Size(183, 22);
         this.label4.TabIndex = 64;
         this.label4.Text = "Unternehmenssicherheit";
         // 
         // label11
         // 
         this.label11.Location = new System.Drawing.Point(12, 127);
         this.label11.Name = "label11";
         this.label11.Size = new System.Drawing.Size(183, 22);
         this.label11.TabIndex = 65;
         this.label11.Text = "Rendite";
         // 
         // label12
         // 
         this.label12.Location = new System.Drawing.Point(12, 155);
         this.label12.Name = "label12";
         this.label12.Size = new System.Drawing.Size(183, 22);
         this.label12.TabIndex = 66;
         this.label12.Text = "Flexibilität";
         // 
         // label13
         // 
         this.label13.Location = new System.Drawing.Point(12, 183);
         this.label13.Name = "label13";
         this.label13.Size = new System.Drawing.Size(183, 22);
         this.label13.TabIndex = 67;
         this.label13.Text = "Transparenz";
         // 
         // panel1
         // 
         this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
         this.panel1.Location = new System.Drawing.Point(16, 209);
         this.panel1.Name = "panel1";
         this.panel1.Size = new System.Drawing.Size(253, 1);
         this.panel1.TabIndex = 68;
         // 
         // naSummeGewichtung
         // 
         appearance41.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
         appearance41.ForeColor = System.Drawing.SystemColors.ControlText;
         appearance41.TextTrimming = Infragistics.Win.TextTrimming.None;
         this.naSummeGewichtung.Appearance = appearance41;
         this.naSummeGewichtung.AutoSize = false;
         this.naSummeGewichtung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
         this.naSummeGewichtung.DataFilter = percentageDataFilter5;
         this.naSummeGewichtung.Location = new System.Drawing.Point(201, 216);
         this.naSummeGewichtung.Margin = new System.Windows.Forms.Padding(0);
         this.naSummeGewichtung.MaskInput = "nnn\\%";
         this.naSummeGewichtung.MaxValue = 100;
         this.naSummeGewichtung.Name = "naSummeGewichtung";
         this.naSummeGewichtung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
         this.naSummeGewichtung.PromptChar = ' ';
         this.naSummeGewichtung.ReadOnly = true;
         this.naSummeGewichtung.Size = new System.Drawing.Size(68, 22);
         this.naSummeGewichtung.TabIndex = 69;
         this.naSummeGewichtung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
         this.naSummeGewichtung.TabStop = false;
         // 
         // Reset
         // 
         appearance42.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
         this.Reset.Appearance = appearance42;
         this.Reset.BackColorInternal = System.Drawing.Color.White;
         this.Reset.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
         this.Reset.Location = new System.Drawing.Point(279, 216);
         this.Reset.Name = "Reset";
         this.Reset.Size = new System.Drawing.Size(167, 25);
         this.Reset.TabIndex = 72;
         this.Reset.TabStop = false;
         this.Reset.Tag = "buttonDefault";
         this.Reset.Text = "Gewichtung zurücksetzen";
         this.Reset.Click += new System.EventHandler(this.Reset_Click);
         // 
         // label14
         // 
         this.label14.Location = new System.Drawing.Point(12, 216);
         this.label14.Name = "label14";
         this.label14.Size = new System.Drawing.Size(183, 22);
         this.label14.TabIndex = 73;
         this.label14.Text = "Summe";
         // 
         // ultraTabControl1
         // 
         this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
         this.ultraTabControl1.Controls.Add(this.utabBzMl);
         this.ultraTabControl1.Controls.Add(this.utabBoLz);
         this.ultraTabControl1.Location = new System.Drawing.Point(106, 373);
         this.ultraTabControl1.Name = "ultraTabControl1";
         this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
         this.ultraTabControl1.Size = new System.Drawing.Size(864, 265);
         this.ultraTabControl1.TabIndex = 74;
         Utabtmp2.Key = "utabBzMl";
         Utabtmp2.TabPage = this.utabBzMl;
         Utabtmp2.Text = "Beitragszusage mit Mindestleistung (BzMl)";
         Utabtmp3.Key = "utabBoLz";
         Utabtmp3.TabPage = this.utabBoLz;
         Utabtmp3.Text = "Beitragsorientierte Leistungszusage (BoLz)";
         this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            Utabtmp2,
            Utabtmp3});
         // 
         // ultraTabSharedControlsPage1
         // 
         this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
         this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
         this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(860, 239);
         // 
         // TariffinderRating
         // 
         this.ClientSize = new System.Drawing.Size(994, 704);
         this.Controls.Add(this.ultraTabControl1);
         this.Controls.Add(this.label14);
         this.Controls.Add(this.Reset);
         this.Controls.Add(this.naSummeGewichtung);
         this.Controls.Add(this.panel1);
         this.Controls.Add(this.label13);
         this.Controls.Add(this.label12);
         this.Controls.Add(this.label11);
         this.Controls.Add(this.label4);
         this.Controls.Add(this.neGewichtungRendite);
         this.Controls.Add(this.neGewichtungFlexibilitaet);
         this.Controls.Add(this.neGewichtungTransparenz);
         this.Controls.Add(this.neGewichtungSicherheit);
         this.Controls.Add(this.infoAnlagestrategie);
         this.Controls.Add(this.infoProduktprioritaeten);
         this.Controls.Add(this.lblDatumDatenstand);
         this.Controls.Add(this.pictureBox1);
         this.Controls.Add(this.label10);
         this.Controls.Add(this.rdbchancenorientiert);
         this.Controls.Add(this.rdbwachstumsorientiert);
         this.Controls.Add(this.rdbertragsorientiert);
         this.Controls.Add(this.rdbsicherheitorientiert);
         this.Controls.Add(this.rdbKonservativ);
         this.Controls.Add(this.label9);
         this.Controls.Add(this.label8);
         this.Controls.Add(this.label7);
         this.Controls.Add(this.label6);
         this.Controls.Add(this.label5);
         this.Controls.Add(this.label3);
         this.Controls.Add(this.label2);
         this.Controls.Add(this.label1);
         this.Name = "TariffinderRating";
         this.Titel = "Rating";
         this.Controls.SetChildIndex(this.label1, 0);
         this.Controls.SetChildIndex(this.pnlHeader, 0);
         this.Controls.SetChildIndex(this.btnAbbrechen, 0);
         this.Controls.SetChildIndex(this.btnOk, 0);
         this.Controls.SetChildIndex(this.label2, 0);
         this.Controls.SetChildIndex(this.label3, 0);
         this.Controls.SetChildIndex(this.label5, 0);
         this.Controls.SetChildIndex(this.label6, 0);
         this.Controls.SetChildIndex(this.label7, 0);
         this.Controls.SetChildIndex(this.label8, 0);
         this.Controls.SetChildIndex(this.label9, 0);
         this.Controls.SetChildIndex(this.rdbKonservativ, 0);
         this.Controls.SetChildIndex(this.rdbsicherheitorientiert, 0);
         this.Controls.SetChildIndex(this.rdbertragsorientiert, 0);
         this.Controls.SetChildIndex(this.rdbwachstumsorientiert, 0);
         this.Controls.SetChildIndex(this.rdbchancenorientiert, 0);
         this.Controls.SetChildIndex(this.label10, 0);
         this.Controls.SetChildIndex(this.pictureBox1, 0);
         this.Controls.SetChildIndex(this.lblDatumDatenstand, 0);
         this.Controls.SetChildIndex(this.infoProduktprioritaeten, 0);
         this.Controls.SetChildIndex(this.infoAnlagestrategie, 0);
         this.Controls.SetChildIndex(this.neGewichtungSicherheit, 0);
         this.Controls.SetChildIndex(this.neGewichtungTransparenz, 0);
         this.Controls.SetChildIndex(this.neGewichtungFlexibilitaet, 0);
         this.Controls.SetChildIndex(this.neGewichtungRendite, 0);
         this.Controls.SetChildIndex(this.label4, 0);
         this.Controls.SetChildIndex(this.label11, 0);
         this.Controls.SetChildIndex(this.label12, 0);
         this.Controls.SetChildIndex(this.label13, 0);
         this.Controls.SetChildIndex(this.panel1, 0);
         this.Controls.SetChildIndex(this.naSummeGewichtung, 0);
         this.Controls.SetChildIndex(this.Reset, 0);
         this.Controls.SetChildIndex(this.label14, 0);
         this.Controls.SetChildIndex(this.ultraTabControl1, 0);
         this.pnlHeader.ClientArea.ResumeLayout(false);
         this.pnlHeader.ClientArea.PerformLayout();
         this.pnlHeader.ResumeLayout(false);
         this.utabBzMl.ResumeLayout(false);
         ((System.ComponentModel.ISupportInitialize)(this.flexTarifeListe)).EndInit();
         this.utabBoLz.ResumeLayout(false);
         ((System.ComponentModel.ISupportInitialize)(this.flexTarifeListeBAV_BoLz)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.neGewichtungSicherheit)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.neGewichtungTransparenz)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.neGewichtungFlexibilitaet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.neGewichtungRendite)).EndInit();
         this.panel1.ResumeLayout(false);
         ((System.ComponentModel.ISupportInitialize)(this.naSummeGewichtung)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
         this.ultraTabControl1.ResumeLayout(false);
         this.ResumeLayout(false);

      }
      #endregion

      /// <summary>
      /// Any close other than OK, including Cancel and the window's close box, puts back the
      /// strategy captured in the constructor. Weighting factors are not restored here.
      /// </summary>
      protected override void OnFormClosing(FormClosingEventArgs e)
      {
         if( this.DialogResult != System.Windows.Forms.DialogResult.OK )
         {
            Kunde.getSzenario().getAnlagewuensche().setAnlagestrategie( oldAnlageStrategie );
         }
         base.OnFormClosing( e );
      }

        /// <summary>
        /// The four weight handlers share one pattern: skip while fillGUI is writing, store the
        /// factor for this pension type, flag the controller, and refresh. The refresh recomputes
        /// the sum, the colors and, when the sum is 1.0, the ranking.
        /// </summary>
        private void neGewichtungSicherheit_ValueChanged(object sender, System.EventArgs e)
        {
            if (updating) { return; }
            Kunde.getSzenario().getTariffinderTarife().setGewichtungsfaktorSicherheit((decimal)this.neGewichtungSicherheit.Value, rententyp);
            this.controller.SetDataChanged(true);
            this.fillGUI();
        }

        private void neGewichtungRendite_ValueChanged(object sender, System.EventArgs e)
        {
            if (updating) { return; }
            Kunde.getSzenario().getTariffinderTarife().setGewichtungsfaktorBruttorendite((decimal)neGewichtungRendite.Value, rententyp);
            this.controller.SetDataChanged(true);
            this.fillGUI();
        }

        private void neGewichtungFlexibilitaet_ValueChanged(object sender, System.EventArgs e)
        {
            if (updating) { return; }
            Kunde.getSzenario().getTariffinderTarife().setGewichtungsfaktorFlexibilitaet((decimal)this.neGewichtungFlexibilitaet.Value, rententyp);
            this.controller.SetDataChanged(true);
            this.fillGUI();
        }

        private void neGewichtungTransparenz_ValueChanged(object sender, System.EventArgs e)
        {
            if (updating) { return; }
            Kunde.getSzenario().getTariffinderTarife().setGewichtungsfaktorTransparenz((decimal)this.neGewichtungTransparenz.Value, rententyp);
            this.controller.SetDataChanged(true);
            this.fillGUI();
        }

        /// <summary>
        /// No updating check is needed here because this runs only on a button click. The
        /// ValueChanged events raised while fillGUI writes the default values back are suppressed
        /// by the flag.
        /// </summary>
        private void Reset_Click(object sender, System.EventArgs e)
        {
            Kunde.getSzenario().getTariffinderTarife().setDefaultGewichtung(this.rententyp);

            this.controller.SetDataChanged(true);
            this.fillGUI();
        }

        private void flexTarifeListe_ClickCell(object sender, ClickCellEventArgs e)
        {
            // Clicks are ignored when no row is active.
            if (this.flexTarifeListe.ActiveRow == null) { return; }

            if (e.Cell.Column.Key.Equals("Bewertung"))
            {
                // ListIndex is used as a position in the same tariff list that setGrid filled row
                // by row, so the cell's row selects the matching Tarif.
                Tarif tarif = this.outputTarifFinder.getTarifListe().get(e.Cell.Row.ListIndex);
                new TariffinderDetail(tarif, this.getProduktBezeichung(rententyp), rententyp).ShowDialog();
            }

        }

        private void flexTarifeListeBAV_BoLz_ClickCell(object sender, ClickCellEventArgs e)
        {
            if (this.flexTarifeListeBAV_BoLz.ActiveRow == null) { return; }

            if (e.Cell.Column.Key.Equals("Bewertung"))
            {
                // Same lookup as above, but against the BoLz result that filled
                // flexTarifeListeBAV_BoLz.
                Tarif tarif = this.outputTarifFinderBOLZ.getTarifListe().get(e.Cell.Row.ListIndex);
                new TariffinderDetail(tarif, this.getProduktBezeichung(rententyp), rententyp).ShowDialog();
            }

        }
   }
}
