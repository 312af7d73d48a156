/*
 * Tests the fund document refresh using two temporary folders, one served as the source and one as
 * the local copy, with every download going through file URIs. WebUtils is configured through
 * static properties. DownloadXMLList, ParseXMLList and UpdateDocuments then run in that order: the
 * list is fetched, parsed into Documents, and each listed file is downloaded unless it is already
 * present.
 */
using System;
using System.IO;
using SyraNor.Quotes.QuotesWebUtils;
using Xunit;

namespace SyraNor.Quotes.QuotesWebUtils.Tests
{
    public class WebUtilsTests : IDisposable
    {
        /// <summary>
        /// The Guid suffix keeps the folders apart between runs; Dispose deletes both together with
        /// their contents.
        /// </summary>
        private readonly string served = Path.Combine(Path.GetTempPath(), "funddocs-web-" + Guid.NewGuid());
        private readonly string local = Path.Combine(Path.GetTempPath(), "funddocs-local-" + Guid.NewGuid());

        public WebUtilsTests()
        {
            Directory.CreateDirectory(served);
            Directory.CreateDirectory(local);
        }

        public void Dispose()
        {
            Directory.Delete(served, true);
            Directory.Delete(local, true);
        }

        private string Serve(string name, string content)
        {
            File.WriteAllText(Path.Combine(served, name), content);
            // Returns a file URI, which the download code fetches like a web address.
            return new Uri(Path.Combine(served, name)).AbsoluteUri;
        }

        [Fact]
        public void RefreshFundDocuments_DownloadsNewDocumentsAndReplacesOlderCopies()
        {
            // This older copy of the same fund differs only in the date part of its name, and is
            // removed once the newer one is downloaded.
            File.WriteAllText(Path.Combine(local, "Fund_20200101_Single_10_Alpha.pdf"), "old");
            File.WriteAllText(Path.Combine(local, "Fund_20240101_Regular_20_Beta.pdf"), "kept");
            string alpha = Serve("Fund_20240101_Single_10_Alpha.pdf", "%PDF alpha");
            string beta = Serve("Fund_20240101_Regular_20_Beta.pdf", "%PDF beta");
            string list = Serve("FundDocs.xml", "<Files>"
                + "<File><Name>Fund_20240101_Single_10_Alpha.pdf</Name><Path>" + alpha + "</Path></File>"
                + "<File><Name>Fund_20240101_Regular_20_Beta.pdf</Name><Path>" + beta + "</Path></File>"
                + "</Files>");

            // These settings are static and persist across tests, so each test sets what it relies
            // on.
            WebUtils.LocalDirectory = local;
            WebUtils.SourceXMLName = list;
            WebUtils.UseProxy = false;

            Assert.True(WebUtils.DownloadXMLList());
            Assert.True(WebUtils.ParseXMLList());
            Assert.Equal(2, WebUtils.Documents.Count);
            // The fund name is the last underscore-separated part of the file name before the
            // extension.
            Assert.Equal("Alpha", WebUtils.Documents[0].FundName);
            Assert.True(WebUtils.UpdateDocuments());

            Assert.Equal("%PDF alpha", File.ReadAllText(Path.Combine(local, "Fund_20240101_Single_10_Alpha.pdf")));
            Assert.False(File.Exists(Path.Combine(local, "Fund_20200101_Single_10_Alpha.pdf")));
            // A document already present under its exact name is not fetched again.
            Assert.Equal("kept", File.ReadAllText(Path.Combine(local, "Fund_20240101_Regular_20_Beta.pdf")));
        }

        [Fact]
        public void DownloadFile_RefusesANameThatLeavesTheFolder()
        {
            WebUtils.LocalDirectory = local;
            string evil = Serve("evil.pdf", "x");
            // A relative name that climbs out of LocalDirectory is refused with false, and nothing
            // is written outside that folder.
            Assert.False(WebUtils.DownloadFile(evil, "..\\evil.pdf"));
            Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "evil.pdf")));
        }
    }
}
