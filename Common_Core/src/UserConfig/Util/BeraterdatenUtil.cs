/*
 * Provides advisor data in three ways: through a repository keyed by the concrete class named in
 * the application definition, by reading the version number of the shipped Beraterdaten.xml, and
 * by merging the shipped file's entries into the user's copy. Saving persists through the same
 * repository.
 */
using System;
using System.IO;
using System.Xml;
using System.Xml.XPath;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Model.Beraterdaten;
using Common_Core.Repository;
using EvraRia.IO;
using Common_Core.Util;

namespace Common_Core.UserConfig.Util
{
    public class BeraterdatenUtil
    {
        /// <summary>
        /// The repository is fetched outside the try, so failures there propagate. Inside it, the
        /// configured class is instantiated and used only as a type key. Stored data of that type
        /// wins, a null lookup returns the blank instance, and any exception falls back to a plain
        /// base Beraterdaten.
        /// </summary>
        public static Beraterdaten getInstance()
        {
            IBeraterdatenRepository beraterdatenRepository = RepositoryFactory.getRepository<IBeraterdatenRepository>(typeof(IBeraterdatenRepository));
            try
            {
                Beraterdaten instance = (Beraterdaten)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getBeraterdatenCore());
                Beraterdaten beraterdaten = beraterdatenRepository.get(instance.GetType());

                if (beraterdaten == null)
                {
                    return instance;
                }
                else
                {
                    return beraterdaten;
                }
            }
            catch (Exception)
            {
                return new Beraterdaten();
            }
        }

        /// <summary>
        /// Returns -1 when the shipped file is absent. Otherwise it returns the integer text of the
        /// Beraterdaten/Version element, and a non-numeric value throws FormatException.
        /// </summary>
        public static int determineCommonBeraterdatenVersion()
        {
            int version = -1;
            String dataPath = ConfigManager.getInstance().getApplicationSettings().getApplicationPath() + "CommonApplicationData" + FileUtilJN.SEPARATOR + "Berater" + FileUtilJN.SEPARATOR + "Beraterdaten.xml";
            if (FileUtilJN.existsFile(dataPath))
            {
                XmlReaderSettings readerSettings = new XmlReaderSettings();
                readerSettings.DtdProcessing = DtdProcessing.Parse;
                // DTDs are parsed, but with no resolver, external resources they reference are not
                // loaded.
                readerSettings.XmlResolver = null;
                using (XmlReader reader = XmlReader.Create(dataPath, readerSettings))
                {
                    XPathDocument doc = new XPathDocument(reader);
                    XPathNavigator torte = doc.CreateNavigator();
                    XPathNavigator node = torte.SelectSingleNode("Beraterdaten/Version");
                    version = Convert.ToInt32(node.Value);
                }
            }
            return version;
        }

        /// <summary>
        /// Appends deep copies of every top-level element of the shipped file to the root of the
        /// user's file and saves it. Nothing is replaced, so running it twice adds the same
        /// elements twice.
        /// </summary>
        public static void updateExistingBeratendaten()
        {
            XmlDocument neueBeraterdaten = new XmlDocument();
            neueBeraterdaten.XmlResolver = null;
            neueBeraterdaten.Load(ConfigManager.getInstance().getApplicationSettings().getApplicationPath() + "CommonApplicationData" + FileUtilJN.SEPARATOR + "Berater" + FileUtilJN.SEPARATOR + "Beraterdaten.xml");

            XmlDocument eigeneBeraterdaten = new XmlDocument();
            eigeneBeraterdaten.XmlResolver = null;
            // No separator is added, so getCommonPathBerater must end with one.
            eigeneBeraterdaten.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathBerater() + "Beraterdaten.xml");
            foreach (XmlNode node in neueBeraterdaten.DocumentElement.ChildNodes)
                eigeneBeraterdaten.DocumentElement.AppendChild(eigeneBeraterdaten.ImportNode(node, true));
            eigeneBeraterdaten.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathBerater() + "Beraterdaten.xml");
        }

        public static void save(Beraterdaten beraterdaten)
        {
            IBeraterdatenRepository beraterdatenRepository = RepositoryFactory.getRepository<IBeraterdatenRepository>(typeof(IBeraterdatenRepository));
            beraterdatenRepository.persist(beraterdaten);
        }
    }
}
