using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Grids;
using Infragistics.Excel;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Shared;
using Tool_UI.ALVOVIA.Charts;
using Tool_Core.ALVOVIA.Model.SzenarioDaten;

namespace Tool_UI.ALVOVIA.ApplicationControls
{
    /// <summary>
    /// Results page; it holds no controls and only takes part in the shared update and validation
    /// cycle.
    /// </summary>
    public class Ergebnis : UIBasis
    {
        private bool updating = false;
        /// <summary>
        /// Starts false, unlike the Beitraege screen, and nothing here reads it.
        /// </summary>
        private bool firstStart;
        private System.ComponentModel.IContainer components;

        public Ergebnis()
        {
            this.InitializeComponent();
            setVisualStyle();
            this.registerKeyEventHandler(this);
        }

        /// <summary>
        /// Only triggers validation; the guard keeps a re-entrant call from running it twice.
        /// </summary>
        public override void DataUpdated()
        {
            // Vermeiden der gegenseitigen Abhaengikeiten
            if (isUpdating()) { return; }

            this.setUpdating(true);

            this.checkValidation();

            this.setFirstStart(false);
            this.setUpdating(false);
        }

        /// <summary>
        /// Always valid, since the page has no inputs to check.
        /// </summary>
        public override ValidationErgebnis validateControl()
        {
            ValidationErgebnis valSumm = new ValidationErgebnis();
            valSumm.setIsValid(true);

            return valSumm;
        }

        #region getter / setter

        public void setUpdating(bool value)
        {
            this.updating = value;
        }

        public bool isUpdating()
        {
            return this.updating;
        }

        public void setFirstStart(bool value)
        {
            this.firstStart = value;
        }

        public bool isFirstStart()
        {
            return this.firstStart;
        }

        #endregion // getter / setter

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Die verwendeten Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        }

        #endregion

    }
}
