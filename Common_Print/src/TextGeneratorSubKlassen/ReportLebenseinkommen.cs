/*
 * Fills the lifetime-income section of a report for the main person or the partner, chosen by the
 * vipa argument. PrintData caches the customer, picks the placeholder suffix, sets visibility
 * flags based on the occupation group, and writes the current and lifetime gross and net working
 * income. A yearly net wage, computed once from the monthly after-tax wage, feeds the net
 * placeholders and the chart. GetGrafikLebensArbeitseinkommen renders a column chart of the yearly
 * values to JPEG bytes and is called only when lifetime income is non-zero.
 */
using Common_Base.Application;
using Common_Base.Charting.CylinderColumnChart3D;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.Personendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Module;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Print.Util;


using System.Windows.Forms;

using System.Drawing.Imaging;
using TXTextControl;
using Common_Base.Print;
using Infragistics.Win.UltraWinChart;
using Common_Core.Model.Kundendaten;

namespace Common_Print.TextGeneratorSubKlassen
{
    public sealed class ReportLebenseinkommen
    {
        /// <summary>
        /// Customer for the current PrintData call, set at its start and read by the chart method
        /// as well.
        /// </summary>
        private Kunde kunde;
        private Kunde getKunde()
        {
            return kunde;
        }
        public void PrintData(TXTextGenReportBasis textGenReportBasis, VIPA vipa)
        {
            kunde = textGenReportBasis.getKunde();

            // Placeholder suffix: "_{PA}" for VIPA.PARTNER, "_{VI}" for any other value, so the
            // same template names serve both persons.
            string vipaKuerzelPlatzhalter = "_{VI}";
            if (vipa == VIPA.PARTNER)
            {
                vipaKuerzelPlatzhalter = "_{PA}";
            }

            IPerson person = getKunde().getPerson(vipa);

            // The flag passed is true for pensioners, self-employed and homemakers, the groups
            // this block excludes.
            textGenReportBasis.hideTxCTextConditional("<var" + vipaKuerzelPlatzhalter + "NICHTRentnerSelbststaendigerHausfrauStart>", "<var" + vipaKuerzelPlatzhalter + "NICHTRentnerSelbststaendigerHausfrauEnde>", (person.getBerufsgruppe() == Berufsgruppe.RENTNER || person.getBerufsgruppe() == Berufsgruppe.SELBSTSTAENDIG || person.getBerufsgruppe() == Berufsgruppe.HAUSFRAU_HAUSMANN));
            // The flag passed is true only when the customer is neither married nor has children.
            textGenReportBasis.hideTxCTextConditional("<varNichtLedigOhneKindStart>", "<varNichtLedigOhneKindEnde>", (kunde.isVerheiratet() == false && kunde.isHatKinder() == false));
            textGenReportBasis.hideTxCTextConditional("<var" + vipaKuerzelPlatzhalter + "NICHTRentnerStart>", "<var" + vipaKuerzelPlatzhalter + "NICHTRentnerEnde>", person.getBerufsgruppe() == Berufsgruppe.RENTNER);

            textGenReportBasis.setTxCTextIfExists("<varTextArbeitseinkommen" + vipaKuerzelPlatzhalter + ">", ModulEinkommen.getTextArbeitseinkommen(person.getBerufsgruppe()));
            textGenReportBasis.setTxCTextIfExists("<varTextLebensArbeitseinkommen" + vipaKuerzelPlatzhalter + ">", ModulEinkommen.getTextLebensarbeitseinkommen(person.getBerufsgruppe()));
            textGenReportBasis.setTxCTextIfExists("<varTextNettoArbeitseinkommen" + vipaKuerzelPlatzhalter + ">", ModulEinkommen.getTextNettoarbeitseinkommen(person.getBerufsgruppe()));
            textGenReportBasis.setTxCTextIfExists("<varArbeitseinkommenAktuellesJahr" + vipaKuerzelPlatzhalter + "/12>", FormatJN.EUROWert(ModulEinkommen.getArbeitseinkommenAktuellesJahr(getKunde(), vipa, true)));

            // The monthly net wage after wage tax is multiplied by 12 to give a yearly figure used
            // by every net calculation below.
            decimal nettoLohnNachLohnsteuer = ModulEinkommen.getNettoLohnNachLohnsteuer(getKunde(), vipa, AppContextProvider.getApplicationContext().getBerechnungsdatum()) * 12;
            decimal nettolohnAktuellesJahr = ModulEinkommen.getNettolohnAktuellesJahr(person, nettoLohnNachLohnsteuer);
            // Self-employed people and homemakers get a zero net wage; this zeroed value is used
            // only for the chart, while the placeholders use nettoLohnNachLohnsteuer.
            if (person.getBerufsgruppe() == Berufsgruppe.SELBSTSTAENDIG || person.getBerufsgruppe() == Berufsgruppe.HAUSFRAU_HAUSMANN)
            {
                nettolohnAktuellesJahr = 0;
            }

            // Net working income for the year divided by 12 gives the monthly figure this
            // placeholder expects.
            textGenReportBasis.setTxCTextIfExists("<varNettoArbeitseinkommenAktuellesJahr" + vipaKuerzelPlatzhalter + "/12>", FormatJN.EUROWert(ModulEinkommen.getNettoArbeitseinkommenAktuellesJahr(getKunde(), vipa, nettoLohnNachLohnsteuer) / 12));

            // Lifetime income covers the span from the calculation year to the year of the pension
            // start date of the chosen person.
            textGenReportBasis.setTxCTextIfExists("<varLebensArbeitseinkommen" + vipaKuerzelPlatzhalter + ">", FormatJN.EUROWert(ModulEinkommen.getLebensArbeitseinkommen(getKunde(), vipa, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear())));
            textGenReportBasis.setTxCTextIfExists("<varNettoLebensArbeitseinkommen" + vipaKuerzelPlatzhalter + ">", FormatJN.EUROWert(ModulEinkommen.getNettoLebensArbeitseinkommen(getKunde(), vipa, nettoLohnNachLohnsteuer, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear())));

            // The chart is drawn only when lifetime income is non-zero; otherwise null is passed
            // for the image placeholder.
            if (ModulEinkommen.getLebensArbeitseinkommen(getKunde(), vipa, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear()) != 0)
            {
                // Number of years until retirement: a pension start 30 years after the calculation
                // year gives zeitraum 30.
                int zeitraum = getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
                textGenReportBasis.setTxCGrafikIfExists("<IMAGE_LebensArbeitseinkommen" + vipaKuerzelPlatzhalter + ">", GetGrafikLebensArbeitseinkommen(vipa, zeitraum, nettolohnAktuellesJahr, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()));
            }
            else
            {
                textGenReportBasis.setTxCGrafikIfExists("<IMAGE_LebensArbeitseinkommen" + vipaKuerzelPlatzhalter + ">", null);
            }
        }

        /// <summary>
        /// Renders the lifetime-income chart at 600 by 300 pixels and returns it as JPEG bytes.
        /// </summary>
        private byte[] GetGrafikLebensArbeitseinkommen(VIPA vipa, int zeitraum, decimal nettolohn, int startjahr)
        {
            CylinderColumnChart3DLebenseinkommen chart = new CylinderColumnChart3DLebenseinkommen();
            // The data is set before SetChart, which receives the same net wage used to compute
            // the values.
            chart.setData(ModulEinkommen.getWerteDiagrammLebenseinkommen(zeitraum, getKunde(), vipa, nettolohn, startjahr));
            chart.SetChart(nettolohn);

            chart.Width = 600;
            chart.Height = 300;

            // The flag passed is true when the print settings ask for the SWCOLOR graphics color.
            chart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == Common_Base.Types.Chart.Enums.GraphicsColor.SWCOLOR);

            return ImageUtil.ImageToByteArray(chart.Image, ImageFormat.Jpeg);
        }
    }
}
