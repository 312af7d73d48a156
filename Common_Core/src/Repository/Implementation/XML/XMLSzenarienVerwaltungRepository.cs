/*
 * Keeps a customer's SzenarienVerwaltung in a file below the customer's GUID folder and a folder
 * named after the current program's identifier. Reads and writes therefore depend on which program
 * the Kunde currently reports.
 */
using Common_Base.Config;
using Common_Core.Model.Kundendaten;
using Common_Core.Repository.Implementation.XML.Base;
using EvraRia.IO;
using System;

namespace Common_Core.Repository.Implementation.XML
{
  public class XMLSzenarienVerwaltungRepository
    :
    XmlRelatedEntityRepository<SzenarienVerwaltung, Kunde>, ISzenarienVerwaltungRepository
  {
    protected override String getFilePath(Kunde info)
    {
      String pathKundendaten = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten();
      String kundePath = pathKundendaten + info.getGuid() + FileUtilJN.SEPARATOR;
      // Requires getAktuellesProgramm() to be non-null. Switching the current program switches the
      // file, so each program of the same customer has its own file.
      String pragrammPath = kundePath + FileUtilJN.SEPARATOR + info.getAktuellesProgramm().getProgrammIdentifier() + FileUtilJN.SEPARATOR;
      // The file name is the customer GUID followed by _sl.xml, e.g. g1_sl.xml for GUID g1.
      return pragrammPath + FileUtilJN.SEPARATOR + @"" + info.getGuid() + "_sl.xml";
    }

    protected override Type getEntityType()
    {
      return typeof(SzenarienVerwaltung);
    }
  }
}
