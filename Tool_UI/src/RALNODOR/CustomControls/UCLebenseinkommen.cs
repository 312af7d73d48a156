/*
 * Builds a lifetime-income view for one person (the VIPA passed to SetData) from the customer
 * model. fillGUI fills the retirement-age list, reads the salary increase, computes gross and net
 * lifetime income, and feeds the 3D column chart. Both editors are wired to handlers that write
 * the edited value back into the customer model and then call fillGUI again. The updating flag
 * stops the re-entrant calls that fillGUI sets off when it assigns the editor values itself.
 */
using System;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.Win.UltraWinChart;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Data.Series;

using Common_UI.ApplicationImplementation.Base;
using Common_Base.Charting.CylinderColumnChart3D;
using Common_Base_Calc.Types.Enums;
using Common_Core.Module;

using Common_Base.Application;

namespace Tool_UI.RALNODOR.CustomControls
{
    public partial class UCLebenseinkommen : UIBasisControl
    {
        #region Variable

        private bool updating = false;
        private VIPA viPA;

        #endregion Variable



        #region Konstruktor und Initialisierung

        /// <summary>
        /// Konstruktor
        /// </summary>
        public UCLebenseinkommen()
        {
            InitializeComponent();

            this.setVisualStyle();
        }

        public void SetData(VIPA vipa)
        {
            // SetData must run before any event fires, since every model access goes through viPA.
            this.viPA = vipa;
            fillGUI();
        }

        public override void fillGUI()
        {
            // Setting cbRentenbeginn.Value or neGehaltssteigerung.Value below fires their
            // handlers, which call fillGUI again; this guard makes those nested calls return at
            // once.
            if (updating)
            {
                return;
            }
            updating = true;

            // Combobox aufbauen
            int iMinRentenbeginnAlter = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), (AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1));
            int iMaxRentenbeginnAlter = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();

            // Items run from the larger of two values: the program minimum, and the gap between
            // the calculation year and the birth year plus one. Up to the program maximum. With a
            // minimum of 60 and a gap of 44 (giving 45), the list is 60 to the maximum. If the
            // start exceeds the maximum, no items are added.
            this.cbRentenbeginn.Items.Clear();
            for (int i = iMinRentenbeginnAlter; i <= iMaxRentenbeginnAlter; i++)
            {
                this.cbRentenbeginn.Items.Add(i);
            }

            this.cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(viPA);
            // When no retirement age is stored, the program maximum is written into the person's
            // base data and read back, so the combo always shows a value.
            if (this.cbRentenbeginn.Value == null)
            {
                Kunde.getPerson(viPA).getGrunddaten().setRentenbeginnAlter(Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
                this.cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(viPA);
            }

            // The monthly value from getNettoLohnNachLohnsteuer times 12 gives the annual figure
            // used as brutto for the net-income and lifetime calculations below.
            Decimal brutto = ModulEinkommen.getNettoLohnNachLohnsteuer(Kunde, viPA, AppContextProvider.getApplicationContext().getBerechnungsdatum()) * 12;
            Decimal netto = ModulEinkommen.getNettolohnAktuellesJahr(Kunde.getPerson(viPA), brutto);

            #region Bei Beamten nur das Lebensbruttoeinkommen Anzeigen

            // For these two professional groups the salary-increase and net rows are hidden, and
            // netto is forced to 0 so the chart receives no net value.
            if (Kunde.getPerson(viPA).getBerufsgruppe() == Berufsgruppe.SelbststaendigeLandwirte ||
                Kunde.getPerson(viPA).getBerufsgruppe() == Berufsgruppe.freiberuflergruppe_nichtkammerpflichtig)
            {
                this.pnlGehaltssteigerung.Visible = false;
                this.pnlNettolebenseinkommen.Visible = false;
                netto = 0;
            }
            else
            {
                this.pnlGehaltssteigerung.Visible = true;
                this.pnlNettolebenseinkommen.Visible = true;
            }

            #endregion Bei Beamten nur das Lebensbruttoeinkommen Anzeigen

            this.neGehaltssteigerung.Value = Kunde.getPerson(viPA).getEinnahmen().getBruttogehalt().getGehaltssteigerung();

            // The label text is formatted in place, so the {0} placeholder is only present on the
            // first call. Later calls find no placeholder and keep the text inserted first.
            this.lblLebensArbeitseinkommen.Text = string.Format(this.lblLebensArbeitseinkommen.Text, ModulEinkommen.getTextLebensarbeitseinkommen(Kunde.getPerson(viPA).getBerufsgruppe()));
            Decimal lebensarbeitseinkommen = ModulEinkommen.getLebensArbeitseinkommen(Kunde, viPA, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), Kunde.getGrunddatenOutputs().getRentenbeginnDatum(viPA).getYear());
            this.neLebensarbeitseinkommen.Value = lebensarbeitseinkommen;

            Decimal nettolebenseinkommen = ModulEinkommen.getNettoLebensArbeitseinkommen(Kunde, viPA, brutto, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), Kunde.getGrunddatenOutputs().getRentenbeginnDatum(viPA).getYear());
            this.neNettoLebensArbeitseinkommen.Value = nettolebenseinkommen;
            // The chart is shown only if at least one of the two amounts is non-zero.
            if ( (lebensarbeitseinkommen != 0) || (netto != 0) )
            {
                this.cylinderColumnChart3DLebenseinkommen1.Visible = true;
                this.cylinderColumnChart3DLebenseinkommen1.SetChart(netto);
                // The first argument is the number of years until retirement: the retirement-date
                // year minus the calculation year.
                this.cylinderColumnChart3DLebenseinkommen1.setData(ModulEinkommen.getWerteDiagrammLebenseinkommen(Kunde.getGrunddatenOutputs().getRentenbeginnDatum(viPA).getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), Kunde, viPA, netto, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()));
            }
            else
            {
                this.cylinderColumnChart3DLebenseinkommen1.Visible = false;
            }
            updating = false;
        }

        #endregion Konstruktor und Initialisierung



        #region Events, Delegates und Handler


        private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Unboxing a null Value to int would throw, so an empty selection is ignored.
            if (this.cbRentenbeginn.Value == null)
            {
                return;
            }
            Kunde.getPerson(viPA).getGrunddaten().setRentenbeginnAlter((int)this.cbRentenbeginn.Value);
            fillGUI();
        }

        private void neGehaltssteigerung_Validated(object sender, EventArgs e)
        {
            // Wired to both ValueChanged and Validated, so the rate is stored and the view
            // recomputed on each change as well as on leaving the field.
            this.SetGehaltssteigerung((decimal)this.neGehaltssteigerung.Value);
            fillGUI();
        }
        #region handling

        private void SetGehaltssteigerung(decimal value)
        {
            Kunde.getPerson(viPA).getEinnahmen().getBruttogehalt().setGehaltssteigerung(value);

        }
        #endregion Control





        #endregion Events, Delegates and Handlers





        #region IDisposable

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion IDisposable

    }
}
