/*
 * Fills the text variables of a report for the FenleBex scenario. ErsetzeTextvariablen stores the
 * scenario and looks up each supply path's yearly total tax saving at that path's insurance start
 * in outputSteuerersparnis. Each supply path is then built from its saving plus three further
 * figures from the same source. The method then writes the dynamics suffixes and the four
 * Basisrente gross development rows from the static VeryDirtyNotThreadSaveStuff arrays. It fills
 * five supply paths under their prefixes and calls the base implementation last.
 */
using Common_Base_Calc.Util;
using Common_Print;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using Tool_Print.FenleBex.Print;

namespace DrateMex.Print
{
    public class TXTextGenReportFenleBex : TXTextGenReport
    {
        #region constructor

        public TXTextGenReportFenleBex()
            : base()
        { }

        #endregion

        #region protected methods

        protected override void ErsetzeTextvariablen()
        {
            // The cast throws InvalidCastException if the customer's scenario is not a
            // FenleBexSzenario.
            setSzenario((FenleBexSzenario)getKunde().getSzenario());

            // Each saving is the entry of the total-saving series for the year of that path's
            // insurance start, as ListHelper.getJahresWertBetragDatum resolves it. These fields
            // feed the path getters below.
            gesamtErsparnisBasis = ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI());
            gesamtErsparnisPrivat = ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungswegKlassischeRente().getVersicherungsbeginnVI());
            gesamtErsparnisBAVDV = ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI());
            gesamtErsparnisBAVPK = ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBAVPensionskasse().getVersicherungsbeginnVI());
            gesamtErsparnisBAVPF = ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBAVPensionskasse().getVersicherungsbeginnVI());
            gesamtErsparnisBAVUK = ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBAVUnterstuetzungskasse().getVersicherungsbeginnVI());
            gesamtErsparnisBAVDZ = ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBAVDirektzusage().getVersicherungsbeginnVI());
            gesamtErsparnisRiester = ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegRiester().getVersicherungsbeginnVI());

            // The BAV path is built from the same four inputs each time it is requested; the own
            // and the PA dynamics drive separate placeholders.
            decimal beitragsDynamik = getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge(gesamtErsparnisBAVDV, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getBeitragsDynamik();
            // The suffix appears only for a decimal value equal to 0.0175; otherwise the
            // placeholder is cleared to an empty string.
            setTxCTextIfExists("<varTextDynamikBBG>", beitragsDynamik == 0.0175m ? " (nach BBG)" : string.Empty);

            // The partner placeholder is written only for married customers and is left untouched
            // otherwise.
            if (getKunde().isVerheiratet())
            {
                decimal beitragsDynamikPA = getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge(gesamtErsparnisBAVDV, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getBeitragsDynamikPA();
                setTxCTextIfExists("<varTextDynamikBBG_{PA}>", beitragsDynamikPA == 0.0175m ? " (nach BBG)" : string.Empty);
            }
           
            // The path is kept in a variable so that the same instance gets the flag, the
            // getNettorendite call, the reset and FillVariablen.
            VersorgungsWegBasisrenteSER vsBasisrente = getSzenario().getVersorgungsWegBasisrente(gesamtErsparnisBasis, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
            vsBasisrente.setVeryDirtyHackVALBEREL(true);
            vsBasisrente.getNettorendite();
            // Only GnrBruttoRenten is null-checked, though GnrBruttoRenditen and GnrBruttoKapital
            // are indexed 0 to 3 as well. With a gross contribution of zero or less, all four rows
            // get "0 %" and 0 as currency.
            if (EvnoTo.Util.VeryDirtyNotThreadSaveStuff.GnrBruttoRenten != null && vsBasisrente.getBruttobeitragVI() > 0)
            {
                for (int i = 1; i <= 4; i++)
                { 
                    setTxCTextIfExists("<varBruttowertentwicklungBasisrente" + i + ">", EvnoTo.Util.VeryDirtyNotThreadSaveStuff.GnrBruttoRenditen[i - 1] + " %");    
                    setTxCTextIfExists("<varKapitalBasisrenteBruttowertentwicklung" + i + ">", EvnoTo.Util.VeryDirtyNotThreadSaveStuff.GnrBruttoKapital[i - 1].ToString("C2"));
                    setTxCTextIfExists("<varBruttorenteBasisrenteBruttowertentwicklung" + i + ">", EvnoTo.Util.VeryDirtyNotThreadSaveStuff.GnrBruttoRenten[i - 1].ToString("C2"));
                    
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
            vsBasisrente.setVeryDirtyHackVALBEREL(false);

            // Each path gets its own prefix. The private, BAV, DZ and UK paths are rebuilt here
            // from their own saving and the three shared figures.
            CommonPrintCL.FillVariablen(vsBasisrente, "Basisrente", this, getKunde());

            CommonPrintCL.FillVariablen(getSzenario().getVersorgungswegKlassischeRente(gesamtErsparnisPrivat, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), "PrivateRente", this, getKunde());

            CommonPrintCL.FillVariablen(getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge(gesamtErsparnisBAVDV, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), "BAV", this, getKunde());

            CommonPrintCL.FillVariablen(getSzenario().getVersorgungsWegBAVDirektzusage(gesamtErsparnisBAVDZ, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), "DZ", this, getKunde());

            CommonPrintCL.FillVariablen(getSzenario().getVersorgungsWegBAVUnterstuetzungskasse(gesamtErsparnisBAVUK, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), "UK", this, getKunde());

            // The base replacements run only after every variable above is written.
            base.ErsetzeTextvariablen();
        }

        #endregion
    }
}
