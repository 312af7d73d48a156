/*
 * Provides the back/next navigation bar of a multi-step screen. Assigning NavigationsEintrag sets
 * the button captions and visibility and stores each target index in the button's Tag. A click
 * reads that index back and raises requestChangeToElement through doRequestChangeToElement.
 * Controls passed to registerControl have their own navigation requests forwarded the same way,
 * and their validIndexChanged reports enable or disable the next button and the hint label. init
 * and deInit attach DataUpdated to, and detach it from, the customer's data-change event in the
 * application context.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

using Common_UI.Application.Interfaces;

using Common_UI.ApplicationImplementation.Base;
using Common_UI.VisualStyle;

using Common_Base.Application;
using Common_Base.Delegates;
using Common_Base.Config;
using Common_Base.Config.Entities;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Config.Entities.Types;

using Infragistics.Win.UltraWinEditors;

using Common_Base;

using Common_Core.ApplicationContext;
using Common_Core.Util;

namespace Common_UI.Navigation
{
    public partial class ApplicationNavigationControl : UserControl, IApplicationNavigationControl, IControl
    {
        public event Delegates.RequestNavigationChange requestChangeToElement;
        public event Delegates.RequestNavigationChange validIndexChanged;

        private IController baseController;
        private bool isInProgress;

        /// <summary>
        /// Starts as a fresh entry, so the getter never returns null, and the setter keeps it that
        /// way.
        /// </summary>
        private NavigationEntry navigationEntry = new NavigationEntry();

        #region Constructor & declartion        
        public ApplicationNavigationControl()
        {
            // Must run before setVisualStyle, because LaufzeitDesign.designControls styles the
            // child controls created here.
            InitializeComponent();
            this.setVisualStyle();
            // set Text
            if (AppContextProvider.getApplicationContext() != null)
            {
                // Skipped when there is no application context, as in the designer, so the
                // designer texts stay and the buttons get no images.
                this.lblHinweis.Text = ConfigManager.getInstance().getApplicationSettings().getPflichtfelderText();
                this.btnWeiter.Appearance.Image = ResourceHelper.getResourceImage("Weiter.png");
                this.btnZurueck.Appearance.Image = ResourceHelper.getResourceImage("Zurueck.png");
            }
        }

        #region Getter & Setter

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public NavigationEntry NavigationsEintrag
        {
            get
            {
                return navigationEntry;
            }
            set
            {
                // A null assignment is ignored, which keeps the previous entry and leaves the
                // buttons unchanged.
                if (value == null)
                {
                    return;
                }
                this.navigationEntry = value;
                this.updateNavigationButtons();
            }
        }
        #endregion

        public void SetController(IController abstractController)
        {
            this.baseController = abstractController;
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool IsInProgress
        {
            get
            {
                return this.isInProgress;
            }
            set
            {
                this.isInProgress = value;
            }
        }
        #endregion

        #region Helper
        private void updateNavigationButtons()
        {
            this.btnWeiter.Text = navigationEntry.getTextNextButton();
            this.btnZurueck.Text = navigationEntry.getTextPreviousButton();
            // An index of -1 means there is no target, so the button is hidden. Its Tag is not
            // cleared and still holds the last index.
            if (navigationEntry.getIndexPrevious() != -1)
            {
                this.btnZurueck.Tag = navigationEntry.getIndexPrevious();
                this.btnZurueck.Visible = true;
            }
            else
            {
                this.btnZurueck.Visible = false;
            }
            if (navigationEntry.getIndexNext() != -1)
            {
                this.btnWeiter.Tag = navigationEntry.getIndexNext();
                this.btnWeiter.Visible = true;
            }
            else
            {
                this.btnWeiter.Visible = false;
            }
        }

        public void Navigate(int idx)
        {
            doRequestChangeToElement(idx, null);
        }
        #endregion

        #region Events
        #region Buttons
        private void btnZurueck_Click(object sender, EventArgs e)
        {
            // Expects updateNavigationButtons to have stored an index in Tag. The boxed int goes
            // through ToString and int.Parse, and validationResult is null for button clicks.
            doRequestChangeToElement(int.Parse(btnZurueck.Tag.ToString()), null);
        }
        private void btnWeiter_Click(object sender, EventArgs e)
        {
            doRequestChangeToElement(int.Parse(btnWeiter.Tag.ToString()), null);
        }
        #endregion
        #endregion

        #region IApplicationNavigationControl Members
        // proceed ApplicationElement Life Cycle
        public ValidationErgebnis validateControl()
        {
            return new ValidationErgebnis();
        }

        // register on IApplicationElements validationRequest Event
        public void registerControl(IControl control)
        {
            // The control's own navigation requests are passed straight on to this control's
            // requestChangeToElement subscribers.
            control.validIndexChanged += new Delegates.RequestNavigationChange(this.control_validIndexChanged);
            control.requestChangeToElement += new Delegates.RequestNavigationChange(this.doRequestChangeToElement);
        }
        public void deregisterControl(IControl control)
        {
            // Removal works with new delegate instances because delegates compare equal when they
            // have the same target and method.
            control.validIndexChanged -= new Delegates.RequestNavigationChange(this.control_validIndexChanged);
            control.requestChangeToElement -= new Delegates.RequestNavigationChange(this.doRequestChangeToElement);
        }

        private void control_validIndexChanged(int index, ValidationErgebnis validationResult)
        {
            if (this.btnWeiter.Tag != null)
            {
                // The report only matters when it is for the step just before the next button's
                // target. For example, with Tag 3, a report for index 2 (2+1 == 3) that is invalid
                // disables the next button and shows its message. A valid report, or one for any
                // other index, enables the button and hides the hint.
                if (index + 1 == int.Parse(this.btnWeiter.Tag.ToString()) && !validationResult.IsValid())
                {
                    this.btnWeiter.Enabled = false;
                    this.lblHinweis.Text = validationResult.getErrorMessage();
                    this.lblHinweis.Visible = true;
                }
                else
                {
                    this.btnWeiter.Enabled = true;
                    this.lblHinweis.Visible = false;
                }
            }
            else
            {
                this.lblHinweis.Visible = false;
            }
            // Every validity report, whatever its result, clears the in-progress flag.
            this.IsInProgress = false;
        }
        #endregion

        #region IApplicationElements
        // proceed Life Cycle
        private bool isRegistered = false;
        public virtual void DataUpdated()
        {
        }
        public void init()
        {
            // Removes the earlier subscription before adding a new one, so calling init again does
            // not make DataUpdated run twice for each change. DataUpdated is then called once
            // right away.
            if (this.isRegistered)
            {
                ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().DataChangedEvent -= new DataChanged(this.DataUpdated);
            }
            ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().DataChangedEvent += new DataChanged(this.DataUpdated);
            this.isRegistered = true;
            this.DataUpdated();
        }
        public void deInit()
        {
            // Unsubscribes only when a customer object exists. The flag is reset in either case,
            // so the next init does not try to remove the handler first.
            if (((IAppContextData)AppContextProvider.getApplicationContext()).getKunde() != null)
            {
                ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().DataChangedEvent -= new DataChanged(this.DataUpdated);
            }
            this.isRegistered = false;
        }
        #endregion

        #region Getter & Setter structure/style settings
        virtual public void setVisualStyle()
        {
            // DesignMode alone can be false inside nested designer hosts, so the LicenseManager
            // usage mode is checked as well. Either one skips reading the configuration.
            if (DesignMode || LicenseManager.UsageMode == LicenseUsageMode.Designtime)
            {
                return;
            }

            IUIStyle style = ConfigManager.getInstance().getVisualStyle();

            LaufzeitDesign.designControls(this, style);
        }
        #endregion

        #region Register Key Down Events
        virtual public void registerKeyEventHandler(Control c)
        {
            foreach (Control ctl in c.Controls)
            {
                // Only the listed editor types get the Return handler. The second loop walks every
                // child, so editors nested in panels or groups are reached too.
                if (      ctl is RichTextBox
                        || ctl is UltraTextEditor
                        || ctl is UltraCurrencyEditor
                        || ctl is UltraDateTimeEditor
                        || ctl is UltraComboEditor
                        || ctl is UltraCheckEditor
                        || ctl is RadioButton
                        || ctl is UltraNumericEditor )
                {
                    ctl.KeyDown += new KeyEventHandler(this.selectNextControlOn_KeyDown);
                }
            }
            foreach (Control ctl in c.Controls)
            {
                this.registerKeyEventHandler(ctl);
            }
        }
        void selectNextControlOn_KeyDown(object sender, KeyEventArgs e)
        {

            // Return is marked handled so the editor does not process it itself. Focus then moves
            // forward to the next tab stop, looks inside nested containers and wraps around at the
            // end.
            if (e.KeyCode == Keys.Return)
            {
                Control c = (Control)sender;
                e.Handled = true;
                this.SelectNextControl(c, true, true, true, true);
            }
        }
        #endregion

        #region ValidIndexChanged & RequestNavigation
        private void doRequestChangeToElement(int index, ValidationErgebnis validationResult)
        {
            // With no subscriber, the request is silently dropped.
            if (this.requestChangeToElement != null)
            {
                this.requestChangeToElement(index, validationResult);
            }
        }
        #endregion
    }
}
