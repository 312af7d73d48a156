/*
 * Hosts a single VorsorgeErsparnisCtrl filling the control. When told that data changed, it
 * refreshes that control and runs validation. An updating flag keeps those steps from nesting.
 */
using System.Windows.Forms;
using System.Drawing;

using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinChart;
using Infragistics.Win;
using Infragistics.Shared;

using Common_UI.ApplicationImplementation.Base;
using Common_UI.CustomControls;
using Common_Base.Application;
using Common_UI.CustomControls.VorsorgeErsparnis;

namespace Tool_UI.VER.ApplicationControls
{
    /// <summary>
    /// Anzeige der Funktionalitäten
    /// </summary>
    public class Ersparnis : UIBasis
    {
        #region Member
       
        /// <summary>
        /// While true, DataUpdated returns at once, so a call made during setData or
        /// checkValidation starts no second refresh.
        /// </summary>
        private bool updating = false;
        private VorsorgeErsparnisCtrl vorsorgeErsparnisCtrl1;

        #endregion
        #region Konstruktor

        public Ersparnis()
        {
            InitializeComponent();
            // registerKeyEventHandler is given this control as the root for the text and selection
            // change events.
            setVisualStyle();

            // hier alle TextChanged-Events und SelectionChanged-Events registrieren:
            registerKeyEventHandler(this);
        }

        #endregion

        # region Event-Definitionen

        public override void DataUpdated()
        {
            if (updating)
                return;

            updating = true;

            // The embedded control reloads its data before this control's validation runs.
            vorsorgeErsparnisCtrl1.setData();
            this.checkValidation();

            // Clearing the flag lets the next DataUpdated call run.
            updating = false;
        }

        #endregion

        #region Designer

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.vorsorgeErsparnisCtrl1 = new VorsorgeErsparnisCtrl();
            this.SuspendLayout();
            // 
            // vorsorgeErsparnisCtrl1
            // 
            this.vorsorgeErsparnisCtrl1.Location = new System.Drawing.Point(3, 3);
            this.vorsorgeErsparnisCtrl1.Name = "vorsorgeErsparnisCtrl1";
            this.vorsorgeErsparnisCtrl1.Size = new System.Drawing.Size(800, 570);
            this.vorsorgeErsparnisCtrl1.TabIndex = 0;
            // 
            // Ersparnis
            // 
            this.Controls.Add(this.vorsorgeErsparnisCtrl1);
            this.Name = "Ersparnis";
            this.Size = new System.Drawing.Size(804, 585);
            this.ResumeLayout(false);

        }



        #endregion //Designer
    }
}
