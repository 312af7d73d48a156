/*
 * ctrlFrage variant showing eight fixed, disabled age-range answers with the label hidden.
 */
using System.Windows.Forms;

namespace DrateMex.CustomControls.INVEST.Fragen {
    public partial class ctrlFrage1 : DrateMex.CustomControls.INVEST.Fragen.ctrlFrage {


        public ctrlFrage1()
        {
            InitializeComponent();
          
        }
    }
}
