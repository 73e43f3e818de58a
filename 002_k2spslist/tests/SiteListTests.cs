/*
 * Exercises the site, list, item, user, event and workspace operations of the K2SPSList client
 * against the in-memory service that ServiceTest starts for each test. Attributes pulls one
 * attribute from each matching element anywhere in a returned XML string, in document order, and
 * most checks compare that array. CreateWorkSpace makes a plain workspace for tests that need a
 * subsite. Refusals are checked by a false or null result and a phrase of the service's
 * ErrorMessage.
 */
using System;
using System.Linq;
using System.Xml.Linq;
using Xunit;

namespace k2spslist.Tests
{
    public class SiteListTests : ServiceTest
    {
        private static string[] Attributes(string xml, string element, string attribute)
        {
            // Descendants searches the whole tree, so nested elements are included too. An element
            // without the attribute gives null in the array.
            return XElement.Parse(xml).Descendants(element).Select(e => (string)e.Attribute(attribute)).ToArray();
        }

        private void CreateWorkSpace(string url)
        {
            string result = null;
            // STS#2 is among the templates the service offers. The workspace URL the call returns
            // in result is not needed here.
            Assert(Client.CreateWorkSpace(Root, url, "WS", "", "STS#2", false, false, ref result, ref Error));
        }

        [Fact]
        public void Sites_AreFoundResolvedAndListed()
        {
            CreateWorkSpace("ws");
            // The site can be named relative to the server URL.
            Assert(Client.ConnectToSite(Root, "ws", ref Error));
            // The site can also be given in full with an empty server URL. Site keys are
            // lowercased and trimmed of trailing slashes, so "WS/" matches ws.
            Assert(Client.ConnectToSite("", Root + "/WS/", ref Error));
            Xunit.Assert.True(Client.IsSite(Root + "/ws"));
            // A path below a site is not a site itself.
            Xunit.Assert.False(Client.IsSite(Root + "/ws/Docs"));
            // Of the sites whose URL is a prefix of the folder URL, the longest wins, so the
            // result is ws rather than the root.
            Xunit.Assert.Equal(Root + "/ws", Client.ResolveSiteFromFolderUrl(Root + "/ws/Docs/Sub"));
            // wsx shares only text with ws. A '/' is appended before comparing, so matching goes
            // by whole path segments and the root is chosen.
            Xunit.Assert.Equal(Root, Client.ResolveSiteFromFolderUrl(Root + "/wsx/Docs"));
            // Only sites without a parent count as portal sites, which here is the root alone.
            Xunit.Assert.Equal(new[] { Root }, Attributes(Client.GetPortalSites(ref Error), "Site", "Url"));
            Xunit.Assert.Equal(new[] { Root + "/ws" }, Attributes(Client.GetSubSites(Root), "Site", "Url"));
            Xunit.Assert.Contains("STS#2", Attributes(Client.GetSiteTemplates(Root, ref Error), "Template", "Name"));
            // WhoAmI gives the login the server was started with.
            Xunit.Assert.Equal(Login, Client.WhoAmI(Root));
        }

        [Fact]
        public void ListsAndLibraries_AreCreatedDescribedAndKeepTheirTemplate()
        {
            Assert(Client.CreateList(Root, "Notes", "my notes", SPListTemplateType.GenericList, ref Error));
            Assert(Client.SetListProperties(Root, "Notes", true, false, true, false, ref Error));
            Assert(Client.CreateListField(Root, "Notes", "Body", SPFieldType.Note, true, ref Error));
            Assert(Client.CreateList(Root, "Forms", "", SPListTemplateType.DocumentLibrary, ref Error));
            // The library may be named by full URL, which the service turns into the path Forms.
            // Name, Type and Required ("TRUE" in any case) are read from the field XML.
            Assert(Client.CreateListColumn(Root, Root + "/Forms", "<Field Name=\"Owner\" Type=\"Text\" Required=\"TRUE\"/>", ref Error));
            XElement notes = XElement.Parse(Client.GetSiteLists(Root, ref Error)).Elements("List").Single(l => (string)l.Attribute("Name") == "Notes");
            // The template shows as its enum name, and the booleans set just before come out in
            // XML's lowercase form.
            Xunit.Assert.Equal("GenericList|true|true", notes.Attribute("Template").Value + "|" + notes.Attribute("EnableAttachments").Value + "|" + notes.Attribute("Hidden").Value);
            // Without read-only fields only Title, which every new list gets, and Body are listed.
            Xunit.Assert.Equal(new[] { "Title", "Body" }, Attributes(Client.GetListFields(Root, "Notes", ref Error), "Field", "Name"));
            // With read-only fields, ID, Created and Modified come first, because the service adds
            // them ahead of Title when it makes the list.
            Xunit.Assert.Equal(new[] { "ID", "Created", "Modified", "Title", "Body" }, Attributes(Client.GetListFields(Root, "Notes", true, ref Error), "Field", "Name"));
            // List names match without regard to case.
            Xunit.Assert.True(Client.ListExist(Root, "notes"));
            Xunit.Assert.False(Client.ListExist(Root, "Other"));
            // Only document libraries are listed, so Notes is left out.
            Xunit.Assert.Equal(new[] { "Forms" }, Client.GetDocumentLibraries(Root, ""));
            byte[] template = { 7, 7 };
            // Setting a template also gives it a file name, the library name plus
            // "/Forms/template.xsn", here "Forms/Forms/template.xsn".
            Assert(Client.SetDocumentLibraryTemplate(Root, "Forms", ref template, ref Error));
            byte[] back = null;
            string name = null;
            Assert(Client.GetDocumentLibraryTemplate(Root, "Forms", ref back, ref name, ref Error));
            Xunit.Assert.Equal(template, back);
            XElement details = XElement.Parse(Client.GetDocumentLibraryDetails(Root, "Forms", ref Error));
            // The name returned with the template is the one the library details show as
            // DocumentTemplate.
            Xunit.Assert.Equal(name, (string)details.Attribute("DocumentTemplate"));
            // By default only Title and the Owner column added above appear, because the read-only
            // fields are left out.
            Xunit.Assert.Equal(new[] { "Title", "Owner" }, details.Descendants("Field").Select(f => (string)f.Attribute("Name")));
            Xunit.Assert.Contains("ID", Attributes(Client.GetDocumentLibraryDetails(Root, "Forms", true, ref Error), "Field", "Name"));
        }

