/*
 * Keeps a local folder of fund documents in step with a remote XML listing. DownloadXMLList saves
 * the listing as FundDocs.xml in LocalDirectory. ParseXMLList turns each File element into a
 * clsFundDoc in the shared static Documents list. UpdateDocuments then downloads each listed
 * document that has no local copy. All state is static, so LocalDirectory, SourceXMLName and
 * UseProxy must be set first, and the three calls must run in that order because ParseXMLList
 * reads the path that DownloadXMLList sets.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;

namespace SyraNor.Quotes.QuotesWebUtils
{
    public class clsFundDoc
    {
        public string DocumentName;
        public string DocumentWebPath;
        public string DateStamp;
        public string PremiumType;
        public string Term;
        public string FundName;
        
        public clsFundDoc()
        {
            
        }
        
        /// <summary>
        /// Reads the last four underscore-separated parts of the name from the end, so
        /// "pre_D1_Single_10_Growth.pdf" gives DateStamp "D1", PremiumType "Single", Term "10" and
        /// FundName "Growth". A name with fewer than four parts leaves all four fields null.
        /// </summary>
        public void Initialize(string name, string path)
        {
            DocumentName = name;
            DocumentWebPath = path;
            List<string> lParts;

            lParts = DocumentName.Split('_').ToList<string>();
            if (lParts.Count > 3)
            {
                FundName = lParts[lParts.Count - 1];
                Term = lParts[lParts.Count - 2];
                PremiumType = lParts[lParts.Count - 3];
                DateStamp = lParts[lParts.Count - 4];
                // Cuts the fund name at its first dot, which drops the file extension.
                if (FundName.Contains(".")) FundName = FundName.Split('.')[0];
            }
        }

        public string AsDocumentName() 
        {
            return DateStamp + "_" + PremiumType + "_" + Term + "_" + FundName;
        }

        /// <summary>
        /// Leaves out the date stamp, so DownloadFile can use this as a suffix to find other
        /// versions of the same premium type, term and fund.
        /// </summary>
        public string AsShortDocumentName()
        {
            return PremiumType + "_" + Term + "_" + FundName;
        }
    }

    public sealed class WebUtils
    {
        public static string ProxyAddress;
        public static int ProxyPort;
        public static string Domain;
        public static string Username;
        public static string Password;
        public static string LocalDirectory;
        public static string Portal;
        public static bool UseProxy = false;
        public static string SourceXMLName;
        /// <summary>
        /// DownloadFile rebuilds this from LocalDirectory before using it, so the value set here is
        /// never read by the code shown.
        /// </summary>
        public static string StagingDirectory = LocalDirectory + "\\Staging";
        /// <summary>
        /// Set by DownloadXMLList and read by ParseXMLList.
        /// </summary>
        static string LocalXMLFile;
        public static List<clsFundDoc> Documents = new List<clsFundDoc>();
        public static bool UseStaging = true;
        
        public static bool DownloadXMLList()
        {
            LocalXMLFile = LocalDirectory + "\\FundDocs.xml";
            try
            {
                // UseProxy:
                ProxyAddress = GetProxyServerName();
                // The address and port always come from the system default proxy, but they are
                // used only when UseProxy is true.
                ProxyPort = GetProxyServerPort();

                // make sure previous copy is completely removed:
                if (System.IO.File.Exists(LocalXMLFile)) System.IO.File.Delete(LocalXMLFile);

                // download using proxy if necessary:
                WebProxy proxy;
                WebClient client = new WebClient();
                if (UseProxy)
                {
                    proxy = new WebProxy(ProxyAddress, ProxyPort);
                    proxy.Credentials = CredentialCache.DefaultCredentials; 
                    client.Proxy = proxy;
                }
                Uri SrcXmlUri;
                // The listing location may be absolute or relative.
                Uri.TryCreate(SourceXMLName, UriKind.RelativeOrAbsolute, out SrcXmlUri); 
                client.DownloadFile(SrcXmlUri, LocalXMLFile);                                 
            }
            catch (Exception exTag)
            {
                // Any failure, including a failed proxy lookup or a failed download, returns
                // false.
                return false;
            }
            if (!System.IO.File.Exists(LocalXMLFile))
                return false;
            else
                return true;
        }

        public static string GetProxyServerName()
        {
            string name;
            try
            {
                // When there is no default proxy the lookup throws, and the name falls back to an
                // empty string.
                name = WebProxy.GetDefaultProxy().Address.Host;
            }
            catch (Exception exTag)
            {
                name = string.Empty;
            }
            
            return name;
        }

        public static int GetProxyServerPort()
        {
            int port;

            try
            {
                port = WebProxy.GetDefaultProxy().Address.Port;
            }
            catch (Exception exTag)
            {
                // Port 80 is the fallback when the default proxy cannot be read.
                port = 80;
            }
            return port;
        }

        public static bool DownloadFile(string source, string destination)
        {
            // Makes sure LocalDirectory ends in a backslash, so StagingDirectory becomes
            // LocalDirectory plus "Staging", a subfolder that is created on demand.
            if (!LocalDirectory.EndsWith("\\")) LocalDirectory += "\\";
            StagingDirectory = LocalDirectory;
            if (!StagingDirectory.EndsWith("\\")) StagingDirectory += "\\";
            StagingDirectory += "Staging";
            if (!System.IO.Directory.Exists(StagingDirectory)) System.IO.Directory.CreateDirectory(StagingDirectory);

            // Rejects a destination that resolves outside either folder, such as "..\\x.pdf".
            if (!IsInsideFolder(LocalDirectory, LocalDirectory + destination) ||
                !IsInsideFolder(StagingDirectory, StagingDirectory + "\\" + destination))
                return false;

            string local;
                
            local = destination;
            // A bare file name is placed under LocalDirectory, while a name that contains a
            // backslash is checked as given.
            if (!local.Contains("\\")) local = LocalDirectory + local;

            // An existing file counts as success, and no download is made.
            if (System.IO.File.Exists(local))
                    return true;

            // download using proxy if necessary:
            WebProxy proxy;
            WebClient client = new WebClient();
            if (UseProxy)
            {
                proxy = new WebProxy(ProxyAddress, ProxyPort);
                proxy.Credentials = CredentialCache.DefaultCredentials;
                client.Proxy = proxy;
            }
            // The download goes to Staging first, so LocalDirectory only ever receives a file that
            // finished downloading.
            local = StagingDirectory + "\\" + destination;
            try
            {
                client.DownloadFile(source, local);
            }
            catch (Exception exTag)
            {
                return false;
            }
            if (!System.IO.File.Exists(local))
                return false;

            System.IO.File.Move(local, LocalDirectory + destination);
            if (!System.IO.File.Exists(LocalDirectory + destination))
                return false;

                clsFundDoc fundDocument = new clsFundDoc();
                fundDocument.Initialize(destination, source);
                // Example: for destination "pre_D2_Single_10_Growth.pdf" the pattern is
                // "*Single_10_Growth.pdf", which also matches an older
                // "pre_D1_Single_10_Growth.pdf".
                string searchPattern = "*" + fundDocument.AsShortDocumentName() + ".pdf";
                string[] existing = System.IO.Directory.GetFiles(LocalDirectory, searchPattern);
                // If the only match is the new file, there is nothing to prune.
                if (existing.Count() == 1)
                    return true;
                foreach (string existingFile in existing)
                {
                    // Full paths are compared so that the file just moved in survives while the
                    // other versions are deleted.
                    if (System.IO.Path.GetFullPath(existingFile) != System.IO.Path.GetFullPath(LocalDirectory + destination))
                        System.IO.File.Delete(existingFile);
                }

                return true;
        }

        private static bool IsInsideFolder(string folder, string path)
        {
            try
            {
                string baseFull = System.IO.Path.GetFullPath(folder);
                string separator = System.IO.Path.DirectorySeparatorChar.ToString();
                // The trailing separator stops a base such as "C:\\Docs" from matching
                // "C:\\Docs2\\a.pdf".
                if (!baseFull.EndsWith(separator)) baseFull += separator;
                string full = System.IO.Path.GetFullPath(path);
                return full.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase);
            }
            catch (Exception)
            {
                // A path that cannot be resolved is treated as outside the folder.
                return false;
            }
        }

        public static bool ParseXMLList()
        {
            System.Xml.XmlDataDocument XMLDoc = new System.Xml.XmlDataDocument();            
            // With no resolver set, external DTDs and entities are not fetched while loading.
            XMLDoc.XmlResolver = null;
            System.Xml.XmlNodeList nodes;            
            // The list is cleared first, so a missing listing file returns false and leaves
            // Documents empty.
            Documents.Clear();
            string path, name;
            clsFundDoc newDoc;

            if (!System.IO.File.Exists(LocalXMLFile)) return false;

            System.IO.FileStream f = new System.IO.FileStream(LocalXMLFile, System.IO.FileMode.Open, System.IO.FileAccess.Read);
            XMLDoc.Load(f);

            nodes = XMLDoc.GetElementsByTagName("File");

            for (int i = 0; i <= nodes.Count - 1; i++)
            {
                // The first child of each File element is taken as the document name and the
                // second as its web path.
                name = nodes[i].ChildNodes.Item(0).InnerText.Trim();
                path = nodes[i].ChildNodes.Item(1).InnerText.Trim();

                newDoc = new clsFundDoc();
                newDoc.Initialize(name, path);
                Documents.Add(newDoc);
            }
            f.Close();
            f.Dispose();
            return true;
        }

        public static bool UpdateDocuments()
        {
            foreach (clsFundDoc document in Documents)
            {
                bool LocalUpdate = false;
                // Uses the document name as a search pattern, so any matching file in
                // LocalDirectory counts as a local copy.
                string[] existing = System.IO.Directory.GetFiles(LocalDirectory, document.DocumentName);                
                if (existing.Count() < 1)
                    LocalUpdate = true;

                // The first failed download stops the loop and returns false, which leaves later
                // documents unchecked while keeping those already fetched.
                if (LocalUpdate)
                    if (!DownloadFile(document.DocumentWebPath, document.DocumentName))
                        return false;

                // else: ignore: local copy with correct name already exists
            }
            return true;
        }
    }
}
