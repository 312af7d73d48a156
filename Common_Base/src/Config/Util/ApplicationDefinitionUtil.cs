/*
 * Loads the application definition from ApplicationDefinition.xml in the given folder. When the
 * file is missing it falls back to a newly constructed default, and writes that default out only
 * if createFile is true. Afterwards, a non-null log configuration path from the definition is
 * handed to log4net, so logging is set up as a side effect of every call.
 */
using System.IO;
using Common_Base.Config.Entities;
using EvraRia.IO;
using log4net.Config;

namespace Common_Base.Config.Util
{
    /* ApplicationDefinitionUtil, Öffentliche Klasse */
    public class ApplicationDefinitionUtil
    {
        /* Konstanten */

        private const string APPLICATION_DEFINITION_FILENAME = "ApplicationDefinition.xml";


        /* Öffentliche Methoden */

        public static ApplicationDefinition getInstance(string applicationDefinitionPfad, bool createFile)
        {
            ApplicationDefinition applicationDefinition = new ApplicationDefinition();

            string applicationDefinitionPath = FileUtilJN.concatenateFilePath(applicationDefinitionPfad,
                                                                              APPLICATION_DEFINITION_FILENAME);

            if (FileUtilJN.existsFile(applicationDefinitionPath))
            {
                applicationDefinition = (ApplicationDefinition) XMLSerializerJN.deserialize(
                                                                    typeof (ApplicationDefinition),
                                                                    applicationDefinitionPath);
            }
            else if (createFile)
            {
                XMLSerializerJN.serialize(applicationDefinition, applicationDefinitionPath);
            }

            // Runs on every call, so repeated calls configure log4net again from the same file.
            if (applicationDefinition.getLogConfigPath() != null)
            {
                XmlConfigurator.Configure(new FileInfo(applicationDefinition.getLogConfigPath()));
            }

            return applicationDefinition;
        }
    }
}
