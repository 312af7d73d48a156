/*
 * Converts between contacts Client objects and IpML persons and companies. When reading,
 * PopulatePolicyOwner fills a Client from the policy owner, preferring a person and falling back
 * to a company, which it marks with the title "Firma". When writing, SetApplicant and
 * SetLifeAssured create an applicant or life-assured reference whose href is the client's
 * ClientReference. They also add a person or company with that same value as id, so the reference
 * and its party stay linked. Gender is held as "0"/"1" codes on the Client and as enum names in
 * IpML. A life-assured person also gets a salutation prefix, a smoker flag and a gender.
 */
namespace SyraNor.IpML.Handler.Contact
{
    using System;
    using SyraNor.IpML.Domain;
    using SyraNor.IpML.Handler.Extension;
    using SyraNor.IpML.Handler.Utility;
    using SyraNor.Quotes.QuariNia.Contacts;

    using Constants = SyraNor.IpML.Constants;

    /// <summary>
    /// Maps between VALBEREL Contact classes and IpML classes.
    /// </summary>
    internal static class ClientMapper
    {
        public static void PopulatePolicyOwner(this IpML ipml, Client policyOwner)
        {
            // If the document has no person policy owner, the company owner is used; when that is
            // also missing, CompanyToClient does nothing and the client keeps its values.
            var ipmlPerson = IpMLUtils.GetPersonPolicyOwner(ipml);

            if (ipmlPerson != null)
            {
                PersonToClient(ipmlPerson, policyOwner);
            }
            else
            {
                var ipmlCompany = IpMLUtils.GetCompanyPolicyOwner(ipml); 
                CompanyToClient(ipmlCompany, policyOwner);
            }
        }

        public static void PersonToClient(this Person person, Client client)
        {
            if (person != null)
            {
                client.ClientReference = person.id;
                client.Title = person.title;
                client.FirstName = person.firstName;
                client.Surname = person.lastName;

                // The date of birth is copied only when it is flagged as specified, so an unset
                // IpML date leaves the client's existing value.
                if (person.dateOfBirthSpecified)
                {
                    client.DateOfBirth = person.dateOfBirth;
                }

                // The smoker value is inverted regardless of smokerSpecified, so an unspecified
                // false reads as a non-smoker.
                client.IsNonSmoker = !person.smoker;
                // Any gender other than Female, including null, becomes "0".
                client.Gender = GetGenderCode(person.gender);
                client.Nationality = person.nationality;
                client.MaritalStatus = person.relationshipStatus;

                // Occupation is copied only into an OccupationDetails the client already has; none
                // is created here.
                if (client.OccupationDetails != null)
                {
                    client.OccupationDetails.Occupation = person.occupation;
                    client.OccupationDetails.OccupationStatus = person.occupationStatus;
                }

                if (person.address != null)
                {
                    client.Country = person.address.country;
                    client.HouseNumber = person.address.houseNumber;
                    client.PostCode = person.address.postCode;
                    client.Street = person.address.street;
                    client.Town = person.address.town;
                }

                client.Email = person.email;
                client.Telephone = person.telephone;
            }
        }

        public static void SetApplicant(this IpML ipml, Client client)
        {
            if (client != null)
            {
                ipml.applicant = new Applicant();
                ipml.applicant.href = client.ClientReference;

                // This is an exact, case-sensitive match on the title that CompanyToClient writes
                // for a company owner, so such a client is written back as a company rather than a
                // person.
                if (client.Title == "Firma")
                {
                    var ipmlCompany = new Company();
                    CompanyFromClient(ipmlCompany, client);
                    IpMLUtils.AddCompany(ipml, ipmlCompany);
                }
                else
                {
                    // Applicant persons are built without a salutation prefix, a smoker flag or a
                    // gender.
                    AddPerson(ipml, client, false);
                }
            }
        }

        public static void SetLifeAssured(this IpML ipml, Client client, Constants.ST_LifeAssuredType type)
        {
            if (client != null)
            {
                var lifeAssured = new LifeAssured();
                lifeAssured.href = client.ClientReference;
                lifeAssured.type = type.EnumName();

                IpMLUtils.AddLifeAssured(ipml, lifeAssured);
                // A life assured is always written as a person, even when the client's title is
                // "Firma".
                AddPerson(ipml, client, true);
            }
        }

        #region HELPER METHODS

