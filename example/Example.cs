// A caller of the three libraries, run against the K2SPSList replacement in stubs/ whose URL it takes:
//   MONO_IOMAP=all mono example/bin/Debug/net48/Example.exe http://127.0.0.1:8080/
using System;
using System.IO;
using System.Text;
using k2spslist;
using SourceCode.K2SPUtilities;

/// <summary>
/// Runs the three libraries end to end. It makes a Base64 round trip of a temporary file, then
/// builds a workspace, a library and a task list on the service. It then adds and removes a task
/// item built by SPSUtilities and deletes the uploaded file.
/// </summary>
public static class Example
{
    /// <summary>
    /// Turns a false result into an exception with the service's message, so the first failed step
    /// stops the run.
    /// </summary>
    private static void Check(bool done, string error)
    {
        if (!done) throw new Exception(error);
    }

    public static void Main(string[] args)
    {
        // The trailing slash is trimmed because paths are appended to the server URL with their
        // own slash.
        string server = (args.Length > 0 ? args[0] : "http://127.0.0.1:8080/").TrimEnd('/');
        string error = "", site = null;
        var utils = new SPSUtilities();

        string file = Path.Combine(Path.GetTempPath(), "hello.txt");
        File.WriteAllText(file, "Hello from the example");
        var base64 = new K2Base64.K2Base64();
        string encoded = base64.EncodeFileToBase64(file);
        byte[] bytes = base64.DecodeBase64(encoded);
        Console.WriteLine("Base64 of hello.txt: " + encoded + " (decoded: " + Encoding.UTF8.GetString(bytes) + ")");

        var service = new K2SPSList { Url = server + "/_vti_bin/K2SPSList.asmx", Credentials = utils.GetCredentials(server) };
        // bConvertIfThere is true, so a second run reuses the workspace instead of failing. site
        // receives the workspace's full URL.
        Check(service.CreateWorkSpace(server, "example", "Example", "The example's workspace", "STS#2", false, true, ref site, ref error), error);
        // The lists are made only when the library is missing, so reruns don't try to create them
        // twice.
        if (!service.ListExist(site, "Example Documents"))
        {
            Check(service.CreateList(site, "Example Documents", "", SPListTemplateType.DocumentLibrary, ref error), error);
            Check(service.CreateList(site, "Example Tasks", "", SPListTemplateType.Tasks, ref error), error);
            foreach (string field in new[] { "Task Link", "Workspace", "K2.net Process", "K2.net Activity" })
                Check(service.CreateListField(site, "Example Tasks", field, SPFieldType.Text, false, ref error), error);
        }
        // The site is given as the server plus "example", the same workspace as site. Overwrite is
        // true so reruns succeed.
        Check(service.UploadDocument(server, "example", "Example Documents", "hello.txt", bytes, true, ref error), error);
        Console.WriteLine("Files in " + site + "/Example Documents: " + string.Join(", ", service.GetFolderFiles(server, "example", "Example Documents", ref error)));

        int userId = 0, itemId = 0;
        // The current login is turned into its numeric id on the workspace, which the task XML
        // needs.
        Check(service.GetUserId(site, service.WhoAmI(site), ref userId, ref error), error);
        string task = utils.CreateTaskXML("Review hello.txt", site, site + "/Example Documents/hello.txt", "High", userId, "", "Review", "Approve");
        Check(service.CreateListItem(site, "Example Tasks", task, ref itemId, ref error), error);
        Console.WriteLine("Created task item " + itemId + "; deleted it: " + utils.DeleteSPSListItem(server, site, itemId, "Example Tasks"));

        Console.WriteLine("Attachment field: " + utils.AddAttachmentField("", new Uri(server).Authority, "example", "Example Documents", "hello.txt"));

        foreach (Template template in utils.GetSiteTemplates(server, site))
            Console.WriteLine("Site template " + template.WebTemplate + ": " + template.Title);

        Console.WriteLine("Deleted hello.txt: " + utils.DeleteTempIPSPFile(server, site, "Example Documents/hello.txt"));
        File.Delete(file);
    }
}
