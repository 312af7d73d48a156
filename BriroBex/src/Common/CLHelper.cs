using System;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using EvraRia.Util;
using SyraNor.Quotes.QuariNia.Contacts;

namespace BriroBex.Common
{
    /// <summary>
    /// Builds the quote engines' client and broker objects from the advisory program's data, and
    /// turns a growth rate in percent into the row index of the engines' growth rate table.
    /// </summary>
    public class CLHelper
    {
        // The growth rates of the engines' tables (Rates database, table GrowthRates), in table order.
        private static readonly double[] RENDITEN = { 0, 3, 6, 9 };
        private static readonly double[] RENDITEN_FKP_GROUP0 = { 0, 3, 6, 9 };
        private static readonly double[] RENDITEN_FKP_GROUP1 = { 2, 4, 6, 8 };
        private static readonly double[] RENDITEN_GIR_GROUP1 = { 1, 4, 6, 8 };

        /// <summary>
        /// The insured person of a quote. The occupation fields go to the occupation details:
        /// class (SKV, BUS), group (GFV, BUS) and maximum retirement age (BUS).
        /// </summary>
        public static Client generateClient(bool isPolicyOwner, int age, Geschlecht gender, bool isSmoker, bool isMotorcyclist,
                                            string title, string forenames, string surname, DateTimeJN birthday, IAdresse adresse,
                                            IKontaktdaten kontaktdaten, string occupation, int occupationClass, int occupationGroup,
                                            bool isMarried, Berufsgruppe? berufsgruppe, string nationality, string countryOfBirth,
                                            Contact_Enums.DeskworkAllocation deskWorkAllocation, Contact_Enums.EducationLevels educationLevel,
                                            int maxRetirementAge)
        {
            Client client = new Client();
            client.Age = age;
            client.Gender = gender == Geschlecht.WEIBLICH ? "1" : "0";
            client.IsNonSmoker = !isSmoker;
            client.IsMotorcyclist = isMotorcyclist;
            client.Title = title ?? string.Empty;
            client.FirstName = forenames ?? string.Empty;
            client.Surname = surname ?? string.Empty;
            if (birthday != null)
            {
                client.DateOfBirth = birthday.getDateTime();
            }
            if (adresse != null)
            {
                client.Street = adresse.getStrasse();
                client.HouseNumber = adresse.getHausnummer();
                client.PostCode = adresse.getPlz();
                client.Town = adresse.getOrt();
                client.Country = adresse.getLand();
            }
            if (kontaktdaten != null)
            {
                client.Telephone = kontaktdaten.getTelefon1();
                client.Email = kontaktdaten.getEmail();
            }
            client.Nationality = nationality ?? string.Empty;
            client.OccupationDetails.Occupation = occupation;
            client.OccupationDetails.OccupationClass = occupationClass;
            client.OccupationDetails.OccupationGroup = occupationGroup;
            client.OccupationDetails.DeskWorkAllocation = deskWorkAllocation;
            client.OccupationDetails.Education = educationLevel;
            client.OccupationDetails.MaxRetirementAge = maxRetirementAge;
            return client;
        }

        /// <summary>
        /// The policy owner from the applicant of a contract; the salutation ("Herr", "Frau" or
        /// "Firma") is its title, as the quotes' applicant carries it.
        /// </summary>
        public static Client generateOwnerClient(Antragsteller antragsteller)
        {
            Client owner = new Client();
            owner.Title = antragsteller.getAnrede() ?? string.Empty;
            owner.FirstName = antragsteller.getVorname() ?? string.Empty;
            owner.Surname = antragsteller.getName() ?? string.Empty;
            return owner;
        }

        /// <summary>
        /// The broker from the adviser's data (Beraterdaten); displayBrokerAgNo decides whether
        /// the printout shows the broker's agency number (GP-Nummer).
        /// </summary>
        public static Broker generateBroker(bool displayBrokerAgNo)
        {
            var beraterdaten = UserConfigManager.getInstance().getBeraterdaten();
            var berater = beraterdaten.getBerater();
            Broker broker = new Broker();
            broker.CompanyLine1 = berater.getFirma();
            broker.ContactPerAddresse = (int)berater.getAnrede();
            broker.ContactPersonTitle = berater.getTitel();
            broker.ContactPerFirstName = berater.getVorname();
            broker.ContactPerSurname = berater.getName();
            broker.Street = berater.getAdresse().getStrasse();
            broker.HouseNumber = berater.getAdresse().getHausnummer();
            broker.PostCode = berater.getAdresse().getPlz();
            broker.Town = berater.getAdresse().getOrt();
            broker.Country = berater.getAdresse().getLand();
            broker.Telephone = berater.getKontaktdaten().getTelefon1();
            broker.Telefax = berater.getKontaktdaten().getFax();
            broker.Mobile = berater.getKontaktdaten().getHandy();
            broker.Email = berater.getKontaktdaten().getEmail();
            broker.BrokerAgNo = berater.getGpnummer();
            broker.IHK = beraterdaten.getRegisterstelle().getRegistrierungsnummer();
            broker.DisplayBrokAgNo = displayBrokerAgNo;
            return broker;
        }

        /// <summary>GNP, GNB and GNR: their four rates rise alike in every growth group.</summary>
        public static int getIndexOfRendite(double rendite)
        {
            return indexOf(RENDITEN, rendite);
        }

        public static int getIndexOfRenditeFKPGroup0(double rendite)
        {
            return indexOf(RENDITEN_FKP_GROUP0, rendite);
        }

        public static int getIndexOfRenditeFKPGroup1(double rendite)
        {
            return indexOf(RENDITEN_FKP_GROUP1, rendite);
        }

        public static int getIndexOfRenditeGIRGroup1(double rendite)
        {
            return indexOf(RENDITEN_GIR_GROUP1, rendite);
        }

        public static int getIndexOfRenditeGRP(double rendite)
        {
            return indexOf(RENDITEN, rendite);
        }

        /// <summary>
        /// The folder the quotes program (AngebotVALBEREL.exe) is installed in, with a closing
        /// separator: the folder of this program, as both are installed together.
        /// </summary>
        public static string getInstallLocation()
        {
            return AppDomain.CurrentDomain.BaseDirectory;
        }

        // The row of the nearest rate; of two as near, the lower.
        private static int indexOf(double[] renditen, double rendite)
        {
            int index = 0;
            for (int i = 1; i < renditen.Length; i++)
            {
                if (Math.Abs(renditen[i] - rendite) < Math.Abs(renditen[index] - rendite))
                {
                    index = i;
                }
            }
            return index;
        }
    }
}
