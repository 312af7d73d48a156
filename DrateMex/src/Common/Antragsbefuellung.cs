/*
 * Builds a ProposalParameter for a BIO product application from the customer and scenario data.
 * fillAntragBIO creates the insured client, the broker and a nested directDebit dictionary from
 * fillAccountData. Then, depending on the product name, it adds an owner client via
 * generateOwnerClient, overwrites the client's age and occupation fields from that product's
 * sub-scenario and hands the parameter to the product's PrintOffer. fillAccountData takes the
 * account holder's data either from a differing holder on the bank connection or from the
 * customer's own name and address. The parameter is returned in every case, also when no product
 * case matches.
 */
using System.Collections.Generic;
using static EvnoTo.BIO.Model.SzenarioDaten.OccupationList;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using EvnoTo.BIO.Model.SzenarioDaten;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using BriroBex.Common;
using SyraNor.Quotes.QuariNia.Contacts;
using static SyraNor.Quotes.QuariNia.Contacts.Contact_Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Types.Enums;

namespace DrateMex.Common
{
    /// <summary>
    /// Stateless; all members are static.
    /// </summary>
    public class Antragsbefuellung
    {
        /// <summary>
        /// Returns an outer dictionary with the single key "directDebit" holding flat "account.*"
        /// keys. Both branches add the same seven holder keys and the three bank keys follow, so
        /// consumers see one key set whoever holds the account. Dictionary.Add throws on a
        /// duplicate key, so each key may be added only once per call.
        /// </summary>
        private static IDictionary<string, IDictionary<string, object>> fillAccountData(Kunde kunde)
        {
            IDictionary<string, IDictionary<string, object>> dictParameter = new Dictionary<string, IDictionary<string, object>>();

            // Daten zu DirectDebit holen
            IDictionary<string, object> dictdirectDebit = new Dictionary<string, object>();
            // A differing account holder takes name and address from the bank connection;
            // otherwise the customer's own name and main address are used.
            if (kunde.getInteressent().getBankverbindung().isAbweichenderKontoinhaber())
            {
                // The salutation is a plain string here: only "Herr" and "Frau" map to a gender,
                // and every other value, including an empty one, becomes "company".
                switch (kunde.getInteressent().getBankverbindung().getAnrede())
                {
                    case "Herr":
                        dictdirectDebit.Add("account.accountHolderType", "male");
                        break;
                    case "Frau":
                        dictdirectDebit.Add("account.accountHolderType", "female");
                        break;
                    default:
                        dictdirectDebit.Add("account.accountHolderType", "company");
                        break;
                }
                dictdirectDebit.Add("account.name", kunde.getInteressent().getBankverbindung().getKontoinhaber());
                dictdirectDebit.Add("account.street", kunde.getInteressent().getBankverbindung().getAdresse().getStrasse());
                dictdirectDebit.Add("account.houseNumber", kunde.getInteressent().getBankverbindung().getAdresse().getHausnummer());
                dictdirectDebit.Add("account.postCode", kunde.getInteressent().getBankverbindung().getAdresse().getPlz());
                dictdirectDebit.Add("account.town", kunde.getInteressent().getBankverbindung().getAdresse().getOrt());
                dictdirectDebit.Add("account.country", kunde.getInteressent().getBankverbindung().getAdresse().getLand());
            }
            else
            {
                // Here the salutation is the Anrede enum; any value other than MANN or FRAU also
                // maps to "company".
                switch (kunde.getInteressent().getAnrede())
                {
                    case Anrede.MANN:
                        dictdirectDebit.Add("account.accountHolderType", "male");
                        break;
                    case Anrede.FRAU:
                        dictdirectDebit.Add("account.accountHolderType", "female");
                        break;
                    default:
                        dictdirectDebit.Add("account.accountHolderType", "company");
                        break;
                }
                // The name is first name, a space, then surname, e.g. Vorname "A" and Name "B"
                // give "A B"; the differing-holder branch uses the Kontoinhaber string as stored.
                dictdirectDebit.Add("account.name", kunde.getInteressent().getVorname() + " " + kunde.getInteressent().getName());
                dictdirectDebit.Add("account.street", kunde.getAdresse().getStrasse());
                dictdirectDebit.Add("account.houseNumber", kunde.getAdresse().getHausnummer());
                dictdirectDebit.Add("account.postCode", kunde.getAdresse().getPlz());
                dictdirectDebit.Add("account.town", kunde.getAdresse().getOrt());
                dictdirectDebit.Add("account.country", kunde.getAdresse().getLand());
            }

            // IBAN, BIC and bank name always come from the customer's bank connection, whoever
            // holds the account.
            dictdirectDebit.Add("account.IBAN", kunde.getInteressent().getBankverbindung().getIban());
            dictdirectDebit.Add("account.BIC", kunde.getInteressent().getBankverbindung().getBic());
            dictdirectDebit.Add("account.bankName", kunde.getInteressent().getBankverbindung().getBankName());

            dictParameter.Add("directDebit", dictdirectDebit);
            return dictParameter;
        }
        /// <summary>
        /// The produkt string must match a case label exactly. An unknown value returns a parameter
        /// with client, broker and account data but no owner client, and no PrintOffer is called.
        /// The cast throws if the current scenario is not a BIOSzenario.
        /// </summary>
        public static ProposalParameter fillAntragBIO(Kunde kunde, string produkt)
        {

            BIOSzenario szenario = (BIOSzenario)kunde.getSzenario();
            ProposalParameter proposalParameter = new ProposalParameter();

            // Both occupation lookups run for every product, even though each case reads only one
            // of them.
            OccupationGFVSKV occupationGFVSKV = szenario.getOccupcationList().getOccupationGFVSKV(szenario.getBerufGFVSKV());
            OccupationBU occupationBU = szenario.getOccupcationList().getOccupationBU(szenario.getBerufBU());

            //Erstelle Client-Objekt.
            Client client = BriroBex.Common.CLHelper.generateClient(
                                            true,                                                           //onlyDebugserver
                                            0,                                                              //age
                                            kunde.getInteressent().getGeschlecht(),                         //gender
                                            kunde.getInteressent().isRaucher(),                             //isSmoker
                                            false,                                                          //isComplex
                                            kunde.getInteressent().getTitel(),                              //title
                                            kunde.getInteressent().getVorname(),                            //forenames
                                            kunde.getInteressent().getName(),                               //surname
                                            kunde.getInteressent().getGeburtsdatum(),                       //birthday
                                            kunde.getAdresse(),                                 //Adresse
                                            kunde.getKontaktdaten(),                       //Kontaktdaten
                                            string.Empty,                                                   //clientId
                                            -1,                                                             //maritalStatus
                                            -1,                                                             //availableResourcesCustomValue
                                            kunde.isVerheiratet(),                                          //isMarried
                                            kunde.getInteressent().getBerufsgruppe(),                       //Berufsgruppe
                                            kunde.getInteressent().getNationalitaet(),                      //nationality
                                            kunde.getInteressent().getGeburtsland(),                        //countryOfBirth
                                            DeskworkAllocation.ZeroToNinetyFivePercent,                     //clientDeskWorkAllocation
                                            EducationLevels.University,                                     //clientEducationLevel
                                            67);                                                            // maxAge

            proposalParameter.setClient(client);
            proposalParameter.setBroker(BriroBex.Common.CLHelper.generateBroker(true));
            // Account data is attached before the product switch, so it is already on the
            // parameter when PrintOffer receives it.
            proposalParameter.setOptionalData(Antragsbefuellung.fillAccountData(kunde));
            switch (produkt)
            {
                // Each case sets the owner client first. It then overwrites the age passed to
                // generateClient with the exact age at that product's insurance start, fills the
                // occupation fields, and calls PrintOffer last so it receives the parameter with
                // all of that product's fields set.
                case "Grundfähigkeitsversicherung":
                    generateOwnerClient(proposalParameter, szenario.getGFV().getAntragsteller());
                    proposalParameter.getClient().Age = kunde.getInteressent().getAlterExakt(szenario.getGFV().getVersicherungsbeginn());
                    proposalParameter.getClient().OccupationDetails.OccupationGroup = szenario.getGFV().getOccupationGroup(occupationGFVSKV.GFV);
                    proposalParameter.getClient().OccupationDetails.Occupation = occupationGFVSKV.Name;
                    szenario.getGFV().PrintOffer(null, proposalParameter);
                    break;
                // Uses the same GFV sub-scenario and exactly the same steps as the previous case.
                case "Premium Grundfähigkeitsschutz":
                    generateOwnerClient(proposalParameter, szenario.getGFV().getAntragsteller());
                    proposalParameter.getClient().Age = kunde.getInteressent().getAlterExakt(szenario.getGFV().getVersicherungsbeginn());
                    proposalParameter.getClient().OccupationDetails.OccupationGroup = szenario.getGFV().getOccupationGroup(occupationGFVSKV.GFV);
                    proposalParameter.getClient().OccupationDetails.Occupation = occupationGFVSKV.Name;
                    szenario.getGFV().PrintOffer(null, proposalParameter);
                    break;
                // SKV sets OccupationClass from the entry's SKV value, whereas the GFV cases set
                // OccupationGroup from the GFV value of the same occupation entry.
                case "Schwere Krankheiten Vorsorge":
                    generateOwnerClient(proposalParameter, szenario.getSKV().getAntragsteller());
                    proposalParameter.getClient().Age = kunde.getInteressent().getAlterExakt(szenario.getSKV().getVersicherungsbeginn());
                    proposalParameter.getClient().OccupationDetails.OccupationClass = occupationGFVSKV.SKV;
                    proposalParameter.getClient().OccupationDetails.Occupation = occupationGFVSKV.Name;
                    szenario.getSKV().PrintOffer(null, proposalParameter);
                    break;
                // Only this product reads the BU occupation list, and it additionally sets
                // education, desk-work share and maximum retirement age from the BUS sub-scenario.
                case "Berufsunfähigkeitsschutz":
                    generateOwnerClient(proposalParameter, szenario.getBUS().getAntragsteller());
                    proposalParameter.getClient().Age = kunde.getInteressent().getAlterExakt(szenario.getBUS().getVersicherungsbeginn());
                    proposalParameter.getClient().OccupationDetails.OccupationClass = szenario.getBUS().getBerufClassBU(occupationBU.Name);
                    proposalParameter.getClient().OccupationDetails.OccupationGroup = occupationBU.Gefahrenstoffe;
                    proposalParameter.getClient().OccupationDetails.Occupation = occupationBU.Name;
                    proposalParameter.getClient().OccupationDetails.Education = szenario.getBUS().getEducation();
                    proposalParameter.getClient().OccupationDetails.DeskWorkAllocation = szenario.getBUS().getDeskWorkAllocation();
                    proposalParameter.getClient().OccupationDetails.MaxRetirementAge = szenario.getBUS().getVersicherungsalter();
                    szenario.getBUS().PrintOffer(null, proposalParameter);
                    break;
                // Risk life takes the occupation name from the GFV/SKV list and sets the
                // motorcyclist flag instead of an occupation class or group.
                case "RISIKOLEBEN":
                    generateOwnerClient(proposalParameter, szenario.getRLS().getAntragsteller());
                    proposalParameter.getClient().Age = kunde.getInteressent().getAlterExakt(szenario.getRLS().getVersicherungsbeginn());
                    proposalParameter.getClient().IsMotorcyclist = szenario.getRLS().isMotorcyclist();
                    proposalParameter.getClient().OccupationDetails.Occupation = occupationGFVSKV.Name;
                    szenario.getRLS().PrintOffer(null, proposalParameter);
                    break;

            };

            return proposalParameter;
        }

        /// <summary>
        /// Builds the owner client from the product's Antragsteller via CLHelper and stores it
        /// separately from the insured client; the age and occupation values set afterwards go to
        /// the client from getClient().
        /// </summary>
        private static void generateOwnerClient(ProposalParameter proposalParameter, Antragsteller antragsteller)
        {
            Client ownerClient = BriroBex.Common.CLHelper.generateOwnerClient(antragsteller);

            proposalParameter.setOwnerclient(ownerClient);

        }
    }
}