        [Fact]
        public void ListItems_AreCreatedWithNewIdsUpdatedAndDeleted()
        {
            Assert(Client.CreateList(Root, "Tasks", "", SPListTemplateType.Tasks, ref Error));
            int first = 0, second = 0;
            Assert(Client.CreateListItem(Root, "Tasks", "<ListItems><Item Name=\"Title\">one</Item></ListItems>", ref first, ref Error));
            Assert(Client.CreateListItem(Root, "Tasks", "<ListItems><Item Name=\"Title\">two</Item></ListItems>", ref second, ref Error));
            // Item ids start at 1 in each list and count up with each item made.
            Xunit.Assert.Equal(new[] { 1, 2 }, new[] { first, second });
            // Priority is one of the fields every Tasks list gets when it is made, so it can be
            // set.
            Assert(Client.UpdateListItem(Root, "Tasks", 2, "<ListItems><Item Name=\"Priority\">High</Item></ListItems>", ref Error));
            Xunit.Assert.False(Client.UpdateListItem(Root, "Tasks", 2, "<ListItems><Item Name=\"Colour\">red</Item></ListItems>", ref Error));
            // A field the list lacks makes the whole update fail, with that field named in the
            // message.
            Xunit.Assert.Contains("no field Colour", Error);
            Assert(Client.DeleteListItem(Root, "Tasks", 1, ref Error));
            // A deleted id is not found again. The list's next id only grows, so the id is not
            // handed out a second time.
            Xunit.Assert.False(Client.DeleteListItem(Root, "Tasks", 1, ref Error));
            Xunit.Assert.Contains("no item 1", Error);
        }

        [Fact]
        public void EventHandlersAndTheEventList_AreKeptAndMatched()
        {
            // Makes Forms a document library holding a.txt.
            UploadToLibrary("Forms");
            Assert(Client.SetEventHandlerProperties(Root, "Forms", "Events, Version=1.0", "Events.Handler", "data", ref Error));
            Xunit.Assert.Equal("Events.Handler", (string)XElement.Parse(Client.GetDocumentLibraryDetails(Root, "Forms", ref Error)).Element("EventHandler").Attribute("Class"));
            // The event list gets DocumentLibrary, EventType and ProcessName fields, which the
            // items below fill.
            Assert(Client.CreateK2EventList(Root, ref Error));
            int id = 0;
            foreach (string process in new[] { "Approve", "Archive" })
                Assert(Client.CreateListItem(Root, "K2 Events", "<ListItems><Item Name=\"DocumentLibrary\">Forms</Item><Item Name=\"EventType\">Insert</Item><Item Name=\"ProcessName\">" + process + "</Item></ListItems>", ref id, ref Error));
            // Only items whose three fields all match, without regard to case, are returned, so
            // the Approve item is left out.
            XElement data = XElement.Parse(Client.GetK2EventData(Root, "Forms", "Insert", "Archive", ref Error));
            Xunit.Assert.Equal(new[] { "Archive" }, data.Descendants("Field").Where(f => (string)f.Attribute("Name") == "ProcessName").Select(f => f.Value));
        }

