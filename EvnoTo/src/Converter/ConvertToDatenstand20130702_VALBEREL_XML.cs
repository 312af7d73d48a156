using System;
using System.IO;

using Common_Base.Config;
using Common_Core.DatenKonvertierung;
using EvraRia.Util;

namespace EvnoTo.Converter
{
    /// <summary>
    /// Convert all Modules.
    /// </summary>
    public class ConvertToDatenstand20130702_VALBEREL_XML : ConvertToDatenstandYYYYMMDD
    {

        public ConvertToDatenstand20130702_VALBEREL_XML()
        {
            setDatenStandToConvert(new DateTimeJN(2013, 7, 2));
        }

        /// <summary>
        /// Deletes folders with the listed module names at any depth.
        /// </summary>
        public override void Convert(String kundeKlassenName, String strKundenGuid)
        {
            DirectoryInfo kundeDir = new DirectoryInfo(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() +
                strKundenGuid);
            // The list is captured before any deletion. Once a listed folder is deleted, entries
            // for folders inside it no longer exist and are skipped.
            DirectoryInfo[] dirs = kundeDir.GetDirectories("*", SearchOption.AllDirectories);

            foreach (DirectoryInfo item in dirs)
            {
                // The names are compared case-sensitively and must match exactly.
                if (item.Name == "DRAMEVAN" ||
                    item.Name == "FenleBex" ||
                    item.Name == "RRP" ||
                    item.Name == "BAVCheck" ||
                    item.Name == "EBT" ||
                    item.Name == "ASt" ||
                    item.Name == "BAVGR")
                {
                    if (Directory.Exists(item.FullName))
                        item.Delete(true);
                }
            }
        }

        public override void UpdateToDatenstand(String strKundenGuid)
        {
        }
    }
}
