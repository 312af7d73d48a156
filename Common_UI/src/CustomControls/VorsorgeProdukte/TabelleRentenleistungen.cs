/*
 * Shows pension products as rows in a grid and opens edit, info and rating dialogs from clicks on
 * its cells. setData stores the product list, the ratio selection, the edit flag and the
 * controller, then calls fillGUI. fillGUI rebuilds the columns and rows through flexStyle, then
 * adds icons to the Info and Tariffinder cells through fillInfoImages.
 * flexRentenProdukte_ClickCell routes each click by column key. Edits made through a dialog or the
 * Umsetzung toggle mark the controller's data as changed and rerun fillGUI, so the grid is always
 * redrawn from the product objects themselves.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using EvraRia.Util;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Config;
using Common_Core.Util;
using Common_Core.UserConfig;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationFrames.Beitragserfassungen;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Util;
using ZaldeNor.Tariffinder.Input;
using ZaldeNor.Tariffinder.Output;
using Common_Core.Model.Adapter.Tariffinder;
using Common_Core.Model.Adapter.Tariffinder.Input;
using EvraRia.Collection;
using Common_UI.Util;
using Common_Base.Application;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Application.Interfaces;
using Common_UI.Components.Grids;

namespace Common_UI.CustomControls.VorsorgeProdukte
{
    public partial class TabelleRentenleistungen : UIBasisControl
    {
        /// <summary>
        /// Product objects shown as rows. The click handler maps a row's list index back into this
        /// list, so row order must follow list order. While it is null, fillGUI does nothing.
        /// </summary>
        private IListJN<VersorgungswegRente> rentenProdukte = null;

        /// <summary>
        /// Set to the first product the first time the grid is built and never reset afterwards.
        /// From then on, its insurance start date supplies the year in the contribution headers
        /// instead of the calculation date.
        /// </summary>
        protected VersorgungswegRente selectedRente = null;
        /// <summary>
        /// Picks which of the two ratio columns is visible: Rendite shows the after-tax return
        /// column and Wirkungsgrad shows the efficiency column. Any other value hides both.
        /// </summary>
        private Produktvergleichsauswahl produktauswahl;
        /// <summary>
        /// May be null. When set, it is told that data changed after every edit made from this
        /// grid, and it is passed to the rating dialog.
        /// </summary>
        private IController controller;

        /// <summary>
        /// Controls whether the Umsetzung column is shown and editable. When it is set, the product
        /// column is also made narrower.
        /// </summary>
        private bool allowEditingUmsetzung = true;

        /// <summary>
        /// Replaces all state at once and rebuilds immediately, so callers need no separate fillGUI
        /// call. Passing a null list leaves the grid as it was.
        /// </summary>
        public void setData(IListJN<VersorgungswegRente> rentenProdukte, Produktvergleichsauswahl produktAuswahl, 
            bool allowEditingUmsetzung, IController controller)
        {
            this.rentenProdukte = rentenProdukte;
            this.produktauswahl = produktAuswahl;
            this.allowEditingUmsetzung = allowEditingUmsetzung;
            this.controller = controller;
            fillGUI();
        }

        /// <summary>
        /// Only builds the designer layout; the grid stays empty until setData supplies products.
        /// </summary>
        public TabelleRentenleistungen()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Rebuilds all columns and rows from scratch each time. This is why the dialogs and the
        /// Umsetzung toggle simply call it again after changing a product.
        /// </summary>
        public override void fillGUI()
        {
            if (rentenProdukte == null)
            {
                return;
            }

            // On the very first build no product is selected yet, so the headers use the
            // application's calculation date. flexStyle then picks the first product, and later
            // builds use that product's start date.
            if (selectedRente == null)
            {
                flexStyle(AppContextProvider.getApplicationContext().getBerechnungsdatum());
            }
            else
            {
                flexStyle(selectedRente.getVersicherungsbeginnVI());
            }

            
            // Bilder für die Info-Spalte
            fillInfoImages();

            // beim VV Dialog Refresh notwendig, sonst wird Tabelle nicht richtig gezeichnet
            flexRentenProdukte.Refresh();
        }

        /// <summary>
        /// Builds the column descriptions and one value row per product, hands both to the grid,
        /// then sets header height, font and the edit mode of the Umsetzung column.
        /// </summary>
        private void flexStyle(DateTimeJN versicherungsbeginn)
        {
            // The product column's width takes up the space that optional columns free or need.
            // Example: with Umsetzung editable the width is 227 - 61 = 166; with Produktvariante
            // hidden it becomes 250; with the tariff finder active it ends at 190.
            int gesamtbreite = 227;

            if (allowEditingUmsetzung)
            {
                gesamtbreite = 227 - 61;
            }

            // The Produktvariante column shows only when the UI setting asks for it; otherwise its
            // width goes to the product column.
            bool produktvarianteSichtbar = false;
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowProduktvarianteInAuswahl())
            {
                produktvarianteSichtbar = true;
            }
            else
            {
                gesamtbreite = gesamtbreite + 84;
            }

            // The Tariffinder column needs both the application-wide feature and the user's own
            // setting to be switched on.
            bool isTariffinderSichtbar = false;
            if (ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder() && UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv())
            {
                isTariffinderSichtbar = true;
                gesamtbreite -= 60;
            }

            // Headers used when no customer is loaded; they carry no year.
            string einkommenNachSteuer = "Bruttorente\np.M. ";
            string einkommenNachSteuerImAlter = "Nettorente\np.M. ";

            // With a customer loaded, both pension headers show the year of the customer's pension
            // start date.
            if (Kunde != null)
            {
                einkommenNachSteuer = "Bruttorente\np.M. " + Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VOR).getYear();
                einkommenNachSteuerImAlter = "Nettorente\np.M. " + Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VOR).getYear();
            }

            // The column order here must match the value order in each row array below, because
            // the two are paired by position. The name strings "Umsetzung", "Bruttobeitrag",
            // "Nettobeitrag", "Info" and "Tariffinder" match the column keys that the click
            // handler and fillInfoImages look up.
            IListJN<GridColumnDescription> columnvalues = new ListJN< GridColumnDescription>();
            columnvalues.add(new GridColumnDescription("Rang", typeof(int), 35, "", true , GridColumnDescription.TextAlignment.CENTER));
            columnvalues.add(new GridColumnDescription("Vorsorgeprodukt", typeof(string), gesamtbreite, "", true, GridColumnDescription.TextAlignment.LEFT, "Vorsorgeprodukt", false, GridColumnDescription.TextAlignment.CENTER));
            columnvalues.add(new GridColumnDescription("Umsetzung", typeof(bool), 63, "", this.allowEditingUmsetzung,"Umsetzung", false ));
            columnvalues.add(new GridColumnDescription("Produktvariante", typeof(string), 88, "", produktvarianteSichtbar, GridColumnDescription.TextAlignment.LEFT, "Produktvariante", false , GridColumnDescription.TextAlignment.CENTER));
            // Both ratio columns use the standard two-decimal percent format "P2", and the money
            // columns use "C2". Only one ratio column is visible at a time.
            columnvalues.add(new GridColumnDescription("Rendite nach\nSteuer p.a.", typeof(decimal), 73, "P2", (produktauswahl == Produktvergleichsauswahl.Rendite) , null , false));
            columnvalues.add(new GridColumnDescription("Wirkungs-\ngrad", typeof(decimal), 70, "P2", (produktauswahl == Produktvergleichsauswahl.Wirkungsgrad), null, false));
            // The header text breaks over two lines: "Bruttobeitrag" on the first and "p.M. "
            // followed by the start-date year on the second. The two header lines set below make
            // room for this.
            columnvalues.add(new GridColumnDescription("Bruttobeitrag\np.M. " + versicherungsbeginn.getYear(), typeof(decimal), 76, "C2", true, "Bruttobeitrag", false));
            columnvalues.add(new GridColumnDescription("Nettobeitrag\np.M. " + versicherungsbeginn.getYear(), typeof(decimal), 76, "C2", true, "Nettobeitrag", false));
            columnvalues.add(new GridColumnDescription(einkommenNachSteuer, typeof(decimal), 71, "C2", true, null, false));
            columnvalues.add(new GridColumnDescription(einkommenNachSteuerImAlter, typeof(decimal), 71, "C2", true, null, false));
            columnvalues.add(new GridColumnDescription("Info", typeof(string), 25, "", true, "Info", false));
            columnvalues.add(new GridColumnDescription("Tariffinder", typeof(string), 57, "",isTariffinderSichtbar, "Tariffinder", false));

            IListJN<object[]> results = new ListJN<object[]>();
            // Adds one row per product in list order. The first product also becomes selectedRente
            // if none is selected yet.
            foreach (VersorgungswegRente rente in rentenProdukte)
            {
                if (selectedRente == null)
                {
                    selectedRente = rente;
                }
                results.add(new object[] { rente.getRang(), rente.getProdukt(), rente.isUmsetzung(), rente.getProduktVarianteText(), rente.getNettorendite(), rente.getWirkungsgrad(), 
                    rente.getBruttobeitrag(), rente.getNettobeitrag(), rente.getBruttorente(), rente.getNettorente(), rente.getInfo(), rente.getTariffinder()});
            }


            // The band and column settings below address the columns set up by this call, so they
            // must come after it.
            flexRentenProdukte.setData(columnvalues, results);            
           
            flexRentenProdukte.DisplayLayout.Bands[0].ColHeaderLines = 2;

            flexRentenProdukte.DisplayLayout.Appearance.FontData.Name = "Microsoft Sans Serif";
            flexRentenProdukte.DisplayLayout.Appearance.FontData.SizeInPoints = 8.25f;

            flexRentenProdukte.DisplayLayout.Override.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.Default;
            // The checkbox accepts edits only when allowEditingUmsetzung is set, which is the same
            // flag that decides the column's visibility above.
            if (this.allowEditingUmsetzung == true)
            {
                flexRentenProdukte.DisplayLayout.Bands[0].Columns["Umsetzung"].CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit;
            }
            else
            {
                flexRentenProdukte.DisplayLayout.Bands[0].Columns["Umsetzung"].CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
            }
        }

        /// <summary>
        /// Puts a centred icon into the Info and Tariffinder cells of every row. It must run after
        /// flexStyle because it walks the rows that the rebuild creates, and fillGUI calls it again
        /// after every rebuild.
        /// </summary>
        private void fillInfoImages()
        {
            for (int i = 0; i < flexRentenProdukte.Rows.Count; i++)
            {
                // The text colour is set to white so that the icon, not the cell text, is what
                // stands out.
                flexRentenProdukte.Rows[i].Cells["Info"].Appearance.ForeColor = Color.White;
                flexRentenProdukte.Rows[i].Cells["Info"].Appearance.Image = ResourceHelper.getResourceImage("Info_klein.png");
                flexRentenProdukte.Rows[i].Cells["Info"].Appearance.ImageHAlign = HAlign.Center;
                flexRentenProdukte.Rows[i].Cells["Info"].Appearance.ImageVAlign = VAlign.Middle;
                flexRentenProdukte.Rows[i].Cells["Info"].Appearance.ForegroundAlpha = Alpha.UseAlphaLevel;
              
                // The icon is applied even when the Tariffinder column is hidden.
                flexRentenProdukte.Rows[i].Cells["Tariffinder"].Appearance.ForeColor = Color.White;
                flexRentenProdukte.Rows[i].Cells["Tariffinder"].Appearance.Image = ResourceHelper.getResourceImage("Tariffinder_klein.png");
                flexRentenProdukte.Rows[i].Cells["Tariffinder"].Appearance.ForegroundAlpha = Alpha.UseAlphaLevel;
                flexRentenProdukte.Rows[i].Cells["Tariffinder"].Appearance.ImageHAlign = HAlign.Center;
                flexRentenProdukte.Rows[i].Cells["Tariffinder"].Appearance.ImageVAlign = VAlign.Middle;
                
            }


        }

        /// <summary>
        /// Handles clicks by column key. Product and contribution cells open the editing dialog for
        /// the product's type, Umsetzung toggles a flag, Info opens a help box, and Tariffinder
        /// opens a rating dialog or an error message.
        /// </summary>
        private void flexRentenProdukte_ClickCell(object sender, Infragistics.Win.UltraWinGrid.ClickCellEventArgs e)
        {
            // Looks up the product by the row's list index. This relies on the rows having been
            // added in the same order as rentenProdukte.
            VersorgungswegRente rente = rentenProdukte.get(e.Cell.Row.ListIndex);
            if (e.Cell.Column.Key.Equals("Bruttobeitrag") || e.Cell.Column.Key.Equals("Vorsorgeprodukt") || e.Cell.Column.Key.Equals("Nettobeitrag"))
            {
                // The type tests run from specific dialogs down to the private-pension dialog, so
                // any product type not listed here is edited as a private pension.
                if (rente is VersorgungsWegRiester)
                {
                    ErfassungRiester form = new ErfassungRiester((VersorgungsWegRiester)rente);
                    form.ShowDialog(this);
                }
                else if (rente is VersorgungsWegBetrieblicheAltersVorsorge || rente is VersorgungsWegBAVUnterstuetzungskasse
                    || rente is VersorgungsWegBAVPensionskasse || rente is VersorgungsWegBAVPensionsfonds
                    || rente is VersorgungsWegBAVDirektzusage)
                {
                    ErfassungBAV form = new ErfassungBAV(rente, true, true);
                    form.ShowDialog(this);
                }
                else if (rente is VersorgungsWegBasisrente)
                {
                    ErfassungBasisrente form = new ErfassungBasisrente(rente, true, true, true, true , true, true, "InfoKuerzungsbetrag");
                    form.ShowDialog(this);
                    
                }
                else
                {
                    ErfassungPrivateRente form = new ErfassungPrivateRente(rente, true, true, true);
                    form.ShowDialog(this);
                }
                // Runs whatever the dialog result was: the controller is marked changed and the
                // grid is rebuilt from the product objects.
                if (controller != null)
                {
                    controller.SetDataChanged(true);
                }
                fillGUI();
                
            }

            if (e.Cell.Column.Key.Equals("Umsetzung"))
            {
                // Flips the flag on the product itself; the checkbox shows the new state through
                // the rebuild that follows, not through the grid's own edit.
                rente.setUmsetzung(!rente.isUmsetzung());
                if (controller != null)
                {
                    controller.SetDataChanged(true);
                }
                fillGUI();
            }

            if (e.Cell.Column.Key.Equals("Info"))
            {
                // Each product type opens its own help text, titled with the product's name. Types
                // not listed here open nothing.
                switch (rente.getRententyp())
                {
                    case Rententyp.Basisrente:
                         openInfoBox("InfoVersorgungsWegRentenBasisrente",rente.getName() , "Info Renten");
                         break;
                    case Rententyp.PrivateRente:
                          openInfoBox("InfoVersorgungsWegRentenPrivateRente",rente.getName() , "Info Renten");
                         break;
                    case Rententyp.Riester:
                          openInfoBox("InfoVersorgungsWegRentenRiester",rente.getName() , "Info Renten");
                         break;
                    case Rententyp.Direktversicherung:
                          openInfoBox("InfoVersorgungsWegRentenDirektversicherung",rente.getName() , "Info Renten");
                         break;
                    case Rententyp.Pensionskasse:
                         openInfoBox("InfoVersorgungsWegRentenPensionskasse",rente.getName() , "Info Renten");
                         break;
                    case Rententyp.Pensionsfonds:
                         openInfoBox("InfoVersorgungsWegRentenPensionsfonds",rente.getName() , "Info Renten");
                         break;
                    case Rententyp.Unterstuetzungskasse:
                         openInfoBox("InfoVersorgungsWegRentenUnterstuetzungskasse", rente.getName(), "Info Renten");
                         break;
                    case Rententyp.Direktzusage:
                         openInfoBox("InfoVersorgungsWegRentenDirektzusage", rente.getName(), "Info Renten");
                         break;
                       
                }


            }

            if (e.Cell.Column.Key.Equals("Tariffinder"))
            {
               

                // Shared message for every case below in which no rated tariff is found.
                String fehlertext = String.Format("Zu dem von Ihnen ausgewählten Versorgungsweg {0} ist kein Rating vorhanden."  ,rente.getProdukt());
                switch (rente.getRententyp())
                {
                  
                    case Rententyp.Basisrente:
                        {
                            // The rating dialog opens only if the tariff search over the
                            // scenario's tariffs for this type finds at least one tariff;
                            // otherwise the message is shown. The next two cases follow the same
                            // pattern.
                            IInputTarifFinder input = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Rententyp.Basisrente, false);
                            TariffinderService service = new TariffinderService(input);
                            
                            if (service.getOutputTarifFinder().getMaxAnzahlTarife() > 0)
                            {
                                TariffinderRating form = new TariffinderRating(rente.getRententyp(), controller);
                                form.ShowDialog();
                            }
                            else
                            {
                                CustomMessageBox box = new CustomMessageBox(fehlertext, "Tariffinder");
                                box.ShowDialog();
                            }
                        }
                         break;
                    case Rententyp.PrivateRente:
                         {
                             IInputTarifFinder input = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Rententyp.PrivateRente, false);
                             TariffinderService service = new TariffinderService(input);
                                                          
                             if (service.getOutputTarifFinder().getMaxAnzahlTarife() > 0)
                             {
                                 TariffinderRating form = new TariffinderRating(rente.getRententyp(), controller);
                                 form.ShowDialog();
                             }
                             else
                             {
                                 CustomMessageBox box = new CustomMessageBox(fehlertext, "Tariffinder");
                                 box.ShowDialog();
                             }
                         }
                         break;
                    case Rententyp.Riester:
                         {
                             IInputTarifFinder input = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Rententyp.Riester, false);
                             TariffinderService service = new TariffinderService(input);

                             if (service.getOutputTarifFinder().getMaxAnzahlTarife() > 0)
                             {
                                 TariffinderRating form = new TariffinderRating(rente.getRententyp(), controller);
                                 form.ShowDialog();
                             }
                             else
                             {
                                 CustomMessageBox box = new CustomMessageBox(fehlertext, "Tariffinder");
                                 box.ShowDialog();
                             }
                         }
                         break;
                    case Rententyp.Direktversicherung:
                         {
                            // This type is searched twice, once with the last flag false and once
                            // with it true. The dialog opens if either search finds a tariff.
                            IInputTarifFinder inputF = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Rententyp.Direktversicherung, false);
                            TariffinderService serviceF = new TariffinderService(inputF);

                            IInputTarifFinder inputB = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Rententyp.Direktversicherung, true);
                            TariffinderService serviceB = new TariffinderService(inputB);

                            if (serviceF.getOutputTarifFinder().getMaxAnzahlTarife() > 0 || serviceB.getOutputTarifFinder().getMaxAnzahlTarife() > 0)
                            {
                                TariffinderRating form = new TariffinderRating(rente.getRententyp(), controller);
                                form.ShowDialog();
                            }
                            else
                            {
                                CustomMessageBox box = new CustomMessageBox(fehlertext, "Tariffinder");
                                box.ShowDialog();
                            }
                         }
                         break;
                    // For this case and the three after it no search is run; the message is always
                    // shown.
                    case Rententyp.Pensionskasse:
                         {
                              //Pensionskasse ist immer Firmenfinanziert und deshalb für den TFB nicht verwendbar.
                             CustomMessageBox box = new CustomMessageBox(fehlertext, "Tariffinder");
                             box.ShowDialog();
                         }
                         break;
                    case Rententyp.Pensionsfonds:
                         {
                             // Pensionsfonds ist immer Firmenfinanziert und deshalb für den TFB nicht verwendbar.
                             CustomMessageBox box = new CustomMessageBox(fehlertext, "Tariffinder");
                             box.ShowDialog();
                         }
                         break;
                    case Rententyp.Unterstuetzungskasse:
                         {
                               // Unterstuetzungskasse ist immer Firmenfinanziert und deshalb für den TFB nicht verwendbar.
                             CustomMessageBox box = new CustomMessageBox(fehlertext, "Tariffinder");
                             box.ShowDialog();
                         }
                         break;
                    case Rententyp.Direktzusage:
                         {
                             // Direktzusage ist immer Firmenfinanziert und deshalb für den TFB nicht verwendbar.
                             CustomMessageBox box = new CustomMessageBox(fehlertext, "Tariffinder");
                             box.ShowDialog();
                         }
                         break;


                }
                }
            }
        }
}
