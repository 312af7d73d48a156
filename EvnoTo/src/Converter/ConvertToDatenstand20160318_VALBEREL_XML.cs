/*
 * Upgrades a customer's stored data to this converter's data level by deleting every direct
 * subfolder of the customer folder with all its contents, leaving files directly in that folder
 * untouched.
 */
using System;
using System.IO;

using Common_Base.Config;
using Common_Core.DatenKonvertierung;
using EvraRia.Util;

namespace EvnoTo.Converter
{
    /// <summary>
    /// Convert all modules.
    /// </summary>
    public class ConvertToDatenstand20160318_VALBEREL_XML : ConvertToDatenstandYYYYMMDD
    {
        public ConvertToDatenstand20160318_VALBEREL_XML()
        {
            setDatenStandToConvert(new DateTimeJN(2016, 3, 18));
        }

        public override void Convert(String kundeKlassenName, String strKundenGuid)
        {
            // The configured base path is joined to the GUID with no separator, so it must already
            // end with one.
            DirectoryInfo kundeDir = new DirectoryInfo(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() +
                strKundenGuid);
            DirectoryInfo[] dirs = kundeDir.GetDirectories("*", SearchOption.TopDirectoryOnly);

            foreach (DirectoryInfo item in dirs)
            {
                // A recursive delete, with no name filter and no existence check.
                item.Delete(true);
            }
        }

        public override void UpdateToDatenstand(String strKundenGuid)
        {
        }
    }
}
