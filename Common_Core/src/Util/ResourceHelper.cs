/*
 * Looks up embedded resources in the assemblies named by the application definition's
 * general-resources list, loading each from the startup path and returning the first hit. Every
 * method walks the list in order, so an earlier assembly wins when two contain the same name, and
 * each method returns null when no assembly has it. The path is plain string concatenation, so the
 * startup path or the list entry must supply the directory separator. Exceptions from
 * Assembly.LoadFile for a missing or invalid file are not caught and end the search.
 */
using System;
using Common_Base.Config;
using System.Reflection;
using System.IO;
using System.Drawing;

namespace Common_Core.Util
{
    public class ResourceHelper
    {
        public static Image getResourceImage(String imageName)
        {
            for (int i = 0; i < ConfigManager.getInstance().getApplicationDefinition().getGeneralResources().size(); i++)
            {
                String path = ConfigManager.getInstance().getApplicationSettings().getApplicationStartupPath() +
                    ConfigManager.getInstance().getApplicationDefinition().getGeneralResources().get(i);
                Assembly lbExecutingAssembly = System.Reflection.Assembly.LoadFile(path);

                //WICHTIG: die Methode prepends den Modulnamen der Assembly beim Resource
                //Zugriff.
                Stream resourceStream = lbExecutingAssembly.GetManifestResourceStream(Path.GetFileNameWithoutExtension(lbExecutingAssembly.ManifestModule.Name) + "." + imageName);
                Image image = null;

                // The lookup name is the module file name without extension plus a dot, so module
                // Resources.dll and image logo.png give Resources.logo.png.
                if (resourceStream != null)
                {
                    image = new Bitmap(resourceStream);
                    return image;
                }
                else if (!String.IsNullOrEmpty(imageName))
                {
                    // A second try with the bare name finds resources whose manifest name has no
                    // module prefix; it is skipped for null or empty names.
                    resourceStream = lbExecutingAssembly.GetManifestResourceStream(imageName);
                    if (resourceStream != null)
                    {
                        image = new Bitmap(resourceStream);
                        return image;
                    }
                }
            }
            return null;
        }

        public static Stream getResourceStream(String objectName)
        {
            for (int i = 0; i < ConfigManager.getInstance().getApplicationDefinition().getGeneralResources().size(); i++)
            {
                String path = ConfigManager.getInstance().getApplicationSettings().getApplicationStartupPath() +
                    ConfigManager.getInstance().getApplicationDefinition().getGeneralResources().get(i);
                Assembly lbExecutingAssembly = System.Reflection.Assembly.LoadFile(path);

                // Uses the same prefixed naming as getResourceImage but has no bare-name fallback;
                // the stream is returned open, and the caller owns it and must dispose it.
                Stream resource = lbExecutingAssembly.GetManifestResourceStream(Path.GetFileNameWithoutExtension(lbExecutingAssembly.ManifestModule.Name) + "." + objectName);

                if (resource != null)
                {
                    return resource;
                }
            }
            return null;
        }

        public static FileStream getResourceFile(String objectName)
        {
            for (int i = 0; i < ConfigManager.getInstance().getApplicationDefinition().getGeneralResources().size(); i++)
            {
                String path = ConfigManager.getInstance().getApplicationSettings().getApplicationStartupPath() +
                    ConfigManager.getInstance().getApplicationDefinition().getGeneralResources().get(i);
                Assembly lbExecutingAssembly = System.Reflection.Assembly.LoadFile(path);
                // Assembly.GetFile looks up a file listed in the assembly manifest by name, not an
                // embedded resource.
                FileStream stream = lbExecutingAssembly.GetFile(objectName);
                if (stream != null)
                {
                    return stream;
                }
            }
            return null;
        }
    }
}
