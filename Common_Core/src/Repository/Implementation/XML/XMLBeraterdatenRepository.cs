/*
 * Keeps the single Beraterdaten record in Beraterdaten.xml under the configured adviser path. The
 * entity argument is ignored, so getFilePath passes null, and persist, remove and get all use the
 * same file.
 */
using Common_Base.Config;
using Common_Core.Model.Beraterdaten;
using Common_Core.Repository.Implementation.XML.Base;
using System;

namespace Common_Core.Repository.Implementation.XML
{
  public class XMLBeraterdatenRepository
    : XmlSingleEntityRepository<Beraterdaten>, IBeraterdatenRepository
  {
    protected override String getFilePath()
    {
      return getFilePathForEntity(null);
    }

    protected override String getFilePathForEntity(Beraterdaten entity)
    {
      // The configured folder is concatenated without adding a separator, so it must end with one
      // for the file to land inside that folder.
      return ConfigManager.getInstance().getApplicationSettings().getCommonPathBerater() + "Beraterdaten.xml";
    }

    protected override Type getEntityType()
    {
      return typeof(Beraterdaten);
    }
  }
}