        [Fact]
        public void WorkSpaces_AreCreatedRetemplatedAndDeletedWithTheirChildren()
        {
            string result = null;
            // The result is the parent URL plus the workspace path.
            Assert(Client.CreateWorkSpace(Root, "ws", "Review", "a review", "STS#2", true, false, ref result, ref Error));
            Xunit.Assert.Equal(Root + "/ws", result);
            // result is the parent here and receives the child's URL, so the child lies under ws.
            Assert(Client.CreateWorkSpace(result, "child", "Child", "", "STS#0", false, false, ref result, ref Error));
            // With bConvertIfThere true, making ws again updates its title and template instead of
            // being refused.
            Assert(Client.CreateWorkSpace(Root, "ws", "Review 2", "", "STS#1", false, true, ref result, ref Error));
            Assert(Client.SetWsTemplate(Root + "/ws", "MPS#0", ref Error));
            // MPS#0 replaces the STS#1 set just before. GetSubSites lists only direct children of
            // the root, so child does not appear.
            Xunit.Assert.Equal(new[] { "MPS#0" }, Attributes(Client.GetSubSites(Root), "Site", "Template"));
            Assert(Client.DeleteWorkSpace(Root, "ws", ref Error));
            // Deleting ws also removes every site whose URL lies under it.
            Xunit.Assert.False(Client.IsSite(Root + "/ws/child"));
        }

        [Fact]
        public void UserIds_AreGivenPerSiteAndKept()
        {
            CreateWorkSpace("ws");
            int ann = 0, bob = 0, again = 0, root = 0;
            Assert(Client.GetUserId(Root + "/ws", @"DOMAIN\ann", ref ann, ref Error));
            Assert(Client.GetUserId(Root + "/ws", @"DOMAIN\bob", ref bob, ref Error));
            Assert(Client.GetUserId(Root + "/ws", @"domain\ANN", ref again, ref Error));
            Assert(Client.GetUserIdFromRootWeb(@"DOMAIN\bob", ref root, ref Error));
            // Ids are handed out per site in order of first request: ann 1, then bob 2.
            // "domain\ANN" matches ann once lowercased, giving 1 again. bob at the root web is
            // that site's first user, so 1.
            Xunit.Assert.Equal(new[] { 1, 2, 1, 1 }, new[] { ann, bob, again, root });
            // A login that is only white space is refused.
            Xunit.Assert.False(Client.GetUserIdFromRootWeb(" ", ref root, ref Error));
            Xunit.Assert.Contains("No login", Error);
        }

        [Fact]
        public void AnAsynchronousCall_EndsWithWhatTheSynchronousFormGives()
        {
            UploadToLibrary("Docs");
            // The arguments are site, file URL, the by-ref byte array (null), the error message
            // (""), no callback and no state. End then hands back the out values.
            IAsyncResult call = Client.BeginGetDocumentFromUrl(Root, "Docs/a.txt", null, "", null, null);
            byte[] bytes;
            Xunit.Assert.True(Client.EndGetDocumentFromUrl(call, out bytes, out Error), Error);
            Xunit.Assert.Equal(new byte[] { 1 }, bytes);
        }

        [Fact]
        public void AMissingSiteListOrItem_GivesFalseAndTheServicesMessage()
        {
            // A site under the root that was never made is refused as "no site".
            Xunit.Assert.False(Client.CreateList(Root + "/nosite", "L", "", SPListTemplateType.GenericList, ref Error));
            Xunit.Assert.Contains("no site", Error);
            Xunit.Assert.False(Client.CreateListField(Root, "NoList", "F", SPFieldType.Text, false, ref Error));
            Xunit.Assert.Contains("no list NoList", Error);
            Assert(Client.CreateList(Root, "L", "", SPListTemplateType.GenericList, ref Error));
            // The item lookup fails before the empty item XML is read.
            Xunit.Assert.False(Client.UpdateListItem(Root, "L", 5, "<ListItems/>", ref Error));
            Xunit.Assert.Contains("no item 5", Error);
        }

        [Fact]
        public void CreateWorkSpaceOntoAnExistingOne_IsRefusedWithoutConvertIfThere()
        {
            CreateWorkSpace("ws");
            string result = null;
            // Without bConvertIfThere, an existing workspace URL is refused.
            Xunit.Assert.False(Client.CreateWorkSpace(Root, "ws", "WS", "", "STS#2", false, false, ref result, ref Error));
            Xunit.Assert.Contains("already exists", Error);
        }

        [Fact]
        public void AnUnknownTemplateName_IsRefused()
        {
            CreateWorkSpace("ws");
            string result = null;
            Xunit.Assert.False(Client.CreateWorkSpace(Root, "other", "WS", "", "NOPE#0", false, false, ref result, ref Error));
            // The template name is checked before the workspace URL, so nothing is made.
            Xunit.Assert.Contains("no site template NOPE#0", Error);
            // SetWsTemplate checks the name the same way, even for a workspace that exists.
            Xunit.Assert.False(Client.SetWsTemplate(Root + "/ws", "NOPE#0", ref Error));
        }

        [Fact]
        public void GetK2EventDataWithoutTheEventList_Fails()
        {
            // The call returns a string, so a refusal gives null rather than false.
            Xunit.Assert.Null(Client.GetK2EventData(Root, "Forms", "Insert", "P", ref Error));
            Xunit.Assert.Contains("no K2 Events list", Error);
        }
    }
}
