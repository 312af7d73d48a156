/*
 * Loads a Kunde and a Dienstbeginn into the inherited person-data control and then adjusts its
 * layout when the person has statutory health insurance (GKV). setData stores the customer and the
 * Dienstbeginn. It then passes the customer control's scenario on as a BAVGRSzenario2 and ends by
 * calling fillGUI. fillGUI runs the base filling first and then applies the GKV-specific
 * adjustments.
 */
using System.ComponentModel;
using Tool_UI.VALNENO.CustomControls;
using System.Drawing;
using System.Windows.Forms;
using EvraRia.Util;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Personendaten;

/// <summary>
/// Zweck         :  Controle für wichtiger Person in der BU / AU Kalkulation.
/// </summary>
namespace DrateMex.VALNENOCustom
{
    public class UCPersonendatenCL : UCPersonendaten
    {
        private System.ComponentModel.IContainer components;

        #region Initialisierung
        /// <summary>
        /// Konstruktor
        /// </summary>
        public UCPersonendatenCL()
            : base()
        {
            InitializeComponent();
        }
        #endregion

        #region hilfmethoden
        override public void setData(Kunde parKunde, DateTimeJN parDienstbeginn)
        {
            // setzt auch BAVGRSzenario
            setKundeControl(parKunde);
            setDienstbeginn(parDienstbeginn);
            // This must follow setKundeControl, because the scenario is read from the customer
            // control that call just set. The explicit cast throws InvalidCastException if that
            // scenario is not a BAVGRSzenario2.
            setBAVGRSzenario2((Tool_Core.BAVGR2.Model.SzenarioDaten.BAVGRSzenario2) getKundeControl().getSzenario());
            fillGUI();
        }

        override public void fillGUI()
        {
            // The base filling runs first so that the GKV adjustments below are applied after it.
            base.fillGUI();
            // For any status other than GKV nothing is changed here, so the GKV panel position and
            // PV panel visibility stay as the base control left them.
            if (getKundeControl().getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKV)
            {
                // PKV -Situation - Sichtbarkeit
                pnlGKV.Location = lblPKVBeitrag.Location;
                pnlPV.Visible = true;
            }
        }
        #endregion
        #region Component Designer generated code

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            ((System.ComponentModel.ISupportInitialize)(this.neAbzugsfaehigerBeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragPKV)).BeginInit();
            this.pnlGKV.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnErfassen
            // 
            this.btnErfassen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // UCPersonendatenCL
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Name = "UCPersonendatenCL";
            ((System.ComponentModel.ISupportInitialize)(this.neAbzugsfaehigerBeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragPKV)).EndInit();
            this.pnlGKV.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
        #endregion
    }
}
