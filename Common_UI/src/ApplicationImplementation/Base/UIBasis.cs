using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;

using Common_Base.Application;
using Common_Core.Model;
using Common_Base.Delegates;

using Common_UI.Application;
using Common_UI.Application.Interfaces;
using Common_UI.Delegates;
using Common_UI.Util;
using Common_UI.VisualStyle;
using Common_UI.ApplicationFrames;
using Infragistics.Win.Misc;
using Common_Base.Config;
using Common_Base.Config.Entities.Interfaces;
using Common_Core.Model.Kundendaten;

namespace Common_UI.ApplicationImplementation.Base
{
    public class UIBasis : UserControl, IControl
    {
        protected IController baseController;

        private Kunde kunde;

        private bool isRegistered;

        private Common_Base.Config.Entities.Types.NavigationEntry navigationEntry = new Common_Base.Config.Entities.Types.NavigationEntry();

        private IContainer components;


        public event RequestNavigationChange requestChangeToElement;

        public event RequestNavigationChange validIndexChanged;


        protected Kunde Kunde
        {
            get
            {
                if (kunde == null)
                {
                    // Loaded lazily from the application context on first access and cached; a
                    // customer set through setKunde takes precedence.
                    kunde = ((Common_Core.ApplicationContext.IAppContextData)AppContextProvider.getApplicationContext()).getKunde();
                }

                return kunde;
            }
        }

        /// <summary>
        /// Methode zum Setzen des Kundenobjekts
        /// </summary>
        /// <param name="k"></param>
        public void setKunde(Kunde k)
        {
            kunde = k;
        }


        /// <summary>
        /// Hidden from designer serialization so the entry is not written into the derived pages'
        /// designer code.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Common_Base.Config.Entities.Types.NavigationEntry NavigationsEintrag
        {
            get
            {
                return navigationEntry;
            }
            set
            {
                // A null value is ignored so NavigationsEintrag always holds an entry and callers
                // need no null check.
                if (value != null)
                {
                    navigationEntry = value;
                }
            }
        }


        public UIBasis()
        {
            InitializeComponent();
            // Applied after InitializeComponent so the style covers the controls already created;
            // derived pages that add controls later must call it again.
            setVisualStyle();
        }

        /// <summary>
        /// Prüft die Gültigkeit der Eingaben in der UI und ruft das Event validIndexChanged auf
        /// </summary>
        public virtual void checkValidation()
        {
            // Ohne Anwendungskontext (z.B. Start noch nicht abgeschlossen) wird nichts geprüft
            if (AppContextProvider.getApplicationContext() == null) return;
            
            if (validateControl().IsValid())
            {
                // Only called when the page is valid; the next index is passed up, but the value
                // actually reported is the highest index ever reached in the scenario, so a later
                // valid page never lowers how far the user may navigate.
                doValidIndexChanged(ermittleMaxValidNavigationIndex(NavigationsEintrag.getIndexNext()),
                        validateControl());
            }
            else
            {
                // An invalid page reports its own index, so navigation is held at this step until
                // the input validates.
                doValidIndexChanged(NavigationsEintrag.getIndex(), validateControl());
            }
        }

        /// <summary>
        /// Welcher Navigationseintrag ist gültig und kommt danach. Dieser wird als der aktuell gültige Index gemerkt
        /// </summary>
        /// <param name="value"></param>
        /// <returns></returns>
        protected int ermittleMaxValidNavigationIndex(int value)
        {
            int uebergebenerIndex = value;

            // Neues Szenario anlegen führt zu null
            if (Kunde.getSzenario() == null)
            {
                // Without a scenario nothing is stored and the passed index is returned unchanged.
                return uebergebenerIndex;
            }

            // The stored maximum only ever grows; for example a stored 5 and a passed 3 still
            // returns 5, while a passed 7 stores and returns 7.
            if (uebergebenerIndex > Kunde.getSzenario().getMaxValidNavigationIndex())
            { //Wert des notwendigen Index speichern, wenn er größer ist, als bereits erreicht wurde
                Kunde.getSzenario().setMaxValidNavigationIndex(uebergebenerIndex);
            }

            return Kunde.getSzenario().getMaxValidNavigationIndex();

        }

