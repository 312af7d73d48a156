/*
 * Copies broker contact data between a contacts Broker and the IpML document model in both
 * directions. Inbound, PersonToBroker and CompanyToBroker fill an existing Broker from an IpML
 * person and company, and each writes only its own fields. Outbound, SetBroker creates new IpML
 * broker and brokerage entries and builds a person and a company from the same Broker. Each of
 * those gets the href of its entry as id. The private helpers translate between the Broker's
 * numeric salutation and the IpML gender name.
 */
namespace SyraNor.IpML.Handler.Contact
{
    using System;
    using SyraNor.IpML.Domain;
    using SyraNor.IpML.Handler.Extension;
    using SyraNor.Quotes.QuariNia.Contacts;

    using Constants = SyraNor.IpML.Constants;

    /// <summary>
    /// Maps between VALBEREL Contact classes and IpML classes.
    /// </summary>
    internal static class BrokerMapper
    {
        public static void PersonToBroker(Person ipmlPerson, SyraNor.IpML.Domain.Broker ipmlBroker, SyraNor.Quotes.QuariNia.Contacts.Broker broker)
        {
            // When either IpML object is null the broker is left unchanged; broker itself is
            // written without a check, so it has to be non-null.
            if (ipmlPerson != null && ipmlBroker != null)
            {
                broker.BrokerAgNo = ipmlBroker.gpNumber;
                // Gender text becomes a number: Male gives 0, Female gives 1, and empty or
                // unrecognised text gives 2.
                broker.ContactPerAddresse = GetAddresseFromGender(ipmlPerson.gender);
                broker.ContactPersonTitle = ipmlPerson.title;
                broker.ContactPerFirstName = ipmlPerson.firstName;
                broker.ContactPerSurname = ipmlPerson.lastName;
                broker.IHK = ipmlBroker.IHK;
                broker.Email = ipmlPerson.email;
                broker.Mobile = ipmlPerson.mobile;
                broker.Telefax = ipmlPerson.fax;
                broker.Telephone = ipmlPerson.telephone;
            }
        }

        public static void CompanyToBroker(Company ipmlCompany, SyraNor.Quotes.QuariNia.Contacts.Broker broker)
        {
            // Only CompanyLine1 is written here and CompanyLine2 keeps whatever it held, while
            // CompanyFromBroker joins both lines into one name.
            if (ipmlCompany != null)
            {
                broker.CompanyLine1 = ipmlCompany.name;
                if (ipmlCompany.address != null)
                {
                    broker.Country = ipmlCompany.address.country;
                    broker.HouseNumber = ipmlCompany.address.houseNumber;
                    broker.PostCode = ipmlCompany.address.postCode;
                    broker.Street = ipmlCompany.address.street;
                    broker.Town = ipmlCompany.address.town;
                }
            }
        }

        public static void SetBroker(IpML ipml, SyraNor.Quotes.QuariNia.Contacts.Broker broker)
        {
            if (broker != null)
            {
                // Any broker and brokerage already on ipml are replaced, and ipml must be
                // non-null.
                ipml.broker = new SyraNor.IpML.Domain.Broker();
                // The href is "h" plus a new GUID in N format (32 hex digits, no hyphens); the
                // person gets the same value as id, which links the broker entry to its person.
                ipml.broker.href = "h" + System.Guid.NewGuid().ToString("N");
                ipml.broker.gpNumber = broker.BrokerAgNo;
                ipml.broker.IHK = broker.IHK;
                var ipmlPerson = new Person();
                ipmlPerson.id = ipml.broker.href;
                PersonFromBroker(ipmlPerson, broker);
                Utility.IpMLUtils.AddPerson(ipml, ipmlPerson);

                ipml.brokerage = new Brokerage();
                // The brokerage gets its own GUID, so it and its company are linked separately
                // from the broker and person.
                ipml.brokerage.href = "h" + System.Guid.NewGuid().ToString("N");
                var ipmlCompany = new Company();
                ipmlCompany.id = ipml.brokerage.href;
                CompanyFromBroker(ipmlCompany, broker); 
                Utility.IpMLUtils.AddCompany(ipml, ipmlCompany);
            }
        }

        private static void PersonFromBroker(Person person, SyraNor.Quotes.QuariNia.Contacts.Broker broker)
        {
            if (broker != null)
            {
                person.gender = GetGenderFromAddresse(broker.ContactPerAddresse);
                person.title = broker.ContactPersonTitle;
                person.firstName = broker.ContactPerFirstName;
                person.lastName = broker.ContactPerSurname;
                person.email = broker.Email;
                person.mobile = broker.Mobile;
                person.fax = broker.Telefax;
                person.telephone = broker.Telephone;
            }
        }

        private static void CompanyFromBroker(Company company, SyraNor.Quotes.QuariNia.Contacts.Broker broker)
        {
            if (broker != null)
            {
                // Concatenation treats a null line as empty and Trim drops the joining space, so
                // CompanyLine1 "Acme" with CompanyLine2 null gives "Acme", and both null give an
                // empty name.
                company.name = (broker.CompanyLine1 + " " + broker.CompanyLine2).Trim();
                // A new Address is always attached, even when every broker address field is null.
                company.address = new SyraNor.IpML.Domain.Address();
                company.address.country = broker.Country;
                company.address.houseNumber = broker.HouseNumber;
                company.address.postCode = broker.PostCode;
                company.address.street = broker.Street;
                company.address.town = broker.Town;
            }
        }

        #region HELPER METHODS

        private static int GetAddresseFromGender(string gender)
        {
            // 2 is the fallback, so any non-empty text that matches neither gender name also
            // yields 2.
            var addresse = 2;

            if (string.IsNullOrEmpty(gender))
            {
                addresse = 2;
            }
            else if (Constants.ST_Gender.Male.NameIs(gender))
            {
                addresse = 0;
            }
            else if (Constants.ST_Gender.Female.NameIs(gender))
            {
                addresse = 1;
            }

            return addresse;
        }

        private static string GetGenderFromAddresse(int addresse)
        {
            // Only 0 and 1 produce a name; 2 and any other number give an empty string, so "Male"
            // maps to 0 and back to "Male", while an unrecognised gender comes back empty.
            var gender = string.Empty;

            if (addresse == 0)
            {
                gender = Constants.ST_Gender.Male.EnumName();
            }
            else if (addresse == 1)
            {
                gender = Constants.ST_Gender.Female.EnumName();
            }
            else if (addresse == 2)
            {
                gender = string.Empty;
            }

            return gender;
        }

        #endregion HELPER METHODS
    }

}
