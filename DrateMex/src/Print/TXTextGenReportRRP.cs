/*
 * Fills the text variables of a report for the RRP scenario from the basisrente and privateRente
 * fields. The four Basisrente gross development rows come from the static
 * VeryDirtyNotThreadSaveStuff arrays while the flag is set. They become zeros when GnrBruttoRenten
 * is null or the gross contribution is not positive. Both paths are then filled through
 * CommonPrintCL before the base implementation runs.
 */
using EvnoTo.Util;
using Common_Print;
using Tool_Print.RRP.Print;

namespace DrateMex.Print
{   
    public class TXTextGenReportRRP : TXTextGenReport
    {
        #region constructor

        public TXTextGenReportRRP()
            : base()
        { }

        #endregion

        #region protected methods

        protected override void ErsetzeTextvariablen()
        {
            // The flag stays on only for getNettorendite and the array reads, and is reset before
            // FillVariablen.
            basisrente.setVeryDirtyHackVALBEREL(true);
            basisrente.getNettorendite();
            // GnrBruttoRenditen and GnrBruttoKapital are indexed 0 to 3 without their own null
            // check.
            if (VeryDirtyNotThreadSaveStuff.GnrBruttoRenten != null && basisrente.getBruttobeitragVI() > 0)
            {
                for (int i = 1; i <= 4; i++)
                { 
                    setTxCTextIfExists("<varBruttowertentwicklungBasisrente" + i + ">", VeryDirtyNotThreadSaveStuff.GnrBruttoRenditen[i - 1] + " %");    
                    setTxCTextIfExists("<varKapitalBasisrenteBruttowertentwicklung" + i + ">", VeryDirtyNotThreadSaveStuff.GnrBruttoKapital[i - 1].ToString("C2"));
                    setTxCTextIfExists("<varBruttorenteBasisrenteBruttowertentwicklung" + i + ">", VeryDirtyNotThreadSaveStuff.GnrBruttoRenten[i - 1].ToString("C2"));
                    
                }
            }
            else
            {
                for (int i = 1; i <= 4; i++)
                {
                    setTxCTextIfExists("<varBruttowertentwicklungBasisrente" + i + ">", 0 + " %");                    
                    setTxCTextIfExists("<varKapitalBasisrenteBruttowertentwicklung" + i + ">", 0.ToString("C2"));
                    setTxCTextIfExists("<varBruttorenteBasisrenteBruttowertentwicklung" + i + ">", 0.ToString("C2"));
                }
            }
            basisrente.setVeryDirtyHackVALBEREL(false);

            CommonPrintCL.FillVariablen(basisrente, "Basisrente", this, getKunde());

            CommonPrintCL.FillVariablen(privateRente, "PrivateRente", this, getKunde());

            base.ErsetzeTextvariablen();
        }

        #endregion
    }
}
