/*
 * Maps the current customer's data and the caller's parameters into an SKV_Input, runs
 * Calc_SKV.berechne_SKV and returns just its quote. The customer is read lazily from the
 * application context and cached, occupation data comes from the scenario's occupation list, and
 * the generated client is used as both insured person and policy owner.
 */
using System;
using EvnoTo.BIO.Model.SzenarioDaten;
using Common_Base.Application;
using Common_Core.ApplicationContext;
using Common_Core.Model.Kundendaten;
using SyraNor.Quotes.QuariNia.Contacts;
using BriroBex.Common;
using BriroBex.SKV;
using static SyraNor.Quotes.QuariNia.Contacts.Contact_Enums;
using EvraRia.Util;
using SyraNor.Quotes.QuariNia.Products.SKV;

namespace EvnoTo.BIO.Calc_Mapper
{
    public class Calc_SKV_Mapper
    {
        private Kunde kunde;

        private Kunde getKunde()
        {
            if (kunde == null)
            {
                this.kunde = ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde();
            }
            return kunde;
        }

        public SKV_Quote berechne(int erhoehung, decimal skv_leistung, int ziellaufzeit, bool lebenslang, bool minbeitrag, DateTimeJN versicherungsbeginn, BriroBex.Common.OfferParameter offerParameter, BriroBex.Common.ProposalParameter proposalParameter)
        {

            SKV_Input skv_Input = new SyraNor.Quotes.QuariNia.Products.SKV.SKV_Input();
            BIOSzenario szenario = (BIOSzenario)getKunde().getSzenario();
            BIO.Model.SzenarioDaten.OccupationList.OccupationGFVSKV berufstabelleGFVSKV = szenario.getOccupcationList().getOccupationGFVSKV(szenario.getBerufGFVSKV());

            // Unlike the GFV mapper, this passes the SKV class of the occupation, and -1 takes the
            // place of the GFV occupation group.
            var client = CLHelper.generateClient(false, getKunde().getInteressent().getAlterExakt(versicherungsbeginn), getKunde().getInteressent().getGeschlecht(),
                getKunde().getInteressent().isRaucher(), false, string.Empty, string.Empty, string.Empty,
                getKunde().getInteressent().getGeburtsdatum(), null, null, berufstabelleGFVSKV.Name, berufstabelleGFVSKV.SKV, -1, getKunde().isVerheiratet(), getKunde().getInteressent().getBerufsgruppe(),
                string.Empty, string.Empty, DeskworkAllocation.Empty, EducationLevels.Level0, 67);

            // With minbeitrag, the rounded skv_leistung becomes the basis amount under basis 1 and
            // life cover is set to zero; otherwise basis 0 with amount 0 is used, and the rounded
            // skv_leistung goes into the serious-illness sum instead.
            if (minbeitrag)
            {
                skv_Input.CalculationBasis = 1;
                skv_Input.CalculationBasisAmount = skv_leistung.roundDefault();
                skv_Input.Life1SumAssuredLifeCover = 0M;
            }
            else
            {
                skv_Input.CalculationBasis = 0;
                skv_Input.CalculationBasisAmount = 0;
                skv_Input.Life1SumAssuredSeriousIllness = skv_leistung.roundDefault();
            }

            // The rate is sent as text, so 3 becomes "3%"; the code is 1 only for exactly 3 and 0
            // for every other value, such as 0 or 5.
            skv_Input.IndexationRate = erhoehung + "%";
            if (erhoehung == 3)
            {
                skv_Input.IndexationRateCode = 1;
            }
            else
            {
                skv_Input.IndexationRateCode = 0;
            }
            skv_Input.Life1CoverOption = 2;
            skv_Input.Life1SeriousIllnessRatio = 100;
            skv_Input.Life1TotalBenefitsRatio = 1;
            skv_Input.LifeAssured1 = client;
            skv_Input.PolicyOwner = client;
            skv_Input.PolicyStartDate = versicherungsbeginn.getDateTime();
            skv_Input.PolicyTerm = ziellaufzeit;
            // Convert.ToInt32 turns the flag into 1 for true and 0 for false.
            skv_Input.WholeOfLife = Convert.ToInt32(lebenslang);

            var ausgabeQuote = Calc_SKV.berechne_SKV(skv_Input, offerParameter, proposalParameter);
            return ausgabeQuote.Quote;
        }
    }
}
