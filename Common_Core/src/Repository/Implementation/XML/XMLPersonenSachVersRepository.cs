/*
 * Keeps a customer's PersonenSachVers in PersonenSachVersicherungen.xml inside that customer's
 * GUID folder, the same folder XMLKundeRepository uses. The Kunde passed as info, which must be
 * non-null, decides the path; the entity does not.
 */
using Common_Base.Config;
using Common_Core.Model.Basisdaten.PersonenSachVersicherungen;
using Common_Core.Model.Kundendaten;
using Common_Core.Repository.Implementation.XML.Base;
using EvraRia.IO;
using System;

namespace Common_Core.Repository.Implementation.XML
{
  public class XMLPersonenSachVersRepository
    :
    XmlRelatedEntityRepository<PersonenSachVers, Kunde>, IPersonenSachVersRepository
  {
    protected override String getFilePath(Kunde info)
    {
      String pathKundendaten = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten();
      return pathKundendaten + info.getGuid() + FileUtilJN.SEPARATOR + @"PersonenSachVersicherungen.xml";
    }

    protected override Type getEntityType()
    {
      return typeof(PersonenSachVers);
    }
  }
}
