/*
 * Replaces the net-expense control's pension-calculator button handler so that it opens the
 * capture dialog matching the current pension type, modally over the control. Each branch asks the
 * scenario for the provision path of that type. The call passes the same tax-savings figures from
 * outputSteuerersparnis: the total savings as a year value, the two Alterseinkuenftegesetz savings
 * values and the average total savings. The year value's date is always the basic pension path's
 * insurance start, whatever the type.
 */
using System;
using Common_UI.ApplicationFrames;
using DrateMex.ApplicationFrames.Beitragserfassung;
using Tool_UI.FenleBex.CustomControls.Nettoaufwand;
using EvnoTo.Model.SzenarioDaten.FenleBex;
using Common_Base_Calc.Types.Enums;
using Tool_Core.FenleBex.Model.SzenarioDaten;

namespace DrateMex.FenleBexCustom
{
    /// <summary>
    /// Keeps the base constructor unchanged and only overrides the calculator click.
    /// </summary>
    public class NettoAufwandCL : NettoAufwand
    {
        public NettoAufwandCL() : base() { }

        protected override void btnRentenRechner_Click(object sender, EventArgs e)
        {
            // rententyp selects the dialog class, and all four branches build it from the same
            // savings arguments.
            switch(rententyp) {
                case Rententyp.Riester: {
                    // Only this branch reads the provision path through base.szenario's
                    // Riester-specific getter rather than through the customer's scenario. The
                    // date for the year value still comes from the basic pension path, so that
                    // path must exist even here.
                    ErfassungRiester f = new ErfassungRiester(
                             base.szenario.getVersorgungsWegRiester(Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(),
                                     szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI())
                                         , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt()
                                         , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz()
                                         , outputSteuerersparnis.getGesamtErsparnisSchnitt()));
                             
                    f.ShowDialog(this);}
                        break;
                case Rententyp.Basisrente: {
                    // Casts the customer's scenario to FenleBexSzenario, which throws for any
                    // other scenario type, and lets the dialog show all advice selections.
                    ErfassungBasisrente f = new ErfassungBasisrente(((FenleBexSzenario)base.Kunde.getSzenario()).getVersorgungsweg(
                                rententyp
                                , Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis()
                                , szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI())
                                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt()
                                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz()
                                        , outputSteuerersparnis.getGesamtErsparnisSchnitt()) , eBeratungsauswahl.ALLE);
                             
                    f.ShowDialog(this);}
                        break;
                // The private pension dialog also needs the product line, which only a
                // JalteBex provides; any other scenario type makes the cast throw.
                case Rententyp.PrivateRente: {
                    ErfassungPrivateRente f = new ErfassungPrivateRente(((FenleBexSzenario)base.Kunde.getSzenario()).getVersorgungsweg(
                                rententyp
                                , Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis()
                                , szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI())
                                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt()
                                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz()
                                        , outputSteuerersparnis.getGesamtErsparnisSchnitt()), eBeratungsauswahl.ALLE , ((JalteBex)Kunde.getSzenario()).getProduktlinie());
                             
                    // Unlike the other branches, no owner window is passed.
                    f.ShowDialog();
                }
                        break;
                default: {
                     // Every pension type not named above falls here and gets the company pension
                     // capture dialog.
                     ErfassungBAV f = new ErfassungBAV(((FenleBexSzenario)base.Kunde.getSzenario()).getVersorgungsweg(
                                rententyp
                                , Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis()
                                , szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI())
                                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt()
                                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz()
                                        , outputSteuerersparnis.getGesamtErsparnisSchnitt()), eBeratungsauswahl.ALLE );
                             f.ShowDialog(this);
                     }
                        break;
            }
		}
    }
}
