using Common_Base.Enums;
using Common_Base.Charting.ChartUtil;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_Base_Calc.Types.Finance;
using ZaldeNor.Steuer.Input.Kernparameter;
using Common_Core.Util;
using Common_Core.Model.Adapter.Steuer;
using ZaldeNor.Steuer.Input;

namespace Tool_UI.BRINONO.ApplicationControls
{
    // NOTE: For the artist formerly known as Matisse users: this code reformats and repositions
    //       controls automatically.  Changes may be lost, depending on what you do inside the
    //       Matisse GUI.   Matisse-generated code is clearly identified below by markers.
    //       If you would like to prevent Matisse from overwriting changes you make inside
    //       of these blocks move the changes out or the comments outside of the markers.
    //
    //       If you change any properties outside of Matisse then set the Form.Tag property to
    //       "ignore" to prevent further changes.

    /// <summary>
    /// Application control Versorgungssituation.  This is based on a Matisse markup file
    /// that contains all of the panel and component information.
    /// </summary>
    // Matisse Markup File "BRINONO/ApplicationControls/BRINONO_Versorgungssituation.Matisse"
    public partial class Versorgungssituation : Common_UI.ApplicationImplementation.Base.UIBasis
        {
        private string grundfreibetragVorlage;

        /// <summary>Initializes a new instance of the <code>Versorgungssituation</code> class.</summary>
        public Versorgungssituation()
            {
            this.InitializeComponent();
            // Without an application context, as in the designer, only the generated layout is
            // built; images, style and key handling are skipped.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
                return;

            //Image einbinden
            Infragistics.Win.AppearanceBase appearanceKapiVerrent1 = this.btnKapitalverrentung1.Appearance;
            Infragistics.Win.AppearanceBase appearanceKapiVerrent2 = this.btnKapitalverrentung2.Appearance;
            Infragistics.Win.AppearanceBase appearanceKapiVerrent3 = this.btnKapitalverrentung3.Appearance;
            System.Drawing.Image iKapitalverrentung = Common_Core.Util.ResourceHelper.getResourceImage("Kapitalverrentung.png");
            appearanceKapiVerrent3.Image = iKapitalverrentung;
            // All three buttons share one image instance, so it is loaded only once.
            appearanceKapiVerrent2.Image = appearanceKapiVerrent1.Image = iKapitalverrentung;
            this.setVisualStyle();
            registerKeyEventHandler(this);
            }

        /// <summary>
        /// Refreshes the displayed data first, so validation runs against what the screen now
        /// shows.
        /// </summary>
        public override void DataUpdated()
            {
            fillGUI();
            checkValidation();
            }

        public void fillGUI()
            {
            // Guards against re-entry: filling the layer controls or the table can raise events
            // that call back here, and without the flag the screen would refill itself
            // recursively.
            if (updating)
                {
                return;
                }
            updating = true;

            schichtenBasis1.setData(Kunde, VersorgungsSchicht.EIN, Common_Base.Enums.EnumHelper.getValuesSchicht1(),
                "1. Schicht", false, null);
            schichtenBasis2.setData(Kunde, VersorgungsSchicht.ZWEI, Common_Base.Enums.EnumHelper.getValuesSchicht2(),
                "2.Schicht", false, null);
            schichtenBasis3.setData(Kunde, VersorgungsSchicht.DREI, Common_Base.Enums.EnumHelper.getValuesSchicht3(),
                "3. Schicht", false, null);

            updateChart();

            versorgungsAuswertungTabelle1.fillTabelleMitComboBoxAuswahl();

            // The allowance is computed for the pension-start year, so the label shows the figure
            // in force when the pension begins, not the current one.
            KernparameterSTUtil kernparamRentenphase = new KernparameterSTUtil(Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP).getYear());
            // The designer text holds a {0:C2} placeholder that string.Format replaces; keeping
            // the first text as the template lets later refreshes format again instead of finding
            // no placeholder left.
            if (grundfreibetragVorlage == null)
                grundfreibetragVorlage = lblGrundfreibetragRentenbeginn.Text;
            lblGrundfreibetragRentenbeginn.Text = string.Format(grundfreibetragVorlage,
                kernparamRentenphase.getGrundfreibetrag((double)Kunde.getSzenario().getRentenbedarf().getInflation()));

            // Not reset in a finally block, so if any step above throws, updating stays true and
            // every later fillGUI call returns at once.
            updating = false;
            }
        public override Common_UI.ApplicationImplementation.Base.ValidationErgebnis validateControl()
            {
            return new Common_UI.ApplicationImplementation.Base.ValidationErgebnis();
            }

        private void btnKapitalverrentung_Click(object sender, EventArgs e)
            {
            Common_UI.ApplicationFrames.Kapitalverrentung kapVerrentung = new Common_UI.ApplicationFrames.Kapitalverrentung(Kunde);
            kapVerrentung.ShowDialog();
            // Set after the dialog closes, whatever the outcome, so the calculation parameters are
            // treated as changed before the screen is refilled.
            Kunde.getBerechnungsparameter().setDirty(true);
            fillGUI();
            }

        public void updateChart()
            {
            IListJN<BetragDatum> bruttoListe = new ListJN<BetragDatum>();
            IListJN<BetragDatum> steuerListe = new ListJN<BetragDatum>();
            BetragDatum tmp;
            IListJN<BetragDatum> abgabenListe = new ListJN<BetragDatum>();
            // One entry per year from pension start up to, but not including, the year of death;
            // if death falls in the pension-start year or earlier, all three lists stay empty.
            for (int jahr = Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP).getYear(); jahr < Kunde.getGrunddatenOutputs().getTodesDatum(VIPA.VP).getYear(); jahr++)
                {
                IInputSteuer inputSteuer = new InputSteuer(this.Kunde, jahr);
                SteuerService test = new SteuerService(inputSteuer);
                tmp = new BetragDatum(test.getOutput().getSteuerngesamt(), jahr);
                steuerListe.add(tmp);

                //Abgaben über "getSozialversicherungGesamt" berechnen
                decimal MieterabgabenLa = SozialversicherungsUtil.getSozialversicherungGesamt(this.Kunde, jahr);
                tmp = new BetragDatum(MieterabgabenLa, jahr);
                abgabenListe.add(tmp);

                // Nettoeinkommen aus getNettoEinkommen, das als Parameter Steuern UND Abgaben benoetigt
                tmp = new BetragDatum(Common_Core.Module.ModulEinkommen.getNettoEinkommen((this.Kunde), jahr, test.getOutput().getSteuerngesamt(), MieterabgabenLa * 12), jahr);
                bruttoListe.add(tmp);
                }

            chartVersorgungssituation.Chart = ChartFactory.createBarChartVersorgungssituation(bruttoListe, steuerListe, abgabenListe, true);
            chartVersorgungssituation.Refresh();
            }

        // 
        // Versorgungssituation
        private void Versorgungssituation_Load(object sender, EventArgs e)
            {
            this.ActiveControl = utabCtrlSchichten;
            }
        }
}
