/*
 * Base user control for the application's modules. An embedding form can refresh the module
 * through the updateGUI event, and when nobody has subscribed, fireUpdateGUI calls the module's
 * own fillGUI instead. It also supplies the customer from the application context, the configured
 * visual style, info box helpers and Enter-key navigation between editors. Style and customer are
 * only fetched when an application context exists, so the control can be constructed without one.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Interfaces;
using Common_Core.ApplicationContext;
using Common_Core.Model.Kundendaten;
using Common_UI.ApplicationFrames;
using Common_UI.VisualStyle;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Application=Common_Base.Application;

namespace Common_UI.ApplicationImplementation.Base
{
    public class UIBasisControl : UserControl
    {
        private IContainer components;

        // Delegate zum Aktualisieren der Ansicht nach Datenänderungen (z.B. nach Abspeichern von geänderten Daten im Dialog)
        public delegate void UpdateGUI();

        // hier anmelden (durch das Formular, in dem das Modul eingebettet ist)
        public event UpdateGUI updateGUI;
        public void fireUpdateGUI()
        {
            // Copying the event to a local first means a subscriber removed in between cannot turn
            // the call into a null invocation.
            var updateGUIEventHandler = updateGUI;
            if (updateGUIEventHandler != null)
            {
                updateGUIEventHandler();
            }
            else
            {
                // Without a subscriber the control refreshes itself; with one, calling fillGUI is
                // left to the subscriber.
                fillGUI();
            }
        }

        /// <summary>
        /// Does nothing here; derived controls can override it to load their data into the
        /// controls.
        /// </summary>
        public virtual void fillGUI()
        {

        }

        #region Konstruktor
        public UIBasisControl()
        {
            InitializeComponent();
            // The style is read only when an application context exists; otherwise Style stays
            // null and setVisualStyle does nothing.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {
                this.Style = ConfigManager.getInstance().getVisualStyle();
            }
        }
        #endregion

        #region Getter / Setter
        private Kunde kunde;
        /// <summary>
        /// Lazily caches the customer from the application context on first access; without a
        /// context it returns null even if a customer was set through setKunde.
        /// </summary>
        protected Kunde Kunde
        {
            get
            {
                if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
                {
                    return null;
                }
                
                if(kunde == null)
                {
                    // The application context must implement IAppContextData, since it is cast to
                    // it.
                    kunde = ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde();
                }
                return kunde;
            }
        }

        /// <summary>
        /// Replaces the cached customer; passing null makes the next Kunde access reload it from
        /// the context.
        /// </summary>
        public void setKunde(Kunde value)
        {
            kunde = value;
        }

        protected virtual void openInfoBox(string identifier, string label, string windowLabel)
        {
            HTMLInfoBox hTMLInfoBox = new HTMLInfoBox(identifier, label, windowLabel);
            hTMLInfoBox.ShowDialog();
        }

        /// <summary>
        /// Variant with a custom OK button text: the button is resized to 150x25, placed at (152,
        /// 353) and its image aligned right and vertically centred.
        /// </summary>
        protected virtual void openInfoBox(string identifier, string label, string windowLabel, string okbtntext)
        {
            HTMLInfoBox hTMLInfoBox = new HTMLInfoBox(identifier, label, windowLabel);
            hTMLInfoBox.btnOk.Text = okbtntext;
            var h = hTMLInfoBox;
            h.btnOk.Size = new System.Drawing.Size(150, 25);
            h.btnOk.Location = new System.Drawing.Point(152, 353);
            h.btnOk.Appearance.ImageHAlign = HAlign.Right;
            h.btnOk.Appearance.ImageVAlign = VAlign.Middle;
            
            
            hTMLInfoBox.ShowDialog();
        }

        protected virtual void openInfoBox(string identifier, string label, string windowLabel, int width)
        {
            HTMLInfoBox hTMLInfoBox = new HTMLInfoBox(identifier, label, windowLabel, width);
            hTMLInfoBox.ShowDialog();
        }

        protected virtual void openInfoBox(string identifier, string label, string windowLabel, int width, int height)
        {
            HTMLInfoBox hTMLInfoBox = new HTMLInfoBox(identifier, label, windowLabel, width, height);
            hTMLInfoBox.ShowDialog();
        }




        public void setVisualStyle()
        {
            // The style is only applied at runtime; in design mode or without a style (no
            // application context) this call does nothing.
            if(!DesignMode && style != null)
            {
                LaufzeitDesign.designControls(this, style);
            }
        }

        /// <summary>
        /// Walks the whole control tree: it first attaches the Enter handler to the listed editor
        /// types among the direct children, then recurses into every child, so editors nested in
        /// panels or groups are covered as well.
        /// </summary>
        public virtual void registerKeyEventHandler(Control c)
        {
            foreach (Control e in c.Controls)
            {
                if (e is RichTextBox ||
                    e is UltraTextEditor ||
                    e is UltraCurrencyEditor ||
                    e is UltraNumericEditor ||
                    e is UltraDateTimeEditor ||
                    e is UltraComboEditor ||
                    e is UltraCheckEditor ||
                    e is RadioButton)
                {
                    e.KeyDown +=
                        new KeyEventHandler(selectNextControlOn_KeyDown);
                }
            }

            foreach (Control e in c.Controls)
            {
                registerKeyEventHandler(e);
            }
        }

        protected void selectNextControlOn_KeyDown(object sender, KeyEventArgs e)
        {
            // Enter moves focus to the next tab-stop control, including nested ones and wrapping
            // at the end; setting Handled keeps the editor from processing the key itself.
            if (e.KeyCode == Keys.Return || e.KeyCode == Keys.Enter)
            {
                Control control = (Control)sender;
                e.Handled = true;
                SelectNextControl(control, true, true, true, true);
            }
        }

        /// <summary>
        /// Tells whether an embedding form has subscribed, i.e. whether fireUpdateGUI will raise
        /// the event instead of calling fillGUI.
        /// </summary>
        public bool isUpdateGUIUsed()
        {
            return updateGUI != null;
        }
        #endregion

        #region VisualStyle setzen
        /// <summary>
        /// Set from the configuration in the constructor and replaceable through Style;
        /// setVisualStyle uses whatever value it holds at call time.
        /// </summary>
        private IUIStyle style;
        [Browsable(false)]
        public IUIStyle Style
        {
            get { return style; }
            set { style = value; }
        }
        #endregion

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.SuspendLayout();
            this.AutoScaleMode = AutoScaleMode.None;
            this.Name = "UIBasisControl";
            this.ResumeLayout(false);
        }
    }
}
