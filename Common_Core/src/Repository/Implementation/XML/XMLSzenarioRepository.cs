/*
 * Keeps one Szenario per customer, program and scenario as an XML file. The path nests the
 * customer GUID folder, the current program identifier and the current scenario GUID. The Kunde
 * therefore selects the scenario through its current program and scenario information, not through
 * the entity.
 */
using Common_Base.Config;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Repository.Implementation.XML.Base;
using EvraRia.IO;
using System;

namespace Common_Core.Repository.Implementation.XML
{
  public class XMLSzenarioRepository
    :
    XmlRelatedEntityRepository<Szenario, Kunde>, ISzenarioRepository
  {
    /// <summary>
    /// Reads the scenario file as the given type, which must be Szenario or derive from it for the
    /// cast; a missing file gives null.
    /// </summary>
    public Szenario get(Kunde info, Type type)
    {
      String file = this.getFilePath(info);

      return (Szenario)XmlRepositoryUtils.get(type, file);
    }

    protected override String getFilePath(Kunde info)
    {
      String pathKundendaten = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten();
      String kundePath = pathKundendaten + info.getGuid() + FileUtilJN.SEPARATOR;
      String pragrammPath = kundePath + FileUtilJN.SEPARATOR + info.getAktuellesProgramm().getProgrammIdentifier() + FileUtilJN.SEPARATOR;
      // Requires getSzenarioInformationen() to be non-null. The scenario GUID is read twice, once
      // for the folder and once for the file name.
      String szenarioPath = pragrammPath + FileUtilJN.SEPARATOR + info.getSzenarioInformationen().getSzenarioGUID() + FileUtilJN.SEPARATOR;
      // Example: scenario GUID s1 gives a file named s1_s.xml inside that scenario's folder.
      return szenarioPath + FileUtilJN.SEPARATOR + @"" + info.getSzenarioInformationen().getSzenarioGUID() + @"_s.xml";
    }

    protected override Type getEntityType()
    {
      return typeof(Szenario);
    }
  }
}
