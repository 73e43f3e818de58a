// Replaces the K2SPSList web service: its operations, under the clients' operation and parameter
// names, done on an in-memory store of sites, folders, documents, lists, items and users. Where an
// operation can't do its work it returns False (or nothing) and says why in ErrorMessage.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml;
using System.Xml.Linq;

namespace K2SPSListStub
{
    /// <summary>
    /// Only three list templates are offered, numbered 0, 1 and 2 here, whereas SharePoint's
    /// SPListTemplateType has many more members and numbers these three 100 (GenericList), 101
    /// (DocumentLibrary) and 107 (Tasks). Within this stub only the member itself matters: AddList
    /// adds Tasks fields or a library folder by comparing members, and GetSiteLists writes the
    /// member name.
    /// </summary>
    public enum SPListTemplateType { GenericList, DocumentLibrary, Tasks }

    /// <summary>
    /// Only five field types are offered, whereas SharePoint's SPFieldType also has members such as
    /// Choice, Lookup and User, and numbers the shared ones differently (Text is 2 there, 0 here).
    /// CreateListField stores the type by its name through ToString, so the numbers never reach a
    /// field.
    /// </summary>
    public enum SPFieldType { Text, Note, Number, DateTime, Boolean }

    public class K2SPSListService
    {
        /// <summary>The site templates the server offers: name and title.</summary>
        public static readonly string[,] SiteTemplates = { { "STS#0", "Team Site" }, { "STS#1", "Blank Site" }, { "STS#2", "Document Workspace" }, { "MPS#0", "Basic Meeting Workspace" } };
        public const string EventListName = "K2 Events";

        private class Refusal : Exception
        {
            public Refusal(string message) : base(message) { }
        }

        private class Version
        {
            public int Id;
            public byte[] Content;
            public string Comment;
        }

        private class Document
        {
            public string Name, Folder, CheckedOutTo, Status, StatusComment, MetaData;
            public List<Version> Versions = new List<Version>();
            public Version Current { get { return Versions[Versions.Count - 1]; } }
        }

        private class Field
        {
            public string Name, Type;
            public bool Required, ReadOnly;
        }

        private class SPList
        {
            public string Name, Description, TemplateFileName, EventAssembly, EventClass, EventData;
            public SPListTemplateType Template;
            public bool EnableAttachments, EnableModeration, Hidden, OnQuickLaunch;
            public byte[] TemplateFile;
            public List<Field> Fields = new List<Field>();
            public SortedDictionary<int, Dictionary<string, string>> Items = new SortedDictionary<int, Dictionary<string, string>>();
            public int NextId = 1;
        }

        private class Site
        {
            public string Url, Title, Description, Template;
            public Site Parent;
            public Dictionary<string, string> Folders = new Dictionary<string, string>();
            public Dictionary<string, Document> Documents = new Dictionary<string, Document>();
            public Dictionary<string, SPList> Lists = new Dictionary<string, SPList>();
            public Dictionary<string, int> Users = new Dictionary<string, int>();
        }

        private readonly string login;
        private readonly Site root;
        private readonly Dictionary<string, Site> sites = new Dictionary<string, Site>();

        public K2SPSListService(string prefix, string login)
        {
            this.login = login;
            root = new Site { Url = prefix.TrimEnd('/'), Title = "Home", Description = "", Template = "STS#0" };
            sites.Add(Key(root.Url), root);
        }

        // ---- addressing ----

        private static string Key(string url)
        {
            return url.TrimEnd('/').ToLowerInvariant();
        }

        private static bool IsAbsolute(string url)
        {
            return url.StartsWith("http://", StringComparison.OrdinalIgnoreCase) || url.StartsWith("https://", StringComparison.OrdinalIgnoreCase);
        }

        /// <summary>A URL relative to baseUrl, or a full one, as a full URL with %-escapes decoded.</summary>
        private static string Join(string baseUrl, string url)
        {
            url = Uri.UnescapeDataString((url ?? "").Trim());
            return IsAbsolute(url) ? url.TrimEnd('/') : (baseUrl ?? "").Trim().TrimEnd('/') + "/" + url.Trim('/');
        }

        private Site SiteAt(string url)
        {
            Site site;
            if (!sites.TryGetValue(Key(Join(root.Url, url)), out site)) throw new Refusal("There is no site at " + url + ".");
            return site;
        }

