/*
 * Shows the statutory pension of the person (VI) and, if married, the partner (PA) as monthly
 * amounts, and compares social insurance, tax and net pension before and after AltEinkG as figures
 * and a bar chart. The constructor wires the ChartFactory mouse events and calls fillGUI. fillGUI
 * rebuilds every value from Kunde through VorsorgeersparnisService. The calc buttons first make
 * sure a GesetzlicheRente entry exists, then open the modal ErfassungGRV dialog and call fillGUI
 * again. FormClosing removes the event handlers that the constructor added.
 */
using ZaldeNor.Vorsorgeersparnis.Input;
using Common_Base.Application;
using Common_Base.Charting.ChartUtil;
using System;
using System.Windows.Forms;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Infragistics.Win.Misc;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Steema.TeeChart;
using Steema.TeeChart.Styles;
using Common_UI.Components.Input;
using Common_Base_Calc.Types.Enums;


using Common_Core.Model.Adapter.Vorsorgeersparnis;
using Common_Core.Model.Adapter.Vorsorgeersparnis.Input;

namespace Common_UI.ApplicationFrames
{
    public partial class InfoGesetzlicheRente : UIDetailmasken
    {
        /// <summary>
        /// Returns early when there is no application context, so the designer can build the form
        /// without touching Kunde or subscribing to chart events.
        /// </summary>
        public InfoGesetzlicheRente()
        {
            InitializeComponent();
         
            //run in designer
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            //setzt Event-Handler für die Events RaiseMouseEnter und RaiseMouseLeave in der ChartAuswertung
            ChartFactory.RaiseMouseEnter += ChartFactory_RaiseMouseEnter;
            // These handlers are removed again in InfoGesetzlicheRente_FormClosing, so each
            // subscription added here needs a matching removal there.
            ChartFactory.RaiseMouseLeave += ChartFactory_RaiseMouseLeave;
            fillGUI();

            //Darstellung der UI-Controls anpassen
            setVisualStyle();
        }

        /// <summary>
        /// Runs from the constructor and after each capture dialog, so every control is overwritten
        /// on each call. Stored amounts are yearly and shown per month by dividing by 12; for
        /// example, 18000 a year shows as 1500.
        /// </summary>
        private void fillGUI()
        {
            // Reset first, so a person without a statutory pension shows 0 and not a value left
            // over from an earlier call.
            naGesetzlicheAltersrenteVI.Value = 0;

            if (Kunde.getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.VERSORGUNGSPERSON))
            {
                // Only the first statutory pension entry of the person is shown, converted from
                // the start-year gross amount.
                naGesetzlicheAltersrenteVI.Value = ((GesetzlicheRente)Kunde.getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GESETZLICHE_RENTE, VIPA.VERSORGUNGSPERSON).get(0)).getBruttorenteStartJahr() / 12;
            }

            var inputVorsorgeErsparnisDatenKunde = new InputVorsorgeersparnis(Kunde, VIPA.VERSORGUNGSPERSON);
            // Stays null for an unmarried customer and is handed to the service as null.
            IInputVorsorgeersparnis inputVorsorgeErsparnisDatenPartner = null;

