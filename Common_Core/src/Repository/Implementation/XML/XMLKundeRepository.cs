/*
 * Stores each Kunde in its own folder named after its identifier. Lookups use the identifier,
 * while writes use the GUID the entity reports, so that GUID must equal the identifier later used
 * with get.
 */
using Common_Base.Config;
using Common_Core.Model.Kundendaten;
using Common_Core.Repository.Implementation.XML.Base;
using EvraRia.IO;
using System;

namespace Common_Core.Repository.Implementation.XML
{
  public class XMLKundeRepository
    : XmlRepository<Kunde, String>, IKundeRepository
  {
    /// <summary>
    /// Reads the customer file as the given type, which must be Kunde or derive from it for the
    /// cast; a missing file gives null.
    /// </summary>
    public Kunde get(String identifier, Type type)
    {
      String file = getFilePathForIdentifier(identifier);

      return (Kunde)XmlRepositoryUtils.get(type, file);
    }

    protected override String getFilePathForIdentifier(String identifier)
    {
      String pathKundendaten = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten();
      // Example: identifier k1 gives <Kundendaten path>k1<separator>k1.xml, with the configured
      // path used exactly as returned.
      return pathKundendaten + identifier + FileUtilJN.SEPARATOR + @"" + identifier + @".xml";
    }

    protected override String getFilePathForEntity(Kunde entity)
    {
      // Requires a non-null entity, because its GUID is read to build the path.
      return this.getFilePathForIdentifier(entity.getGuid());
    }

    protected override Type getEntityType()
    {
      return typeof(Kunde);
    }
  }
}
