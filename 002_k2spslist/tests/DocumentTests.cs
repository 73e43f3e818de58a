/*
 * Exercises the document, folder and version operations of the K2SPSList client against the
 * in-memory service that ServiceTest starts for each test, with the folders Docs and Docs/Sub
 * created first. Each expected success goes through the inherited Assert, which shows the
 * service's ErrorMessage when the result is false. Each expected refusal is checked by a false
 * result and a phrase of that message. The last two tests check that an unknown operation and an
 * unreachable server come out as exceptions instead.
 */
using System.Linq;
using System.Net;
using System.Text;
using System.Web.Services.Protocols;
using System.Xml.Linq;
using Xunit;

namespace k2spslist.Tests
{
    public class DocumentTests : ServiceTest
    {
        /// <summary>
        /// Two short contents that tell a document's first and later versions apart.
        /// </summary>
        private static readonly byte[] One = Encoding.UTF8.GetBytes("one"), Two = Encoding.UTF8.GetBytes("two");

        public DocumentTests()
        {
            // The service adds each prefix of the path as a folder, so this one call creates both
            // Docs and Docs/Sub.
            Assert(Client.CreateFolder(Root, "Docs/Sub", ref Error));
        }

        [Fact]
        public void Documents_AreUploadedReadListedAndDeleted()
        {
            // A trailing slash on the server URL and an empty site name still give the root site,
            // because the service trims slashes before joining the two.
            Assert(Client.UploadDocument(Root + "/", "", "Docs", "a.txt", One, false, ref Error));
            // The service decodes %-escapes, so this stores a document named "b c.txt".
            Assert(Client.UploadDocumentFromUrl(Root, "Docs/b%20c.txt", One, false, ref Error));
            // The same document is reached by a full URL in other case, because folder and
            // document keys are lowercased. With overWrite true, Two becomes its second version,
            // and the stored name keeps the case of the first upload.
            Assert(Client.UploadDocumentFromUrl(Root, Root + "/DOCS/B C.txt", Two, true, ref Error));
            byte[] bytes = null;
            // A site of "/" joins to the server URL plus a slash, which again is the root.
            Assert(Client.GetDocument(Root, "/", "Docs", "a.txt", ref bytes, ref Error));
            Xunit.Assert.Equal(One, bytes);
            // A read gives the latest version, here Two.
            Assert(Client.GetDocumentFromUrl(Root, "Docs/b c.txt", ref bytes, ref Error));
            Xunit.Assert.Equal(Two, bytes);
            // Only documents directly in Docs are listed, sorted by name.
            Xunit.Assert.Equal(new[] { "a.txt", "b c.txt" }, Client.GetFolderFiles(Root, "", "Docs", ref Error));
            Assert(Client.DeleteDocument(Root, "Docs", "a.txt", ref Error));
            Assert(Client.DeleteDocumentFromUrl(Root, "Docs/b c.txt", ref Error));
            // The ?? turns a null result, which a refused call gives, into an empty array so that
            // Empty still runs.
            Xunit.Assert.Empty(Client.GetFolderFiles(Root, "", "Docs", ref Error) ?? new string[0]);
        }

        [Fact]
        public void DocumentDetailAndVersions_DescribeTheDocumentAndGiveOldVersionsBack()
        {
            Assert(Client.UploadDocument(Root, "", "Docs", "a.txt", One, false, ref Error));
            // Uploading onto the same name with overWrite true adds version 2 instead of a new
            // document.
            Assert(Client.UploadDocument(Root, "", "Docs", "a.txt", Two, true, ref Error));
            XElement detail = XElement.Parse(Client.DocumentDetail(Root, "Docs", "a.txt", ref Error));
            Xunit.Assert.Equal(Root + "/Docs/a.txt", (string)detail.Attribute("Url"));
            Xunit.Assert.Equal("2", (string)detail.Attribute("Version"));
            // Naming the document by folder and file, or by URL, must give the same detail XML.
            Xunit.Assert.Equal(detail.ToString(), XElement.Parse(Client.DocumentDetailFromUrl(Root, "Docs/a.txt", ref Error)).ToString());
            XElement versions = XElement.Parse(Client.GetFileVersionsFromUrl(Root, "Docs/a.txt", ref Error));
            // Version ids count up from 1 in the order the contents were stored.
            Xunit.Assert.Equal(new[] { "1", "2" }, versions.Elements("Version").Select(v => (string)v.Attribute("Id")));
            byte[] bytes = null;
            // Version 1 still holds the first content after the overwrite.
            Assert(Client.GetDocVersionFromVersionId(Root, "Docs/a.txt", 1, ref bytes, ref Error));
            Xunit.Assert.Equal(One, bytes);
        }