            if (Kunde.isVerheiratet())
            {
                inputVorsorgeErsparnisDatenPartner = new InputVorsorgeersparnis(Kunde, VIPA.VERSORGUNGSPARTNER);
                // The partner panel is shown only for married customers, and its value is reset
                // and filled the same way as the person's.
                pnlPA.Visible = true;

                naGesetzlicheAltersrentePA.Value = 0;

                if (Kunde.getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.VERSORGUNGSPARTNER))
                {
                    naGesetzlicheAltersrentePA.Value = ((GesetzlicheRente)Kunde.getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GESETZLICHE_RENTE, VIPA.VERSORGUNGSPARTNER).get(0)).getBruttorenteStartJahr() / 12;
                }
            }
            else
            {
                pnlPA.Visible = false;
            }

            // A new service is built on every call, so its output always reflects the current
            // Kunde data, including changes made in ErfassungGRV.
            VorsorgeersparnisService vorsorgeErsparnisService = new VorsorgeersparnisService(inputVorsorgeErsparnisDatenKunde, inputVorsorgeErsparnisDatenPartner);

            // The "vor" and "nach" fields get the same pension figure, and the same KV/PV figure
            // below. Only the tax burden and the net pension differ between the two columns.
            naGesetzlicheAltersrenteVorAlteinKG.Value = vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getGesetzlicheAltersrente() / 12;
            naGesetzlicheAltersrenteNachAlteinKG.Value = vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getGesetzlicheAltersrente() / 12;

            naKVPVVorAlteinKG.Value = vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getSozialversicherungGesetzlicheAltersrente() / 12;
            naKVPVNachAlteinKG.Value = vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getSozialversicherungGesetzlicheAltersrente() / 12;

            naSteuerbelastungVorAltEinkG.Value = vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getSteuerBelastungGesetzlicheAltersrente_VorAltEinkG() / 12;
            naSteuerbelastungNachAltEinkG.Value = vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getSteuerBelastungGesetzlicheAltersrente_NachAltEinkG() / 12;

            naNettorenteVorAltEinkG.Value = vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getNettorenteGesetzlicheAltersrente_VorAltEinkG() / 12;
            naNettorenteNachAltEinkG.Value = vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getNettorenteGesetzlicheAltersrente_NachAltEinkG() / 12;

            // The chart gets the marriage flag and six monthly values: KV/PV, tax and net before
            // AltEinkG, then the same three after it.
            tChart1.Chart = ChartFactory.createBarChartBesteuerungGRV(
                Kunde.isVerheiratet(),
                vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getSozialversicherungGesetzlicheAltersrente() / 12,
                vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getSteuerBelastungGesetzlicheAltersrente_VorAltEinkG() / 12,
                vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getNettorenteGesetzlicheAltersrente_VorAltEinkG() / 12,
                vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getSozialversicherungGesetzlicheAltersrente() / 12,
                vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getSteuerBelastungGesetzlicheAltersrente_NachAltEinkG() / 12,
                vorsorgeErsparnisService.getOutputVorsorgeersparnis().getOutputDatenVorsorgeersparnisGesamt().getNettorenteGesetzlicheAltersrente_NachAltEinkG() / 12);
            // Forces a redraw, because the chart object was just replaced.
            tChart1.Refresh();
        }

        /// <summary>
        /// Guarded by IsDisposed, because the event can still arrive after the chart has been
        /// disposed.
        /// </summary>
        private void ChartFactory_RaiseMouseLeave(object sender, EventArgs e)
        {
            if (!tChart1.IsDisposed)
                toolTip1.Hide(tChart1);
        }

        /// <summary>
        /// Shows the value of the bar under the mouse as a tooltip. Any tooltip still open is
        /// hidden first.
        /// </summary>
        private void ChartFactory_RaiseMouseEnter(object sender, EventArgs e)
        {
            if (!tChart1.IsDisposed)
            {
                //versteckt den alten Tooltip der eigentlich noch nicht weggeklickt wurde
                toolTip1.Hide(tChart1);

                Series chart = (Series)sender;
                // Clicked maps the cursor position, converted to chart coordinates, to the index
                // of the point in the series that raised the event.
                int value = chart.Clicked(tChart1.PointToClient(Cursor.Position));


                //zeigt den Tooltip
                toolTip1.Show(chart.YValues.Value[value].ToString("C2"), tChart1);
            }
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Adds an uncalculated GesetzlicheRente entry for the person if none exists, so the dialog
        /// has an entry to edit.
        /// </summary>
        private void calcGesetzlicheAltersrenteVI_Click(object sender, EventArgs e)
        {
            if (!Kunde.getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.VERSORGUNGSPERSON))
            {
                var gesetzlicheRente = new GesetzlicheRente(VersorgungswegType.GESETZLICHE_RENTE);
                gesetzlicheRente.setVipa(VIPA.VERSORGUNGSPERSON);
                gesetzlicheRente.setBerechnet(false);
                Kunde.getVersorgungssituation().addVersorgungsweg(gesetzlicheRente);
            }

            ErfassungGRV erfassungGRV = new ErfassungGRV(VIPA.VERSORGUNGSPERSON, false);
            // ShowDialog blocks until the dialog closes, so fillGUI below sees whatever was
            // entered there.
            erfassungGRV.ShowDialog(this);

            fillGUI();
        }

        /// <summary>
        /// Same flow as for the person, using the partner's entry and dialog.
        /// </summary>
        private void calcGesetzlicheAltersrentePA_Click(object sender, EventArgs e)
        {
            if (!Kunde.getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.VERSORGUNGSPARTNER))
            {
                var gesetzlicheRente = new GesetzlicheRente(VersorgungswegType.GESETZLICHE_RENTE);
                gesetzlicheRente.setVipa(VIPA.VERSORGUNGSPARTNER);
                gesetzlicheRente.setBerechnet(false);
                Kunde.getVersorgungssituation().addVersorgungsweg(gesetzlicheRente);
            }

            ErfassungGRV erfassungGRV = new ErfassungGRV(VIPA.VERSORGUNGSPARTNER, false);
            erfassungGRV.ShowDialog(this);

            fillGUI();
        }

       

        /// <summary>
        /// Detaches the handlers added in the constructor, so no tooltip events reach this form
        /// after it closes.
        /// </summary>
        private void InfoGesetzlicheRente_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
        {
            ChartFactory.RaiseMouseEnter -= ChartFactory_RaiseMouseEnter;
            ChartFactory.RaiseMouseLeave -= ChartFactory_RaiseMouseLeave;
        }

        /// <summary>
        /// Each info button calls openInfoBox with its own key, title and the heading
        /// "Informationen".
        /// </summary>
        private void btnZusatzinfo_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoErsparnisInformationenAltEinkG", "Informationen zum AltEinkG", "Informationen");
        }
      

        private void infoErsparnisErtragsanteileBis2004_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoErsparnisErtragsanteileBis2004", "Ertragsanteile bis 2004", "Informationen");
        }

        private void infoErsparnisSteuerpflichtigeAnteileAb2005_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoErsparnisSteuerpflichtigeAnteileAb2005", "Steuerpflichtige Anteile seit 2005", "Informationen");
        }
    }
}
