using Common_Base.Application;
using EvraRia.IO;
using System;

namespace Common_Core.Repository.Implementation.XML.Base
{
  /**
   * <p>Helper methods for XML-based repositories.</p>
   */
  public class XmlRepositoryUtils
  {
    /**
     * <p>Serializes the given entity as XML to the given file.</p>
     */
    public static void persist(Object entity, String file)
    {
      // Folders are created only when the application context allows it; otherwise the target
      // folder must already exist.
      if (AppContextProvider.CreateFolders)
      {
        FileUtilJN.createFolder(file);
      }

      String tempFile = file + ".tmp";
      XMLSerializerJN.serialize(entity, tempFile);

      // The old file is deleted only after the new content has been written successfully.
      if (FileUtilJN.existsFile(file))
      {
        FileUtilJN.deleteFile(file);
      }

      System.IO.File.Move(tempFile, file);
    }

    /**
     * <p>Deletes the entity in the given file.</p>
     */
    public static void remove(Object entity, String file)
    {
      // A missing file is not an error; nothing happens.
      if (FileUtilJN.existsFile(file))
      {
        FileUtilJN.deleteFile(file);
      }
    }

    /**
     * <p>Gets the entity contained in the given file.</p>
     */
    public static Object get(Type type, String file)
    {
      // A missing file yields null instead of an exception, and callers must handle that.
      if (FileUtilJN.existsFile(file))
      {
        return XMLSerializerJN.deserialize(type, file);
      }
      else
      {
        return null;
      }
    }
  }
}
