/*
 * Stacks a fixed set of question controls in a scrolling vertical list, and setData passes one set
 * of scenario data to every control in that list.
 */
using System.Windows.Forms;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvraRia.Util;
namespace DrateMex.CustomControls.INVEST.Fragen
{
    public partial class ctrlAPMFragenListe : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {



        public ctrlAPMFragenListe()
        {
            InitializeComponent();


        }

        public void setData(InvestmentFragen investmentFragen, DateTimeJN versicherungsbeginn,  bool isStandalone, int anzahlProdukte)
        {
            ctrlFrage11.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            ctrlFrage21.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            ctrlFrage31.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            ctrlFrage41.setData(investmentFragen, versicherungsbeginn,  isStandalone, anzahlProdukte, false);
            // Only this control gets true for isAPM; the last control is given no
            // versicherungsbeginn.
            ctrlFrage61.setData(investmentFragen, versicherungsbeginn,  isStandalone, anzahlProdukte, true);
            ctrlFrage151.setData(investmentFragen,  isStandalone, anzahlProdukte);
            
        }
    }
}
