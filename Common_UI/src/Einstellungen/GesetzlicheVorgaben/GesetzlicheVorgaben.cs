/*
 * Shows the statutory social insurance values for the calculation year and lets the user edit
 * three assumed yearly increases. setData stores the increases and calls fillGUI. fillGUI builds a
 * KernparameterSVUtil from the calculation year and those increases, then writes the resulting
 * rates, ceilings and reference values, plus pension values from KernparameterGRV, into the input
 * controls. When one of the three editable inputs is validated, its handler writes the value back
 * to its field and calls DataUpdated, which refills the whole view. The getters hand the stored
 * increases back to the caller.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames.Zusatzinformationen;
using ZaldeNor.GRV.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.Util;
using Common_Base.Application;
using Common_UI.Components.Input;

namespace Common_UI.Einstellungen.GesetzlicheVorgaben
{
    /// <summary>
    /// Businesslogik und UI der "Gesetzlichen Vorgaben".
    /// </summary>
    public partial class GesetzlicheVorgaben : UIBasisControl
    {
        
        /// <summary>
        /// True while DataUpdated is refilling the view, so a refill requested during that time
        /// returns at once instead of nesting.
        /// </summary>
        private bool updating;

        /// <summary>
        /// Kept as a monthly amount: the Validated handler divides the entered yearly value by 12
        /// and fillGUI multiplies it by 12 again, so an entry of 1,200 is stored as 100.
        /// </summary>
        private decimal steigerungBBGGRVWest;

        /// <summary>
        /// Same monthly scaling as the West field: entry divided by 12, display multiplied by 12.
        /// </summary>
        private decimal steigerungBBGGRVOst;

        /// <summary>
        /// Stored and shown as entered, with no division or multiplication by 12, unlike the two
        /// GRV increases.
        /// </summary>
        private decimal steigerungBezugsgroesseGKVWest;

        /// <summary>
        /// Instantiates a new <see cref="GesetzlicheVorgaben"/>
        /// This class representates the view for entering the "gesetzlicheVorgaben" user input.
        /// </summary>
        public GesetzlicheVorgaben()
        {
            // Must run first so the controls exist before key handlers are registered and the
            // visual style is applied.
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();
        }

        /// <summary>
        /// <para>Die Werte </para>
        /// <para>steigerungBBGGRVWest1 - steigerungBBGGRVOst1 -steigerungBezugsgroesseGKVWest1</para>
        /// <para>müssen sowohl gesetzt sein, um die Berechnung durchzuführen;</para>
        /// <para>sowie zahlentechnisch korrekt sein.</para>
        /// </summary>
        /// <param name="steigerungBBGGRVWest1">Angenommene Steigerung  der BBG-GRV/Knappschaft pro Jahr West in Euro</param>
        /// <param name="steigerungBBGGRVOst1">Angenommene Steigerung  der BBG-GRV/Knappschaft pro Jahr Ost in Euro</param>
        /// <param name="steigerungBezugsgroesseGKVWest1">Angenommene Steigerung der Bezugsgröße GKV pro Jahr West in Euro</param>
        public void setData(decimal steigerungBBGGRVWest1, decimal steigerungBBGGRVOst1, decimal steigerungBezugsgroesseGKVWest1)
        {
            steigerungBBGGRVWest = steigerungBBGGRVWest1;
            steigerungBBGGRVOst = steigerungBBGGRVOst1;
            steigerungBezugsgroesseGKVWest = steigerungBezugsgroesseGKVWest1;

            // Calls fillGUI directly rather than through DataUpdated, so the updating flag is not
            // set during this fill.
            fillGUI();
        }


        /// <summary>
        /// <para>Returns the value for steigerungBBGGRVOst.</para>
        /// </summary>
        public decimal getSteigerungBBGGRVOst()
        {
            return steigerungBBGGRVOst;
        }


        /// <summary>
        /// <para>Returns the value for steigerungBBGGRVWest.</para>
        /// </summary>
        public decimal getSteigerungBBGGRVWest()
        {
            return steigerungBBGGRVWest;
        }


        /// <summary>
        /// <para>Returns the value for steigerungBezugsgroesseGKVWest.</para>
        /// </summary>
        public decimal getSteigerungBezugsgroesseGKVWest()
        {
            return steigerungBezugsgroesseGKVWest;
        }


        private void DataUpdated()
        {
            if (updating)
            {
                return;
            }

            updating = true;

            fillGUI();

            updating = false;
        }


        public override void fillGUI()
        {
			// Only the year of the calculation date is passed here, together with the three stored
			// increases; the parameter object from getKernparameter supplies the values below.
			KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(
                AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
                steigerungBBGGRVWest, steigerungBBGGRVOst, steigerungBezugsgroesseGKVWest);

            IKernparameterSV neuerKP = kernparameterSVUtil.getKernparameter();

			neAllgemeinerBeitragssatzGKV.Value = neuerKP.getBeitragssatzGKV();
            naErmaessigterBeitragsatzGKV.Value = neuerKP.getBeitragssatzGKVErmaessigt();
            neZusatzbeitragGKV.Value = neuerKP.getZusatzBeitragGKV();
            neZuschlagPflegeversicherungKinderlos.Value = neuerKP.getBeitragssatzPVZusatzkinderlos();
            // Ceilings and reference values are multiplied by 12 to match the yearly labels; a
            // value of 5,000 is shown as 60,000.
            neaktuelleBBG_gesetzlicheKrankenversicherungWest.Value = neuerKP.getBBGGKV()*12;
            neRegelsatzPflegeversicherung.Value = neuerKP.getBeitragssatzPV();
            neBeitragssatzArbeitslosenversicherung.Value = neuerKP.getBeitragssatzAV();
            neBeitragssatzGRV.Value = neuerKP.getBeitragssatzRV();
            neBeitragssatzKnappschaft.Value = neuerKP.getBeitragssatzKnappschaftRV();

            neaktuelleBBG_GRV_Ost.Value = neuerKP.getBBGGRV_Ost()*12;
            neaktuelleBBG_GRV_West.Value = neuerKP.getBBGGRV_West()*12;

            // This increase comes from the util rather than a stored field, and its input is
            // read-only in the designer, so it cannot be edited here.
            neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest.Value = kernparameterSVUtil.getSteigerungBBGGKV()*12;
            neAngenommeSteigerungBBG_GRV_Ost.Value = steigerungBBGGRVOst*12;
            neAngenommeSteigerungBBG_GRV_West.Value = steigerungBBGGRVWest*12;
            neaktuelleBBG_GRV_Knappschaft_Ost.Value = neuerKP.getBBGGRVKnappschaft_Ost()*12;
            neaktuelleBBG_GRV_Knappschaft_West.Value = neuerKP.getBBGGRVKnappschaft_West()*12;

            neBezugsgroesseGKV_West.Value = neuerKP.getBezugsgroesse_GKVPV_West()*12;
            // Shown without scaling, unlike the two GRV increases above.
            neSteigerungBezugsgroesseGKV_West.Value = steigerungBezugsgroesseGKVWest;
            
			// Uses the full calculation date, not just its year, and does not depend on the stored
			// increases.
			IKernparameterGRV kernparameterGRV = KernparameterGRV.getKernparameterGRV(AppContextProvider.getApplicationContext().getBerechnungsdatum());

			neDurchschnittsbruttoentgelt.Value = kernparameterGRV.getDurchschnittsbruttoentgelt();
			neAktuellerRentenwertWest.Value = kernparameterGRV.getAktuellerRentenwertWest();
			neAktuellerRentenwertOst.Value = kernparameterGRV.getAktuellerRentenwertOst();
			neUmrechnungswert.Value = kernparameterGRV.getUmrechnungswert();
        }

        /// <summary>
        /// Shows or hides the group box with the contribution rates.
        /// </summary>
        public bool ShowGroupSozialversicherung
        {
            get { return grpBeitragSozialversicherung.Visible; }
            set { grpBeitragSozialversicherung.Visible = value; }
        }

        /// <summary>
        /// Shows or hides the group box with the pension values.
        /// </summary>
        public bool ShowGroupKernParameterGRV
        {
            get { return grpKernParameterGRV.Visible; }
            set { grpKernParameterGRV.Visible = value; }
        }

        /// <summary>
        /// The argument goes straight to ReadOnly of the three increase inputs, so true locks them
        /// and false allows editing; all other inputs keep their designer setting.
        /// </summary>
        public void setzteAlleFelderAufReadOnly(bool editierbar)
        {
            neAngenommeSteigerungBBG_GRV_Ost.ReadOnly = 
            neAngenommeSteigerungBBG_GRV_West.ReadOnly = 
            neSteigerungBezugsgroesseGKV_West.ReadOnly = editierbar;
        }

        private void neAngenommeSteigerungBBG_GRV_West_Validated(object sender, EventArgs e) 
        {
            // Converts the yearly entry back to a monthly amount before the refill; an entry of
            // 600 stores 50.
            steigerungBBGGRVWest = neAngenommeSteigerungBBG_GRV_West.Value / 12;

            DataUpdated();
        }

        private void neAngenommeSteigerungBBG_GRV_Ost_Validated(object sender, EventArgs e) 
        {
            steigerungBBGGRVOst = neAngenommeSteigerungBBG_GRV_Ost.Value / 12;

            DataUpdated();
        }

        private void neSteigerungBezugsgroesseGKV_West_Validated(object sender, EventArgs e)
        {
            // Stored as entered, without dividing by 12.
            steigerungBezugsgroesseGKVWest = neSteigerungBezugsgroesseGKV_West.Value;

            DataUpdated();
        }

        /// <summary>
        /// Both info buttons, West and Ost, open this same modal dialog; ShowDialog blocks until it
        /// is closed.
        /// </summary>
        private void openDetailInfoBBG()
        {
            DetailInfoBBG frmInfo = new DetailInfoBBG();
            frmInfo.ShowDialog();
        }

        private void btnDetailInfoBBG_Click(object sender, EventArgs e)
        {
            openDetailInfoBBG();
        }

        private void btnDetailInfoBBGOst_Click(object sender, EventArgs e)
        {
            openDetailInfoBBG();
        }
    }
}
