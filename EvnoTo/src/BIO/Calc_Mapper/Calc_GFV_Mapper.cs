/*
 * Builds a GFV_Input from the current customer's scenario and prospect data plus the caller's
 * parameters, hands it to Calc_GFV.berechne_GFV and returns only the resulting quote. The customer
 * is fetched once from the application context and cached in a field, so the mapper keeps using
 * that same customer for as long as it lives. The generated client record serves as both the life
 * assured and the policy owner.
 */
using EvnoTo.BIO.Model.SzenarioDaten;
using Common_Base.Application;
using Common_Core.ApplicationContext;
using Common_Core.Model.Kundendaten;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Products.GFV;
using BriroBex.Common;
using BriroBex.GFV;
using static SyraNor.Quotes.QuariNia.Contacts.Contact_Enums;
using SyraNor.Quotes.QuariNia.Enums;
using EvraRia.Util;


namespace EvnoTo.BIO.Calc_Mapper
{
    public class Calc_GFV_Mapper
    {
        private Kunde kunde;

        /// <summary>
        /// Fetches the customer from the application context on the first call and reuses it
        /// afterwards; the cast to IAppContextData throws if the context is of another type.
        /// </summary>
        private Kunde getKunde()
        {
            if (kunde == null)
            {
                this.kunde = ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde();
            }

            return kunde;
        }

        public GFV_Quote berechne(EvnoTo.BIO.Types.Enum.EnumCessationAge endalter, int karenzzeit, bool lebenslang, int erhoehungNachLeistung, bool erhoehungVorLeistung,
            decimal zielleistung, bool isPremium, DateTimeJN versicherungsbeginn, BriroBex.Common.OfferParameter offerParameter, BriroBex.Common.ProposalParameter proposalParameter, bool calcBenefit = false)
        {

            // The scenario must be a BIOSzenario; any other type makes this cast throw
            // InvalidCastException.
            BIOSzenario szenario = (BIOSzenario)getKunde().getSzenario();

            GFV_Input gfvInput = new SyraNor.Quotes.QuariNia.Products.GFV.GFV_Input(SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GFV);
            BIO.Model.SzenarioDaten.OccupationList.OccupationGFVSKV occupationGFVSKV = szenario.getOccupcationList().getOccupationGFVSKV(szenario.getBerufGFVSKV());

            var client = CLHelper.generateClient(false, getKunde().getInteressent().getAlterExakt(versicherungsbeginn), getKunde().getInteressent().getGeschlecht(), getKunde().getInteressent().isRaucher(), false,
                string.Empty, string.Empty, string.Empty, getKunde().getInteressent().getGeburtsdatum(), null, null, occupationGFVSKV.Name, -1, szenario.getGFV().getOccupationGroup(occupationGFVSKV.GFV),
                getKunde().isVerheiratet(), getKunde().getInteressent().getBerufsgruppe(), string.Empty, string.Empty,
                 DeskworkAllocation.Empty, EducationLevels.Level0, 67);

            // calcBenefit selects calculation basis 2, otherwise basis 0; in both cases
            // zielleistung, rounded by roundDefault, is the basis amount.
            if (calcBenefit)
            {
                gfvInput.CalculationBasis = 2;
            }
            else
            {
                gfvInput.CalculationBasis = 0;
            }
            gfvInput.CalculationBasisAmount = zielleistung.roundDefault();
            gfvInput.DeferredPeriod = karenzzeit;
            gfvInput.DeferredPeriodCode = karenzzeit;
            gfvInput.LifeAssured = client;

            // LifeLongCover is set only for the premium product; for the plain GFV product it
            // keeps whatever GFV_Input defaults to.
            if (isPremium)
            {
                gfvInput.LifeLongCover = lebenslang;
            }

            gfvInput.PolicyOwner = client;
            gfvInput.PolicyStartDate = versicherungsbeginn.getDateTime();
            gfvInput.PostClaimEscalation = erhoehungNachLeistung.ToString();
            gfvInput.PreClaimIndexation = erhoehungVorLeistung;

            // The code mirrors the flag: true gives 1 and false gives 0.
            if (erhoehungVorLeistung)
            {
                gfvInput.PreClaimIndexationCode = 1;
            }
            else
            {
                gfvInput.PreClaimIndexationCode = 0;
            }
            gfvInput.PremiumFrequency = 0;

            if (isPremium)
            {
                gfvInput.ProductId = SyraNor.Quotes.QuariNia.Enums.Calculator_Types.Premium;
            }
            else
            {
                gfvInput.ProductId = SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GFV;
            }
            // The underlying numeric value of the EnumCessationAge member is passed as the
            // retirement age.
            gfvInput.RetirementAge = (int)endalter;
            return Calc_GFV.berechne_GFV(gfvInput, offerParameter, proposalParameter).Quote;
        }
    }
}
