/*
 * Keeps the single Kunden record in KundenInfo.xml in the configured Kundendaten folder, beside
 * the per-customer folders of XMLKundeRepository. The entity argument is ignored, so all
 * operations use one file.
 */
using Common_Base.Config;
using Common_Core.Model.Kundendaten;
using Common_Core.Repository.Implementation.XML.Base;
using System;

namespace Common_Core.Repository.Implementation.XML
{
  public class XMLKundenRepository
    : XmlSingleEntityRepository<Kunden>, IKundenRepository
  {
    protected override String getFilePath()
    {
      return getFilePathForEntity(null);
    }

    protected override String getFilePathForEntity(Kunden entity)
    {
      return ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml";
    }

    protected override Type getEntityType()
    {
      return typeof(Kunden);
    }
  }
}
