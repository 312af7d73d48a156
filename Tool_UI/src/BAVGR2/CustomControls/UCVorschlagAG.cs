/*
 * Shows the employer-side figures of a conversion proposal in read-only currency fields, one per
 * panel stacked in a flow layout. setData fills them mostly from the post-conversion output, plus
 * salary and other pay from the customer's person record chosen by vipa.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Kundendaten;
using Common_UI.ApplicationImplementation.Base;
using System.Windows.Forms;

namespace Tool_UI.BAVGR2.CustomControls
{
    public partial class UCVorschlagAG : UIBasisControl
    {
        public UCVorschlagAG()
        {
            InitializeComponent();
        }

        public void setData(VIPA vipa, Kunde kunde, IOutputBAV outputBav)
        {
            IOutputBAV_Umwandlung nachUmwandlung = outputBav.getOutputBAV_NachUmwandlung();

            // Monthly gross is the gross amount divided by the number of monthly salaries, e.g.
            // 39000 over 13 gives 3000.
            naBruttogehalt.Value = kunde.getPerson(vipa).getEinnahmen().getBruttogehalt().getBetragswert() / kunde.getPerson(vipa).getEinnahmen().getBruttogehalt().getAnzahlMonatsGehaelter();
            naVLUmwandlungArbeitgeberZuschuss.Value = nachUmwandlung.getVLBeitragAG();
            naArbeitgeberFoerderung.Value = nachUmwandlung.getBAVBeitragAGMitBestand();
            naGesamtsummeSparleistung.Value = nachUmwandlung.getBAVBeitragSVFrei();
            naSonstigeBezuegeGB.Value = kunde.getPerson(vipa).getLohndaten().getSonstigeBruttoBezuege();
            naSozialpflichtigesBruttogehalt.Value = nachUmwandlung.getRVBruttoAG();
            naBeitragRV.Value = nachUmwandlung.getRVBeitragAG();
            naBeitragAV.Value = nachUmwandlung.getAVBeitragAG();

            // Only statutory health insurance shows health and care contributions. Otherwise both
            // panels are hidden and their fields keep earlier values, and nothing here makes them
            // visible again.
            if (kunde.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GESETZLICH)
            {
                naBeitragKV.Value = nachUmwandlung.getKVBeitragAG();
                naBeitragPV.Value = nachUmwandlung.getPVBeitragAG();
            }
            else
            {
                pnlKrankversicherung.Visible = false;
                pnlPflege.Visible = false;
            }

            naPauschalsteuer.Value = nachUmwandlung.getPauschalsteuer();
            naGesamtSV.Value = nachUmwandlung.getSVGesamtAG();
            // Adds the employer's PKV/PPV subsidy to the other net pay, so both appear as one
            // figure.
            naNettobezuege.Value = kunde.getPerson(vipa).getLohndaten().getSonstigeNettoBezuege() + nachUmwandlung.getAGZuschussPKVPPV();
            naArbeitgeberkosten.Value = nachUmwandlung.getGesamtAG();
            naAGErsparnis.Value = outputBav.getAGErsparnis();

        }
    }
}