        private static void CompanyToClient(Company company, Client client)
        {
            if (company != null)
            {
                client.ClientReference = company.id;
                // Company clients have no first name; the company name goes into Surname, and
                // CompanyFromClient reads it back from there.
                client.Title = "Firma";
                client.Surname = company.name;

                if (company.address != null)
                {
                    client.Country = company.address.country;
                    client.HouseNumber = company.address.houseNumber;
                    client.PostCode = company.address.postCode;
                    client.Street = company.address.street;
                    client.Town = company.address.town;
                }

                client.Email = company.email;
                client.Telephone = company.telephone;
            }
        }

        private static void AddPerson(IpML ipml, Client client, bool isLifeAssured)
        {
            var person = new Person();
            PersonFromClient(person, client, isLifeAssured);
            IpMLUtils.AddPerson(ipml, person);
        }

        private static void PersonFromClient(Person person, Client client, bool isLifeAssured)
        {
            if (client != null)
            {
                person.id = client.ClientReference;

                if (isLifeAssured)
                {
                    // Salutation text and title are joined and trimmed: Addresse "1" with Title
                    // "Dr." gives "Frau Dr.", while Addresse "2" or an unknown code with a null
                    // title gives an empty title.
                    person.title = (GetAddresseText(client.Addresse) + " " + client.Title).Trim();
                }
                else
                {
                    person.title = client.Title;
                }

                person.firstName = client.FirstName;
                person.lastName = client.Surname;

                // DateOfBirth is nullable, and only a present value sets the date and its
                // specified flag; otherwise the flag is not touched.
                if (client.DateOfBirth != null)
                {
                    person.dateOfBirth = client.DateOfBirth.Value;
                    person.dateOfBirthSpecified = true;
                }

                if (isLifeAssured)
                {
                    person.smoker = !client.IsNonSmoker;
                    person.smokerSpecified = true;
                    // Only life-assured persons get a gender and a smoker flag marked as
                    // specified; for applicants smokerSpecified is set to false.
                    person.gender = GetGenderName(client.Gender);
                }
                else
                {
                    person.smokerSpecified = false;
                }

                person.nationality = client.Nationality;
                person.relationshipStatus = client.MaritalStatus;

                if (client.OccupationDetails != null)
                {
                    person.occupation = client.OccupationDetails.Occupation;
                    person.occupationStatus = client.OccupationDetails.OccupationStatus;
                }

                // An address is always attached, even if every client address field is null.
                person.address = new SyraNor.IpML.Domain.Address();
                person.address.country = client.Country;
                person.address.houseNumber = client.HouseNumber;
                person.address.postCode = client.PostCode;
                person.address.street = client.Street;
                person.address.town = client.Town;
                person.email = client.Email;
                person.telephone = client.Telephone;
            }
        }

        private static void CompanyFromClient(Company company, Client client)
        {
            if (client != null)
            {
                company.id = client.ClientReference;
                company.name = client.Surname;
                company.address = new SyraNor.IpML.Domain.Address();
                company.address.country = client.Country;
                company.address.houseNumber = client.HouseNumber;
                company.address.postCode = client.PostCode;
                company.address.street = client.Street;
                company.address.town = client.Town;
                company.email = client.Email;
                company.telephone = client.Telephone;
            }
        }

        private static string GetGenderCode(string genderName)
        {
            // NameIs compares without regard to case, so "female" and "FEMALE" both give "1".
            if (Constants.ST_Gender.Female.NameIs(genderName))
            {
                return "1";     // Female
            }
            else
            {
                return "0";     // Male
            }
        }

        private static string GetGenderName(string genderCode)
        {
            // Only "1" maps to Female; "0", null or any other value gives Male.
            if (genderCode == "1")
            {
                return Constants.ST_Gender.Female.EnumName();      // Female
            }
            else
            {
                return Constants.ST_Gender.Male.EnumName();      // Male
            }
        }

        private static string GetAddresseText(string addresse)
        {
            var addresseText = string.Empty;

            // Codes "0" and "1" become "Herr" and "Frau"; "2" and any other value, including null,
            // give an empty string.
            if (addresse == "0")
            {
                addresseText = "Herr";
            }
            else if (addresse == "1")
            {
                addresseText = "Frau";
            }
            else if (addresse == "2")
            {
                addresseText = string.Empty;
            }

            return addresseText;
        }
        #endregion HELPER METHODS
    }
}