        /// <summary>
        /// öffnet die aufrufende Hilfeseite
        /// </summary>
        /// <param name="identifier"> Identifier im Constants.xml Node der jeweiligen Seite. Anzuzeigender Inhalt ist abhängig vom Server (FH/Bank)</param>
        /// <param name="label">Text im Bezeichner auf der Seite</param>
        /// <param name="windowLabel">Bezeichner der Seite</param>
        protected virtual void openInfoBox(string identifier, string label, string windowLabel)
        {
            HTMLInfoBox box = new HTMLInfoBox(identifier, label, windowLabel);
            box.ShowDialog();
        }

        /// <summary>
        /// öffnet die aufrufende Hilfeseite
        /// </summary>
        /// <param name="identifier"> Identifier im Constants.xml Node der jeweiligen Seite. Anzuzeigender Inhalt ist abhängig vom Server (FH/Bank)</param>
        /// <param name="label">Text im Bezeichner auf der Seite</param>
        /// <param name="windowLabel">Bezeichner der Seite</param>
        protected virtual void openInfoBox(string identifier, string label, string windowLabel, string okbtntext)
        {
            HTMLInfoBox box = new HTMLInfoBox(identifier, label, windowLabel);
            // The default button is widened and repositioned so a longer custom text fits, with
            // the text aligned right.
            box.btnOk.Text = okbtntext;
            box.btnOk.Size = new Size(150, 25);
            box.btnOk.Location = new Point(152, 353);
            box.btnOk.Appearance.TextHAlign = HAlign.Right;
            box.btnOk.Appearance.TextVAlign = VAlign.Middle;

            box.ShowDialog();
        }



        /// <summary>
        /// zu überschreibende Methode
        /// Basisklasse reagiert über diese Methode auf DataChanged Aufruf von außen. 
        /// Rolle des Controllers.
        /// Über diese Methode wird auf alle Änderungen im Kundenobjekt reagiert
        /// </summary>
        public virtual void DataUpdated()
        {

        }

        /// <summary>
        /// registriert sich für Datenupdates. Controller sorgt dann dafür, dass DataUpdated-Methode aufgerufen wird
        /// </summary>
        public void init()
        {
            //Sicherstellen dass oftes neu Registrieren nicht zu mehrfachem Aufruf von DataUpdated führt, falls auf einer UI Seite mehrfach init aufgerufen wird
            if (isRegistered)     
                ((Common_Core.ApplicationContext.IAppContextData)AppContextProvider.getApplicationContext()).getKunde().DataChangedEvent -= new DataChanged(DataUpdated); 
            // The handler is added through the Kunde property, which may hold an object set by
            // setKunde, while the removal above always uses the context's customer; the two must
            // be the same object for re-registration to avoid duplicate DataUpdated calls.
            Kunde.DataChangedEvent += new DataChanged(DataUpdated);

            isRegistered = true;

            // Runs once straight away so the page shows the current customer data without waiting
            // for the first change event.
            DataUpdated();
        }

        /// <summary>
        /// deregistriert sich von Datenupdates.
        /// </summary>
        public void deInit()
        {
            // Removing a handler that was never added has no effect, so deInit may be called
            // without a prior init.
            Kunde.DataChangedEvent -= new DataChanged(DataUpdated);
            isRegistered = false;
        }

        /// <summary>
        /// zu überschreibende Methode
        /// Validiert eingaben
        /// </summary>
        /// <returns></returns>
        public virtual ValidationErgebnis validateControl()
        {
            return new ValidationErgebnis();
        }

        /// <summary>
        /// Wird aufgerufen, um die Anwendung in einen bestimmten Index zu wechseln (bei Anwenden des Zurück/Weiter-Buttons)
        /// </summary>
        /// <param name="index"></param>
        protected void doRequestChangeToElement(int index, ValidationErgebnis validationResult)
        {
            if (requestChangeToElement != null)
                requestChangeToElement(index, validationResult);
        }

