/*
 * Works out the disability and survivor inputs once, in the constructor. It runs the statutory
 * pension service for the selected person when that person has a statutory old-age pension, and it
 * fixes the income figure using the configured mode. The pension getters then return values from
 * that stored result. The cover and need getters instead look up the person's biometric data on
 * every call. So later edits to customer data reach the biometric getters but not the pension
 * figures or the income, which stay as they were at construction.
 */
using ZaldeNor.Biometrie.Input;
using ZaldeNor.GRV.Output;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;

namespace Common_Core.Model.Adapter.Biometrie.Input
{
    /// <summary>
    /// Collects disability and survivor inputs for the risk-cover calculation: statutory pension
    /// figures, net earned income and existing cover of the chosen person.
    /// </summary>
    public class InputBiometrie : IInputBiometrie
    {
        /// <summary>
        /// Together with vipa, this selects the person. Every biometric getter resolves
        /// kunde.getPerson(vipa) again, so those getters always reflect the current customer data.
        /// </summary>
        private readonly Kunde kunde;
        /// <summary>
        /// Set once in the constructor and never changed. In brutto mode it holds the earned income
        /// read directly, despite its name.
        /// </summary>
        private readonly decimal nettoArbeitseinkommen;
        /// <summary>
        /// Always assigned in the constructor, so it is never null. It holds either the empty
        /// OutputGRV or the pension service result.
        /// </summary>
        private readonly IOutputGRV outputGRV;
        private readonly VIPA vipa;

        public InputBiometrie(Kunde kunde, VIPA vipa)
        {
            this.kunde = kunde;
            this.vipa = vipa;

            // Starts as an empty output, so every pension getter still works for people without a
            // statutory old-age pension.
            outputGRV = new OutputGRV();
            if (kunde.getVersorgungssituation().hatGesetzlicheAltersrente(vipa))
            {
                // The pension input is built from the same kunde and vipa, so the pension figures
                // describe the same person as the biometric getters.
                InputGRV inputGrv = new InputGRV(kunde, vipa);
                outputGRV = new GRVService(inputGrv).getOutputGRV();
            }

            // The configuration decides the basis: in brutto mode earned income is read directly;
            // otherwise the monthly net after wage tax is annualised (times 12) and passed in.
            if (ConfigManager.getInstance().getApplicationSettings().isBIOViaBrutto())
            {
                nettoArbeitseinkommen = ModulEinkommen.getArbeitseinkommenAktuellesJahr(kunde, vipa, false);
            }
            else
            {
                // The calculation date comes from the global application context, not from the
                // customer, and is read once here.
                decimal nettolohn = ModulEinkommen.getNettoLohnNachLohnsteuer(kunde, vipa,
                    AppContextProvider.getApplicationContext().getBerechnungsdatum()) * 12;
                // The annual value is handed in as an argument. Example: a monthly net after wage
                // tax of 2000 is passed as 24000.
                nettoArbeitseinkommen = ModulEinkommen.getNettoArbeitseinkommenAktuellesJahr(kunde, vipa, nettolohn);
            }
        }

        /// <summary>
        /// This and the other pension getters only forward to outputGRV, so they return whatever
        /// the empty output gives when no statutory pension applied.
        /// </summary>
        public decimal getRentenhoeheteilweiseBU()
        {
            return outputGRV.getRentenhoeheteilweiseBU();
        }

        public decimal getTeilweiseErwerbsminderungsrente()
        {
            return outputGRV.getTeilweiseErwerbsminderungsrente();
        }

        public decimal getVolleErwerbsminderungsrente()
        {
            return outputGRV.getVolleErwerbsminderungsrente();
        }

        public decimal getRentenhoeheWitwenrente()
        {
            return outputGRV.getRentenhoeheWitwenrente();
        }

        public decimal getRentenhoeheHalbwaisenrente()
        {
            return outputGRV.getRentenhoeheHalbwaisenrente();
        }

        public decimal getNettoArbeitseinkommen()
        {
            return nettoArbeitseinkommen;
        }

        /// <summary>
        /// The person and their biometric data are looked up afresh on each call; nothing is cached
        /// here.
        /// </summary>
        public decimal getBestehendeAbsicherungBU()
        {
            return kunde.getPerson(vipa).getBiometriedaten().getBestehendeAbsicherungBU();
        }

        public decimal getBestehendeAbsicherungEU()
        {
            return kunde.getPerson(vipa).getBiometriedaten().getBestehendeAbsicherungEU();
        }

        public decimal getBestehendeAbsicherungGrundfaehigkeit()
        {
            return kunde.getPerson(vipa).getBiometriedaten().getBestehendeAbsicherungGrundfaehigkeit();
        }

        public VorgabeAbsicherungsbedarf getBUVorgabeAbsicherungsbedarf()
        {
            return kunde.getPerson(vipa).getBiometriedaten().getBUVorgabeAbsicherungsbedarf();
        }

        public decimal getBuBedarfProzent()
        {
            return kunde.getPerson(vipa).getBiometriedaten().getBuBedarfProzent();
        }

        public decimal getBuBedarf()
        {
            return kunde.getPerson(vipa).getBiometriedaten().getBuBedarf();
        }

        public VorgabeAbsicherungsbedarf getHibliVorgabeAbsicherungsbedarf()
        {
            return kunde.getPerson(vipa).getBiometriedaten().getHibliVorgabeAbsicherungsbedarf();
        }

        public decimal getHibliBedarfProzent()
        {
            return kunde.getPerson(vipa).getBiometriedaten().getHibliBedarfProzent();
        }

        public decimal getHibliBedarf()
        {
            return kunde.getPerson(vipa).getBiometriedaten().getHibliBedarf();
        }

        public decimal getHibliZeitraumDeckungLuecke()
        {
            // Casts the stored coverage period to decimal, since the interface returns decimal.
            return kunde.getPerson(vipa).getBiometriedaten().getHibliZeitraumDeckungLuecke();
        }

        public decimal getHibliKredit()
        {
            return kunde.getPerson(vipa).getBiometriedaten().getHibliKredit();
        }

        public decimal getHibliBestehendeAbsicherung()
        {
            return kunde.getPerson(vipa).getBiometriedaten().getHibliBestehendeAbsicherung();
        }
    }
}