        /// <summary>A URL inside the site, given relative to it or in full, as a path relative to it.</summary>
        private static string PathIn(Site site, string url)
        {
            string full = Join(site.Url, url);
            if (!Key(full + "/").StartsWith(Key(site.Url) + "/")) throw new Refusal(url + " is not inside the site " + site.Url + ".");
            return full.Substring(site.Url.Length).Trim('/');
        }

        private static string FolderIn(Site site, string folderUrl)
        {
            string path = PathIn(site, folderUrl);
            if (path.Length > 0 && !site.Folders.ContainsKey(path.ToLowerInvariant())) throw new Refusal("There is no folder " + folderUrl + " in " + site.Url + ".");
            return path.Length > 0 ? site.Folders[path.ToLowerInvariant()] : "";
        }

        private static string DocumentKey(string folder, string name)
        {
            return (folder + "/" + name).ToLowerInvariant();
        }

        private static Document DocumentIn(Site site, string folder, string name)
        {
            Document document;
            if (!site.Documents.TryGetValue(DocumentKey(folder, name), out document)) throw new Refusal("There is no document " + name + " in " + site.Url + "/" + folder + ".");
            return document;
        }

        /// <summary>The file name of a file URL inside the site, with the folder it must lie in.</summary>
        private static string FileIn(Site site, string fileUrl, out string folder)
        {
            string path = PathIn(site, fileUrl);
            int slash = path.LastIndexOf('/');
            folder = slash < 0 ? "" : FolderIn(site, path.Substring(0, slash));
            return path.Substring(slash + 1);
        }

        private Document DocumentAt(string siteUrl, string fileUrl)
        {
            Site site = SiteAt(siteUrl);
            string folder;
            string name = FileIn(site, fileUrl, out folder);
            return DocumentIn(site, folder, name);
        }

        private Document DocumentAt(string siteUrl, string folderUrl, string fileName)
        {
            Site site = SiteAt(siteUrl);
            return DocumentIn(site, FolderIn(site, folderUrl), fileName);
        }

        private static string UrlOf(Site site, Document document)
        {
            return site.Url + "/" + (document.Folder.Length > 0 ? document.Folder + "/" : "") + document.Name;
        }

        private static SPList ListIn(Site site, string listNameOrUrl)
        {
            SPList list;
            if (!site.Lists.TryGetValue(PathIn(site, listNameOrUrl).ToLowerInvariant(), out list)) throw new Refusal("There is no list " + listNameOrUrl + " in " + site.Url + ".");
            return list;
        }

        private static SPList LibraryIn(Site site, string docLibUrl)
        {
            SPList list = ListIn(site, docLibUrl);
            if (list.Template != SPListTemplateType.DocumentLibrary) throw new Refusal(list.Name + " is not a document library.");
            return list;
        }

        private static void CheckTemplate(string name)
        {
            for (int i = 0; i < SiteTemplates.GetLength(0); i++)
                if (SiteTemplates[i, 0].Equals(name, StringComparison.OrdinalIgnoreCase)) return;
            throw new Refusal("The server offers no site template " + name + ".");
        }

        // ---- outcome ----

        private static T Outcome<T>(ref string ErrorMessage, Func<T> work)
        {
            try
            {
                T result = work();
                ErrorMessage = "";
                return result;
            }
            catch (Refusal refusal)
            {
                ErrorMessage = refusal.Message;
                return default(T);
            }
        }

        private static bool Done(ref string ErrorMessage, Action work)
        {
            return Outcome(ref ErrorMessage, () => { work(); return true; });
        }

        private static T Quiet<T>(Func<T> work)
        {
            string ignored = null;
            return Outcome(ref ignored, work);
        }

        // ---- documents ----

        private static void Store(Site site, string folder, string fileName, byte[] content, bool overWrite)
        {
            if (string.IsNullOrWhiteSpace(fileName)) throw new Refusal("No file name was given.");
            Document document;
            if (site.Documents.TryGetValue(DocumentKey(folder, fileName), out document))
            {
                if (!overWrite) throw new Refusal("The document " + fileName + " already exists.");
            }
            else
            {
                document = new Document { Name = fileName, Folder = folder };
                site.Documents.Add(DocumentKey(folder, fileName), document);
            }
            document.Versions.Add(new Version { Id = document.Versions.Count + 1, Content = content ?? new byte[0], Comment = "" });
        }

