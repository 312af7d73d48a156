/*
 * Dialog that lists the customer's existing first-layer contracts on the insurance path in an
 * embedded control, with that control's print button hidden.
 */
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.Misc;

using EvraRia.Collection;

using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.ApplicationFrames {
    public partial class ErfassungBestehendeBasisrente : UIDetailmasken {
        /// <summary>
        /// Set while fillGUI runs, so a nested call returns at once instead of calling setData
        /// again.
        /// </summary>
        private bool updating = false;

        public ErfassungBestehendeBasisrente() {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);

            schichtenBasis1.btnDrucken.Visible = false;

            fillGUI();
        }
    }

}