        [Fact]
        public void CheckOutCheckInMetaDataAndStatus_ShowInTheDetail()
        {
            Assert(Client.UploadDocument(Root, "", "Docs", "a.txt", One, false, ref Error));
            Assert(Client.CheckOutDocument(Root, "Docs", "a.txt", ref Error));
            // Check-out records the login the server was started with.
            Xunit.Assert.Equal(Login, (string)XElement.Parse(Client.DocumentDetail(Root, "Docs", "a.txt", ref Error)).Attribute("CheckedOutBy"));
            // A second check-out is refused while the first one holds.
            Xunit.Assert.False(Client.CheckOutDocumentFromUrl(Root, "Docs/a.txt", ref Error));
            Xunit.Assert.Contains("already checked out", Error);
            // Each check-in adds a version with unchanged content and the given comment. This
            // upload plus two check-ins therefore ends at version 3.
            Assert(Client.CheckInDocument(Root, "Docs", "a.txt", "reviewed", ref Error));
            Assert(Client.CheckOutDocumentFromUrl(Root, "Docs/a.txt", ref Error));
            Assert(Client.CheckInDocumentFromUrl(Root, "Docs/a.txt", "again", ref Error));
            Assert(Client.SetDocumentMetaData(Root, "Docs", "a.txt", "<meta/>", ref Error));
            Assert(Client.SetDocumentStatus(Root, "Docs/a.txt", "Approved", "fine", ref Error));
            XElement detail = XElement.Parse(Client.DocumentDetailFromUrl(Root, "Docs/a.txt", ref Error));
            // With no holder, the detail writes an empty CheckedOutBy rather than leaving it out.
            Xunit.Assert.Equal("", (string)detail.Attribute("CheckedOutBy"));
            Xunit.Assert.Equal("3", (string)detail.Attribute("Version"));
            // The metadata was stored as text, so the element's Value gives back "<meta/>" itself.
            Xunit.Assert.Equal("Approved|fine|<meta/>", detail.Attribute("Status").Value + "|" + detail.Attribute("StatusComment").Value + "|" + detail.Element("MetaData").Value);
            Assert(Client.SetDocumentMetaDataFromURL(Root, "Docs/a.txt", "m2", ref Error));
            // The comment of the first check-in stays on version 2.
            Xunit.Assert.Contains("reviewed", Client.GetFileVersionsFromUrl(Root, "Docs/a.txt", ref Error));
        }

        [Fact]
        public void Folders_AreCreatedShownAsATreeAndDeletedWithTheirDocuments()
        {
            Assert(Client.CreateFolder(Root, "Other", ref Error));
            Assert(Client.UploadDocument(Root, "", "Docs/Sub", "a.txt", One, false, ref Error));
            XElement tree = XElement.Parse(Client.GetSiteFolderTree(Root, ref Error));
            // Sub is nested inside the Docs element, and each Folder's Url holds its full path
            // from the site rather than only its name.
            Xunit.Assert.Equal("Docs/Sub", (string)tree.Elements("Folder").Single(f => (string)f.Attribute("Name") == "Docs").Element("Folder").Attribute("Url"));
            // Deleting Docs also removes Docs/Sub and every document inside either folder.
            Assert(Client.DeleteFolder(Root, "Docs", ref Error));
            // Descendants walks the whole tree, so Other must be the only folder left anywhere.
            Xunit.Assert.Equal(new[] { "Other" }, XElement.Parse(Client.GetSiteFolderTree(Root, ref Error)).Descendants("Folder").Select(f => (string)f.Attribute("Url")));
            byte[] bytes = null;
            // The read fails because the folder no longer exists.
            Xunit.Assert.False(Client.GetDocument(Root, "", "Docs/Sub", "a.txt", ref bytes, ref Error));
        }

        [Fact]
        public void UploadOntoAnExistingDocumentWithoutOverWrite_IsRefused()
        {
            Assert(Client.UploadDocument(Root, "", "Docs", "a.txt", One, false, ref Error));
            Xunit.Assert.False(Client.UploadDocument(Root, "", "Docs", "a.txt", Two, false, ref Error));
            Xunit.Assert.Contains("already exists", Error);
        }

        [Fact]
        public void AMissingDocumentFolderOrSite_GivesFalseAndTheServicesMessage()
        {
            byte[] bytes = null;
            Xunit.Assert.False(Client.GetDocumentFromUrl(Root, "Docs/none.txt", ref bytes, ref Error));
            Xunit.Assert.Contains("no document none.txt", Error);
            Xunit.Assert.False(Client.UploadDocument(Root, "", "Nowhere", "a.txt", One, false, ref Error));
            Xunit.Assert.Contains("no folder Nowhere", Error);
            // A path under the root that was never made a site is refused as "no site".
            Xunit.Assert.False(Client.DeleteDocumentFromUrl(Root + "/nosite", "Docs/a.txt", ref Error));
            Xunit.Assert.Contains("no site", Error);
        }

        [Fact]
        public void CheckInOfADocumentThatIsNotCheckedOut_IsRefused()
        {
            Assert(Client.UploadDocument(Root, "", "Docs", "a.txt", One, false, ref Error));
            Xunit.Assert.False(Client.CheckInDocument(Root, "Docs", "a.txt", "", ref Error));
            Xunit.Assert.Contains("not checked out", Error);
        }

        /// <summary>
        /// A client with an operation the service doesn't have, called through the same SOAP Invoke
        /// as the client's real operations.
        /// </summary>
        private class ClientWithAnUnknownOperation : K2SPSList
        {
            [SoapDocumentMethod("SourceCode/NoSuchOperation", RequestNamespace = "SourceCode", ResponseNamespace = "SourceCode")]
            public bool NoSuchOperation(string SiteUrl)
            {
                // Invoke returns the response values as an array whose first element is the return
                // value.
                return (bool)Invoke("NoSuchOperation", new object[] { SiteUrl })[0];
            }
        }

        [Fact]
        public void AnOperationTheServerDoesNotHave_ThrowsSoapException()
        {
            // The client is pointed at the running server, so only the operation name differs from
            // a working call.
            var client = new ClientWithAnUnknownOperation { Url = Client.Url };
            Xunit.Assert.Contains("NoSuchOperation", Xunit.Assert.Throws<SoapException>(() => client.NoSuchOperation(Root)).Message);
        }

        [Fact]
        public void AnUnreachableServer_ThrowsWebException()
        {
            // Stopping the server first leaves the HTTP request nothing to connect to. xUnit calls
            // Dispose a second time after the test ends.
            Dispose();
            Xunit.Assert.Throws<WebException>(() => Client.DeleteFolder(Root, "Docs", ref Error));
        }
    }
}