        public bool UploadDocument(string serverUrl, string site, string FolderUrl, string FileName, byte[] oByte, bool overWrite, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                Site target = SiteAt(Join(serverUrl, site));
                Store(target, FolderIn(target, FolderUrl), FileName, oByte, overWrite);
            });
        }

        public bool UploadDocumentFromUrl(string SiteUrl, string FileUrl, byte[] oByte, bool overWrite, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                Site target = SiteAt(SiteUrl);
                string folder;
                string name = FileIn(target, FileUrl, out folder);
                Store(target, folder, name, oByte, overWrite);
            });
        }

        public bool GetDocument(string serverUrl, string site, string FolderUrl, string FileName, ref byte[] oByte, ref string ErrorMessage)
        {
            byte[] content = Outcome(ref ErrorMessage, () => DocumentAt(Join(serverUrl, site), FolderUrl, FileName).Current.Content);
            oByte = content;
            return content != null;
        }

        public bool GetDocumentFromUrl(string SiteName, string FileUrl, ref byte[] oByte, ref string ErrorMessage)
        {
            byte[] content = Outcome(ref ErrorMessage, () => DocumentAt(SiteName, FileUrl).Current.Content);
            oByte = content;
            return content != null;
        }

        public string[] GetFolderFiles(string serverUrl, string site, string FolderUrl, ref string ErrorMessage)
        {
            return Outcome(ref ErrorMessage, () =>
            {
                Site target = SiteAt(Join(serverUrl, site));
                string folder = FolderIn(target, FolderUrl);
                return target.Documents.Values.Where(d => d.Folder == folder).Select(d => d.Name).OrderBy(n => n).ToArray();
            });
        }

        public bool DeleteDocument(string SiteUrl, string FolderUrl, string FileName, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                Document document = DocumentAt(SiteUrl, FolderUrl, FileName);
                SiteAt(SiteUrl).Documents.Remove(DocumentKey(document.Folder, document.Name));
            });
        }

        public bool DeleteDocumentFromUrl(string SiteUrl, string FileUrl, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                Document document = DocumentAt(SiteUrl, FileUrl);
                SiteAt(SiteUrl).Documents.Remove(DocumentKey(document.Folder, document.Name));
            });
        }

        private string Detail(string siteUrl, Document document)
        {
            return new XElement("Document",
                new XAttribute("Name", document.Name),
                new XAttribute("Url", UrlOf(SiteAt(siteUrl), document)),
                new XAttribute("Size", document.Current.Content.Length),
                new XAttribute("Version", document.Current.Id),
                new XAttribute("CheckedOutBy", document.CheckedOutTo ?? ""),
                new XAttribute("Status", document.Status ?? ""),
                new XAttribute("StatusComment", document.StatusComment ?? ""),
                new XElement("MetaData", document.MetaData ?? "")).ToString(SaveOptions.DisableFormatting);
        }

        public string DocumentDetail(string SiteUrl, string FolderUrl, string FileName, ref string ErrorMessage)
        {
            return Outcome(ref ErrorMessage, () => Detail(SiteUrl, DocumentAt(SiteUrl, FolderUrl, FileName)));
        }

        public string DocumentDetailFromUrl(string SiteUrl, string FileUrl, ref string ErrorMessage)
        {
            return Outcome(ref ErrorMessage, () => Detail(SiteUrl, DocumentAt(SiteUrl, FileUrl)));
        }

        public string GetFileVersionsFromUrl(string SiteName, string FileUrl, ref string ErrorMessage)
        {
            return Outcome(ref ErrorMessage, () => new XElement("Versions", DocumentAt(SiteName, FileUrl).Versions.Select(v =>
                new XElement("Version", new XAttribute("Id", v.Id), new XAttribute("Size", v.Content.Length), new XAttribute("Comment", v.Comment))))
                .ToString(SaveOptions.DisableFormatting));
        }

        public bool GetDocVersionFromVersionId(string SiteName, string FileUrl, int VersionId, ref byte[] oByte, ref string ErrorMessage)
        {
            byte[] content = Outcome(ref ErrorMessage, () =>
            {
                Version version = DocumentAt(SiteName, FileUrl).Versions.FirstOrDefault(v => v.Id == VersionId);
                if (version == null) throw new Refusal("The document " + FileUrl + " has no version " + VersionId + ".");
                return version.Content;
            });
            oByte = content;
            return content != null;
        }

        private void CheckOut(Document document)
        {
            if (document.CheckedOutTo != null) throw new Refusal("The document " + document.Name + " is already checked out to " + document.CheckedOutTo + ".");
            document.CheckedOutTo = login;
        }

        private static void CheckIn(Document document, string comment)
        {
            if (document.CheckedOutTo == null) throw new Refusal("The document " + document.Name + " is not checked out.");
            document.CheckedOutTo = null;
            document.Versions.Add(new Version { Id = document.Versions.Count + 1, Content = document.Current.Content, Comment = comment ?? "" });
        }

        public bool CheckOutDocument(string SiteUrl, string FolderUrl, string FileName, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () => CheckOut(DocumentAt(SiteUrl, FolderUrl, FileName)));
        }

        public bool CheckOutDocumentFromUrl(string SiteUrl, string FileUrl, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () => CheckOut(DocumentAt(SiteUrl, FileUrl)));
        }

        public bool CheckInDocument(string SiteUrl, string FolderUrl, string FileName, string comment, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () => CheckIn(DocumentAt(SiteUrl, FolderUrl, FileName), comment));
        }

        public bool CheckInDocumentFromUrl(string SiteUrl, string FileUrl, string comment, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () => CheckIn(DocumentAt(SiteUrl, FileUrl), comment));
        }

        public bool SetDocumentMetaData(string SiteUrl, string FolderUrl, string FileName, string MetaData, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () => DocumentAt(SiteUrl, FolderUrl, FileName).MetaData = MetaData);
        }

        public bool SetDocumentMetaDataFromURL(string SiteUrl, string FileUrl, string MetaData, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () => DocumentAt(SiteUrl, FileUrl).MetaData = MetaData);
        }

        public bool SetDocumentStatus(string SiteUrl, string FileUrl, string Status, string Comment, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                Document document = DocumentAt(SiteUrl, FileUrl);
                document.Status = Status;
                document.StatusComment = Comment;
            });
        }

        // ---- folders ----

        private static void AddFolder(Site site, string path)
        {
            string[] segments = path.Split('/');
            for (int i = 1; i <= segments.Length; i++)
            {
                string part = string.Join("/", segments, 0, i);
                if (!site.Folders.ContainsKey(part.ToLowerInvariant())) site.Folders.Add(part.ToLowerInvariant(), part);
            }
        }

        public bool CreateFolder(string SiteUrl, string FolderName, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                Site site = SiteAt(SiteUrl);
                string path = PathIn(site, FolderName);
                if (path.Length == 0) throw new Refusal("No folder name was given.");
                if (site.Folders.ContainsKey(path.ToLowerInvariant())) throw new Refusal("The folder " + path + " already exists.");
                AddFolder(site, path);
            });
        }

        public bool DeleteFolder(string SiteUrl, string FolderName, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                Site site = SiteAt(SiteUrl);
                string key = FolderIn(site, FolderName).ToLowerInvariant();
                if (key.Length == 0) throw new Refusal("The root folder of a site can't be deleted.");
                Func<string, bool> inside = k => k == key || k.StartsWith(key + "/");
                foreach (string folder in site.Folders.Keys.Where(inside).ToList()) site.Folders.Remove(folder);
                foreach (var document in site.Documents.Where(d => inside(d.Value.Folder.ToLowerInvariant())).ToList()) site.Documents.Remove(document.Key);
            });
        }

        public string GetSiteFolderTree(string SiteUrl, ref string ErrorMessage)
        {
            return Outcome(ref ErrorMessage, () =>
            {
                var folders = new XElement("Folders");
                var placed = new Dictionary<string, XElement> { { "", folders } };
                foreach (string path in SiteAt(SiteUrl).Folders.Values.OrderBy(p => p.Count(c => c == '/')))
                {
                    int slash = path.LastIndexOf('/');
                    var folder = new XElement("Folder", new XAttribute("Name", path.Substring(slash + 1)), new XAttribute("Url", path));
                    placed[slash < 0 ? "" : path.Substring(0, slash).ToLowerInvariant()].Add(folder);
                    placed[path.ToLowerInvariant()] = folder;
                }
                return folders.ToString(SaveOptions.DisableFormatting);
            });
        }

        // ---- sites and workspaces ----

        private static XElement SiteElement(Site site)
        {
            return new XElement("Site", new XAttribute("Url", site.Url), new XAttribute("Title", site.Title), new XAttribute("Template", site.Template));
        }

        public bool ConnectToSite(string ServerUrl, string SiteUrl, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () => SiteAt(Join(ServerUrl, SiteUrl)));
        }

        public bool IsSite(string Url)
        {
            return sites.ContainsKey(Key(Join(root.Url, Url)));
        }

        public string ResolveSiteFromFolderUrl(string Url)
        {
            string key = Key(Join(root.Url, Url)) + "/";
            Site site = sites.Values.Where(s => key.StartsWith(Key(s.Url) + "/")).OrderByDescending(s => s.Url.Length).FirstOrDefault();
            return site == null ? null : site.Url;
        }

        public string GetPortalSites(ref string ErrorMessage)
        {
            return Outcome(ref ErrorMessage, () => new XElement("Sites", sites.Values.Where(s => s.Parent == null).Select(SiteElement)).ToString(SaveOptions.DisableFormatting));
        }

        public string GetSubSites(string SiteUrl)
        {
            return Quiet(() =>
            {
                Site parent = SiteAt(SiteUrl);
                return new XElement("Sites", sites.Values.Where(s => s.Parent == parent).Select(SiteElement)).ToString(SaveOptions.DisableFormatting);
            });
        }

        public string GetSiteTemplates(string SiteUrl, ref string ErrorMessage)
        {
            return Outcome(ref ErrorMessage, () =>
            {
                SiteAt(SiteUrl);
                var templates = new XElement("Templates");
                for (int i = 0; i < SiteTemplates.GetLength(0); i++)
                    templates.Add(new XElement("Template", new XAttribute("Title", SiteTemplates[i, 1]), new XAttribute("Name", SiteTemplates[i, 0])));
                return templates.ToString(SaveOptions.DisableFormatting);
            });
        }

        public string WhoAmI(string SiteUrl)
        {
            return login;
        }

        public bool CreateWorkSpace(string SiteUrl, string WSUrl, string WSTitle, string WSDescription, string WebTemplate, bool bUniquePermissions, bool bConvertIfThere, ref string Result, ref string ErrorMessage)
        {
            string url = Outcome(ref ErrorMessage, () =>
            {
                Site parent = SiteAt(SiteUrl);
                CheckTemplate(WebTemplate);
                if (string.IsNullOrWhiteSpace(WSUrl)) throw new Refusal("No workspace URL was given.");
                string wsUrl = parent.Url + "/" + PathIn(parent, WSUrl);
                Site workspace;
                if (sites.TryGetValue(Key(wsUrl), out workspace))
                {
                    if (!bConvertIfThere) throw new Refusal("The workspace " + wsUrl + " already exists.");
                }
                else
                {
                    workspace = new Site { Url = wsUrl, Parent = parent };
                    sites.Add(Key(wsUrl), workspace);
                }
                workspace.Title = WSTitle ?? "";
                workspace.Description = WSDescription ?? "";
                workspace.Template = WebTemplate;
                return wsUrl;
            });
            Result = url;
            return url != null;
        }

        public bool SetWsTemplate(string WorkSpaceUrl, string TemplateName, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                Site workspace = SiteAt(WorkSpaceUrl);
                CheckTemplate(TemplateName);
                workspace.Template = TemplateName;
            });
        }

        public bool DeleteWorkSpace(string SiteUrl, string WorkSpaceRelitiveURL, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                Site workspace = SiteAt(Join(SiteAt(SiteUrl).Url, WorkSpaceRelitiveURL));
                if (workspace == root) throw new Refusal("The root site can't be deleted.");
                string key = Key(workspace.Url);
                foreach (string k in sites.Keys.Where(k => k == key || k.StartsWith(key + "/")).ToList()) sites.Remove(k);
            });
        }

        // ---- users ----

        private static int UserIn(Site site, string login)
        {
            if (string.IsNullOrWhiteSpace(login)) throw new Refusal("No login name was given.");
            int id;
            if (!site.Users.TryGetValue(login.Trim().ToLowerInvariant(), out id))
            {
                id = site.Users.Count + 1;
                site.Users.Add(login.Trim().ToLowerInvariant(), id);
            }
            return id;
        }

        public bool GetUserId(string SiteUrl, string UserLoginName, ref int UserId, ref string ErrorMessage)
        {
            int id = Outcome(ref ErrorMessage, () => UserIn(SiteAt(SiteUrl), UserLoginName));
            UserId = id;
            return id > 0;
        }

        public bool GetUserIdFromRootWeb(string UserLoginName, ref int UserId, ref string ErrorMessage)
        {
            int id = Outcome(ref ErrorMessage, () => UserIn(root, UserLoginName));
            UserId = id;
            return id > 0;
        }

        // ---- lists, fields and items ----

        private static Field NewField(string name, string type, bool required = false, bool readOnly = false)
        {
            return new Field { Name = name, Type = type, Required = required, ReadOnly = readOnly };
        }

        private static SPList AddList(Site site, string name, string description, SPListTemplateType template)
        {
            if (string.IsNullOrWhiteSpace(name)) throw new Refusal("No list name was given.");
            if (site.Lists.ContainsKey(name.ToLowerInvariant())) throw new Refusal("The list " + name + " already exists.");
            var list = new SPList { Name = name, Description = description ?? "", Template = template, OnQuickLaunch = true };
            list.Fields.AddRange(new[] { NewField("ID", "Counter", readOnly: true), NewField("Created", "DateTime", readOnly: true), NewField("Modified", "DateTime", readOnly: true), NewField("Title", "Text") });
            if (template == SPListTemplateType.Tasks) list.Fields.AddRange(new[] { NewField("Priority", "Text"), NewField("Status", "Text"), NewField("Assigned To", "Text") });
            if (template == SPListTemplateType.DocumentLibrary) AddFolder(site, name);
            site.Lists.Add(name.ToLowerInvariant(), list);
            return list;
        }

        private static void AddField(SPList list, Field field)
        {
            if (string.IsNullOrWhiteSpace(field.Name)) throw new Refusal("No field name was given.");
            if (list.Fields.Any(f => f.Name.Equals(field.Name, StringComparison.OrdinalIgnoreCase))) throw new Refusal("The list " + list.Name + " already has a field " + field.Name + ".");
            list.Fields.Add(field);
        }

        private static XElement FieldsElement(SPList list, bool includeReadOnly)
        {
            return new XElement("Fields", list.Fields.Where(f => includeReadOnly || !f.ReadOnly).Select(f => new XElement("Field",
                new XAttribute("Name", f.Name), new XAttribute("Type", f.Type), new XAttribute("Required", f.Required), new XAttribute("ReadOnly", f.ReadOnly))));
        }

        /// <summary>Sets an item's fields from &lt;ListItems&gt;&lt;Item Name="Field"&gt;value&lt;/Item&gt;...&lt;/ListItems&gt;.</summary>
        private static void SetFields(SPList list, Dictionary<string, string> item, string xmlListItems)
        {
            XElement items;
            try { items = XElement.Parse(xmlListItems ?? ""); }
            catch (XmlException e) { throw new Refusal("The list items are not XML: " + e.Message); }
            var values = new Dictionary<string, string>();
            foreach (XElement value in items.Elements("Item"))
            {
                string name = (string)value.Attribute("Name") ?? "";
                Field field = list.Fields.FirstOrDefault(f => f.Name.Equals(name, StringComparison.OrdinalIgnoreCase));
                if (field == null || field.ReadOnly) throw new Refusal("The list " + list.Name + " has no field " + name + " to set.");
                values[field.Name] = value.Value;
            }
            foreach (var value in values) item[value.Key] = value.Value;
            item["Modified"] = DateTime.UtcNow.ToString("s");
        }

        public bool CreateList(string SiteUrl, string ListName, string ListDescription, SPListTemplateType ListTemplateType, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () => AddList(SiteAt(SiteUrl), ListName, ListDescription, ListTemplateType));
        }

        public bool SetListProperties(string SiteUrl, string ListName, bool EnableAttachments, bool EnableModeration, bool Hidden, bool OnQuickLaunch, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                SPList list = ListIn(SiteAt(SiteUrl), ListName);
                list.EnableAttachments = EnableAttachments;
                list.EnableModeration = EnableModeration;
                list.Hidden = Hidden;
                list.OnQuickLaunch = OnQuickLaunch;
            });
        }

        public bool CreateListField(string SiteUrl, string ListName, string FieldName, SPFieldType FieldType, bool Required, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () => AddField(ListIn(SiteAt(SiteUrl), ListName), NewField(FieldName, FieldType.ToString(), Required)));
        }

        public bool CreateListColumn(string SiteUrl, string DocLibUrl, string FieldAsXml, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                SPList list = ListIn(SiteAt(SiteUrl), DocLibUrl);
                XElement field;
                try { field = XElement.Parse(FieldAsXml ?? ""); }
                catch (XmlException e) { throw new Refusal("The field is not XML: " + e.Message); }
                AddField(list, NewField((string)field.Attribute("Name") ?? (string)field.Attribute("DisplayName"), (string)field.Attribute("Type") ?? "Text",
                    "TRUE".Equals((string)field.Attribute("Required"), StringComparison.OrdinalIgnoreCase)));
            });
        }

        public string GetSiteLists(string SiteUrl, ref string ErrorMessage)
        {
            return Outcome(ref ErrorMessage, () => new XElement("Lists", SiteAt(SiteUrl).Lists.Values.Select(l => new XElement("List",
                new XAttribute("Name", l.Name), new XAttribute("Description", l.Description), new XAttribute("Template", l.Template),
                new XAttribute("ItemCount", l.Items.Count), new XAttribute("EnableAttachments", l.EnableAttachments), new XAttribute("EnableModeration", l.EnableModeration),
                new XAttribute("Hidden", l.Hidden), new XAttribute("OnQuickLaunch", l.OnQuickLaunch)))).ToString(SaveOptions.DisableFormatting));
        }

        public string GetListFields(string SiteUrl, string ListName, ref string ErrorMessage)
        {
            return GetListFieldsReadOnly(SiteUrl, ListName, false, ref ErrorMessage);
        }

        public string GetListFieldsReadOnly(string SiteUrl, string ListName, bool IncludeReadOnly, ref string ErrorMessage)
        {
            return Outcome(ref ErrorMessage, () => FieldsElement(ListIn(SiteAt(SiteUrl), ListName), IncludeReadOnly).ToString(SaveOptions.DisableFormatting));
        }

        public bool ListExist(string SiteUrl, string ListName)
        {
            return Quiet(() => ListIn(SiteAt(SiteUrl), ListName) != null);
        }

        public string[] GetDocumentLibraries(string SiteUrl, string ErrorMessage)
        {
            return Quiet(() => SiteAt(SiteUrl).Lists.Values.Where(l => l.Template == SPListTemplateType.DocumentLibrary).Select(l => l.Name).ToArray());
        }

        public string GetDocumentLibraryDetails(string SiteUrl, string DocLibUrl, ref string ErrorMessage)
        {
            return GetDocumentLibraryDetailsReadOnly(SiteUrl, DocLibUrl, false, ref ErrorMessage);
        }

        public string GetDocumentLibraryDetailsReadOnly(string SiteUrl, string DocLibUrl, bool IncludeReadOnly, ref string ErrorMessage)
        {
            return Outcome(ref ErrorMessage, () =>
            {
                Site site = SiteAt(SiteUrl);
                SPList library = LibraryIn(site, DocLibUrl);
                return new XElement("DocumentLibrary", new XAttribute("Name", library.Name), new XAttribute("Url", site.Url + "/" + library.Name),
                    new XAttribute("Description", library.Description), new XAttribute("DocumentTemplate", library.TemplateFileName ?? ""),
                    FieldsElement(library, IncludeReadOnly),
                    new XElement("EventHandler", new XAttribute("Assembly", library.EventAssembly ?? ""), new XAttribute("Class", library.EventClass ?? ""),
                        new XAttribute("Data", library.EventData ?? ""))).ToString(SaveOptions.DisableFormatting);
            });
        }

        public bool SetDocumentLibraryTemplate(string SiteUrl, string DocLibUrl, ref byte[] oByte, ref string ErrorMessage)
        {
            byte[] content = oByte;
            return Done(ref ErrorMessage, () =>
            {
                SPList library = LibraryIn(SiteAt(SiteUrl), DocLibUrl);
                if (content == null) throw new Refusal("No template was given.");
                library.TemplateFile = content;
                library.TemplateFileName = library.Name + "/Forms/template.xsn";
            });
        }

        public bool GetDocumentLibraryTemplate(string SiteUrl, string DocLibUrl, ref byte[] oByte, ref string FileName, ref string ErrorMessage)
        {
            SPList library = Outcome(ref ErrorMessage, () =>
            {
                SPList found = LibraryIn(SiteAt(SiteUrl), DocLibUrl);
                if (found.TemplateFile == null) throw new Refusal("The library " + found.Name + " has no template.");
                return found;
            });
            oByte = library == null ? null : library.TemplateFile;
            FileName = library == null ? null : library.TemplateFileName;
            return library != null;
        }

        public bool CreateListItem(string SiteUrl, string ListName, string xmlListItems, ref int ListItemId, ref string ErrorMessage)
        {
            int id = Outcome(ref ErrorMessage, () =>
            {
                SPList list = ListIn(SiteAt(SiteUrl), ListName);
                var item = new Dictionary<string, string>();
                SetFields(list, item, xmlListItems);
                item["ID"] = list.NextId.ToString();
                item["Created"] = item["Modified"];
                list.Items.Add(list.NextId, item);
                return list.NextId++;
            });
            ListItemId = id;
            return id > 0;
        }

        private static Dictionary<string, string> ItemIn(SPList list, int id)
        {
            Dictionary<string, string> item;
            if (!list.Items.TryGetValue(id, out item)) throw new Refusal("The list " + list.Name + " has no item " + id + ".");
            return item;
        }

        public bool UpdateListItem(string SiteUrl, string ListName, int ListItemId, string xmlListItems, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                SPList list = ListIn(SiteAt(SiteUrl), ListName);
                SetFields(list, ItemIn(list, ListItemId), xmlListItems);
            });
        }

        public bool DeleteListItem(string SiteUrl, string ListName, int ListItemID, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                SPList list = ListIn(SiteAt(SiteUrl), ListName);
                ItemIn(list, ListItemID);
                list.Items.Remove(ListItemID);
            });
        }

        // ---- event handlers ----

        public bool SetEventHandlerProperties(string SiteUrl, string DocLibUrl, string EventAssemblyName, string EventClassName, string EventData, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                SPList library = LibraryIn(SiteAt(SiteUrl), DocLibUrl);
                library.EventAssembly = EventAssemblyName;
                library.EventClass = EventClassName;
                library.EventData = EventData;
            });
        }

        public bool CreateK2EventList(string SiteUrl, ref string ErrorMessage)
        {
            return Done(ref ErrorMessage, () =>
            {
                SPList list = AddList(SiteAt(SiteUrl), EventListName, "Events that start K2 processes", SPListTemplateType.GenericList);
                list.Fields.AddRange(new[] { NewField("DocumentLibrary", "Text"), NewField("EventType", "Text"), NewField("ProcessName", "Text") });
            });
        }

        public string GetK2EventData(string SiteUrl, string DocumentLibrary, string EventType, string K2ProcessName, ref string ErrorMessage)
        {
            return Outcome(ref ErrorMessage, () =>
            {
                Site site = SiteAt(SiteUrl);
                SPList list;
                if (!site.Lists.TryGetValue(EventListName.ToLowerInvariant(), out list)) throw new Refusal("The site " + site.Url + " has no " + EventListName + " list.");
                Func<Dictionary<string, string>, string, string, bool> matches = (item, field, value) =>
                    string.Equals(item.ContainsKey(field) ? item[field] : "", value ?? "", StringComparison.OrdinalIgnoreCase);
                return new XElement("EventData", list.Items.Values
                    .Where(i => matches(i, "DocumentLibrary", DocumentLibrary) && matches(i, "EventType", EventType) && matches(i, "ProcessName", K2ProcessName))
                    .Select(i => new XElement("Item", i.Select(f => new XElement("Field", new XAttribute("Name", f.Key), f.Value))))).ToString(SaveOptions.DisableFormatting);
            });
        }
    }
}
