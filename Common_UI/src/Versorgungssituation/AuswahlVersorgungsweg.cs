/*
 * Shows VersorgungswegType values in a one-column grid and returns the one the user picks. The
 * constructor stores the offered list, the title and the values to hide. fillGUI then removes the
 * hidden values from the offered list and adds one text row per remaining entry, in list order. OK
 * or a double-click maps the active row's index back into that same list and closes with
 * DialogResult.OK, after which VersorgungswegGewaehlt holds the choice.
 */
using System;
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;

using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;

using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Grids;

namespace Common_UI.Versorgungssituation
{
    public partial class AuswahlVersorgungsweg : UIDetailmasken
    {
        public AuswahlVersorgungsweg(IListJN<VersorgungswegType> auswahlschicht, string titeltext, IListJN<VersorgungswegType> wegeAusblenden)
        {
            this.versorgungswegAuswahl = auswahlschicht;
            this.titeltext = titeltext;
            InitializeComponent();
            base.registerKeyEventHandler( this );
            setVisualStyle();
            // This must be set before fillGUI runs, because fillGUI reads it to filter the offered
            // list.
            this.versorgungswegeAusblenden = wegeAusblenden;
            fillGUI();
        }

        #region Fields, Properties

        readonly string titeltext = string.Empty;

        protected VersorgungswegType versorgungswegType;
        protected IListJN<VersorgungswegType> versorgungswegAuswahl;
        readonly IListJN<VersorgungswegType> versorgungswegeAusblenden;

        public VersorgungswegType VersorgungswegGewaehlt
        {
            get { return versorgungswegType; }
        }

        #endregion

        #region Eventhandler
        private void btnOk_Click( object sender, EventArgs e )
        {
            // With no active row the dialog stays open and VersorgungswegGewaehlt keeps its
            // previous value.
            if( fgAuswahl.ActiveRow == null )
                return;

            // ListIndex matches the index in versorgungswegAuswahl because fillGUI adds one row
            // per entry, in the list's order, after the removals.
            versorgungswegType = versorgungswegAuswahl.get( fgAuswahl.ActiveRow.ListIndex );
            DialogResult = DialogResult.OK;
        }

        private void btnAbbrechen_Click( object sender, EventArgs e )
        {
            DialogResult = DialogResult.Cancel;
        }
        #endregion

        #region Hilfsmethoden
        protected virtual void fillGUI()
        {
            lblTitel.Text = titeltext;
            if( versorgungswegeAusblenden != null )
            {
                // This removes entries from the list object passed to the constructor, so the
                // caller's list loses these entries too.
                foreach( VersorgungswegType versorgungsweg in versorgungswegeAusblenden )
                    versorgungswegAuswahl.remove( versorgungsweg );
            }

            IListJN<GridColumnDescription> lstGridColumnDescriptions = new ListJN<GridColumnDescription>();
            lstGridColumnDescriptions.add( new GridColumnDescription( "Auswahl Versorgungsweg", typeof( string ), 383, string.Empty, true, GridColumnDescription.TextAlignment.LEFT ) );

            IListJN<object[]> lstData = new ListJN<object[]>();
            foreach( VersorgungswegType vw in versorgungswegAuswahl ) lstData.add( new object[] { EnumTextPairProvider.getEnumTextPair( vw ).getText() } );   //fieldIndex = 0

            fgAuswahl.setData( lstGridColumnDescriptions, lstData );
        }
        #endregion
    }
}
