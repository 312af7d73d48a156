using Common_Base_Calc.Types.Enums;
using Tool_Core.BAVGR2.Types;
using Tool_Core.VALNENO.Model.Types;

namespace DrateMex.Print
{
    /// <summary>
    /// The bAV advisory report of Tool_Print; for the offer of one employee (VALNENO) it can keep only the
    /// proposal chosen as the offer and drop the blocks of the others.
    /// </summary>
    public class TXTextGenReportBAVGR : Tool_Print.BAVGR2.Print.TXTextGenReport
    {
        private VorgabeAngebote? nurVorschlag;

        public TXTextGenReportBAVGR(VIPA vipa, ReportArtBAVGR2 reportArtBAVGR2)
            : base(vipa, reportArtBAVGR2)
        {
        }

        /// <summary>The report then shows the chosen proposal only.</summary>
        public void printOnlyOneVorschlag(VorgabeAngebote vorschlag)
        {
            nurVorschlag = vorschlag;
        }

        protected override void ErsetzeTextvariablen()
        {
            // The blocks of the other proposals go before the base fills the rest.
            if (nurVorschlag.HasValue)
            {
                int gewaehlt = (int)nurVorschlag.Value - (int)VorgabeAngebote.VORSCHLAG1 + 1;
                for (int nummer = 1; nummer <= 3; nummer++)
                {
                    if (nummer != gewaehlt)
                    {
                        hideTxCTextConditional("<varVorschlag" + nummer + "VorhandenStart>", "<varVorschlag" + nummer + "VorhandenEnde>", true);
                        hideTxCTextConditional("<varVorschlag" + nummer + "VorhandenNettoaufwandStart>", "<varVorschlag" + nummer + "VorhandenNettoaufwandEnde>", true);
                    }
                }
            }
            base.ErsetzeTextvariablen();
        }
    }
}