        /// <summary>
        /// Wird aufgerufen, wenn die Validierung von Eingabewerten in dieser UI ergibt, dass der aktuell einnehmbare max. Index einen höheren Wert annehmen darf.
        /// </summary>
        /// <param name="index"></param>
        protected void doValidIndexChanged(int index, ValidationErgebnis validationResult)
        {
            if (validIndexChanged != null)
                validIndexChanged(index, validationResult);
        }

        /// <summary>
        /// zu überschreibende Methode
        /// Registriert sich für KeyDown-Events für verschiedene Controls
        /// </summary>
        /// <param name="c"></param>
        public virtual void registerKeyEventHandler(Control c)
        {
            // First pass wires only the direct children of c; the second pass recurses, so nested
            // containers such as panels and group boxes are covered as well.
            foreach (Control item in c.Controls)
            {
                //Die Enter-Taste eines Eingabefeldes bewegt den Cursor beim "Durchlaufen" der Steuerelemente
                if (item is RichTextBox || item is UltraTextEditor || item is UltraCurrencyEditor || item is UltraNumericEditor ||
                    item is UltraDateTimeEditor || item is UltraComboEditor || item is UltraCheckEditor || item is RadioButton)
                {
                    // Calling this more than once on the same control adds the handler again.
                    item.KeyDown += selectNextControlOn_KeyDown;
                }
            }
            foreach (Control item in c.Controls)
            {
                registerKeyEventHandler(item);
            }
        }

        /// <summary>
        /// Fokus auf das nächste vorkommende Control
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void selectNextControlOn_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.Return)
                return;

            Control c = (Control)sender;

            // Marked as handled so the editor does not process Enter itself before focus moves on.
            e.Handled = true;
            // Moves forward in tab order among tab-stop controls, including nested ones, and wraps
            // to the first control after the last.
            SelectNextControl(c, true, true, true, true);
        }

        /// <summary>
        /// Help Eventhandler
        /// Wird von der Helpbox im UI zugewiesen, wenn in diesem UC das HelpRequest-Event aufgerufen wurde
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="hlpevent"></param>
        private void UIBasis_HelpRequested(object sender, HelpEventArgs hlpevent)
        {
            // With a customer, help is opened for the current program's identifier; otherwise it
            // is opened with null and only the page type.
            if (Kunde != null)
            {
                Hilfe.showHelp(Kunde.getAktuellesProgramm().getProgrammIdentifier(), this.GetType().ToString());
            }
            else
            {
                Hilfe.showHelp(null, this.GetType().ToString());
            }

        }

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
            base.SuspendLayout();
            base.AutoScaleMode = AutoScaleMode.None;
            this.BackColor = SystemColors.Control;
            base.Name = "UIBasis";
            base.Size = new Size(697, 639);

            Load += UIBasis_Load;
            HelpRequested += UIBasis_HelpRequested;
            Resize += UIBasis_Resize;
            base.ResumeLayout(false);
        }

        private void UIBasis_Load(object sender, EventArgs e)
        {
            // Repaints on load and on every resize so styled controls are redrawn at the new size.
            this.Refresh();
        }

        private void UIBasis_Resize(object sender, EventArgs e)
        {
            this.Refresh();
        }

        /// <summary>
        /// Hier wird der Controller dem UI mit der benötigten Funktionalität übergeben
        /// </summary>
        /// <param name="abstractController"></param>
        public void SetController(IController abstractController)
        {
            baseController = abstractController;
        }

        /// <summary>
        /// setzt das Visualstyle nach Konfiguration auf alle Elemente eines Controls
        /// </summary>
        public virtual void setVisualStyle()
        {
            // Skipped in the designer because the configuration manager is only available at run
            // time; LicenseManager is checked too because DesignMode is not yet set while the
            // constructor runs.
            if (this.DesignMode || LicenseManager.UsageMode == LicenseUsageMode.Designtime)
                return;

            IUIStyle style = ConfigManager.getInstance().getVisualStyle();

            LaufzeitDesign.designControls(this, style);
        }

    }
}
