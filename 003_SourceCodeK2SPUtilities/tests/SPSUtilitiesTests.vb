Imports System.IO
Imports System.Xml
Imports SourceCode.K2SPUtilities
Imports Xunit

''' <summary>
''' Tests the parts of SPSUtilities that need no service: code lines, config lookup, task and
''' attachment XML, InfoPath form updates, temp files and credential caches.
''' </summary>
Public Class SPSUtilitiesTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so the credential test sees only the caches its
    ''' own calls create.
    ''' </summary>
    Private ReadOnly utils As New SPSUtilities()
    ''' <summary>
    ''' Folder of the SPSUtilities assembly, where GetProperties reads its config files and where a
    ''' blank temp folder resolves to a Temp subfolder.
    ''' </summary>
    Private ReadOnly assemblyFolder As String = Path.GetDirectoryName(GetType(SPSUtilities).Assembly.Location)

    ''' <summary>
    ''' A minimal InfoPath form whose _K2 group holds every field the UpdateDocumentWithView tests
    ''' read, each preset to a value the updates must overwrite.
    ''' </summary>
    Private Const Form As String = "<?xml version=""1.0""?><?mso-infoPathSolution href=""form.xsn""?>" &
        "<my:myFields xmlns:my=""urn:form""><my:Name>n</my:Name><my:_K2>" &
        "<my:DocumentView>old</my:DocumentView><my:SN>old</my:SN>" &
        "<my:ConnectionString>k2server=HOST;port=5252</my:ConnectionString>" &
        "<my:ViewFlowData>old</my:ViewFlowData><my:CreateViewFlowLink>x</my:CreateViewFlowLink>" &
        "<my:UseChachedViewFlowData>x</my:UseChachedViewFlowData><my:DestinationUser>old</my:DestinationUser>" &
        "<my:DisableSubmitButtonDestination>x</my:DisableSubmitButtonDestination></my:_K2></my:myFields>"

    ''' <summary>
    ''' Finds the named child of the _K2 element by local name, so the my: prefix and its namespace
    ''' don't matter; an absent field throws NullReferenceException.
    ''' </summary>
    Private Shared Function K2Field(ByVal xml As String, ByVal name As String) As String
        Dim doc As New XmlDocument()
        doc.LoadXml(xml)
        Return doc.SelectSingleNode("//*[local-name()='_K2']/*[local-name()='" & name & "']").InnerText
    End Function

    <Fact>
    Public Sub CodeLineItem_IndentsByTabsAndEndsTheLine()
        ' A level of 3 gives two tabs, so the indent is the level minus one, and each line ends in
        ' vbCrLf.
        Assert.Equal(vbTab & vbTab & "Dim x" & vbCrLf, utils.CodeLineItem("Dim x", 3))
    End Sub

    <Fact>
    Public Sub GetProperties_ReadsTheServerOrStudioConfigBesideTheAssembly()
        ' Both config files are written beside the assembly first; True selects the studio file,
        ' and an absent property gives an empty string rather than an error.
        File.WriteAllText(Path.Combine(assemblyFolder, "K2Server.Config"), "<Config><SPSProperties><Site>server</Site></SPSProperties></Config>")
        File.WriteAllText(Path.Combine(assemblyFolder, "K2Studio.Config"), "<Config><SPSProperties><Site>studio</Site></SPSProperties></Config>")
        Assert.Equal("server", utils.GetProperties("Site"))
        Assert.Equal("studio", utils.GetProperties("Site", True))
        Assert.Equal("", utils.GetProperties("Missing"))
    End Sub

    <Fact>
    Public Sub CreateTaskXML_WritesTheSevenItems()
        Dim doc As New XmlDocument()
        ' The process and activity names carry spaces that must be trimmed, "/Default.aspx" is
        ' appended to the workspace URL, and the integer assignee is written as its decimal text.
        doc.LoadXml(utils.CreateTaskXML("Review", "http://srv/ws", "http://srv/task", "High", 7, "Open", " Proc ", " Act "))
        Assert.Equal(7, doc.SelectNodes("/ListItems/Item").Count)
        Assert.Equal("http://srv/ws/Default.aspx", doc.SelectSingleNode("//Item[@Name='Workspace']").InnerText)
        Assert.Equal("Proc", doc.SelectSingleNode("//Item[@Name='K2.net Process']").InnerText)
        Assert.Equal("7", doc.SelectSingleNode("//Item[@Name='Assigned To']").InnerText)
    End Sub

    <Fact>
    Public Sub CreateTaskXML_KeepsAmpersandsAndLessThanSignsAsText()
        Dim doc As New XmlDocument()
        ' The title and link must be escaped so the output still parses and reads back as the same
        ' text.
        doc.LoadXml(utils.CreateTaskXML("Q&A for items < 5", "http://srv/ws", "http://srv/task?id=1&list=2", "High", 7, "Open", "Proc", "Act"))
        Assert.Equal("Q&A for items < 5", doc.SelectSingleNode("//Item[@Name='Title']").InnerText)
        Assert.Equal("http://srv/task?id=1&list=2", doc.SelectSingleNode("//Item[@Name='Task Link']").InnerText)
    End Sub

    <Fact>
    Public Sub UpdateDocumentWithView_FillsTheK2FieldsUnderTheFormRoot()
        ' The short overload writes the view and serial number, empties ViewFlowData and
        ' DestinationUser, and sets both flags to "False".
        Dim xml As String = utils.UpdateDocumentWithView(Form, "View1", "12_34", 5)
        Assert.Equal("View1", K2Field(xml, "DocumentView"))
        Assert.Equal("12_34", K2Field(xml, "SN"))
        Assert.Equal("", K2Field(xml, "ViewFlowData"))
        Assert.Equal("", K2Field(xml, "DestinationUser"))
        Assert.Equal("False", K2Field(xml, "CreateViewFlowLink"))
        Assert.Equal("False", K2Field(xml, "UseChachedViewFlowData"))
    End Sub

    <Fact>
    Public Sub UpdateDocumentWithView_FindsK2AtTheTopLevel()
        ' With _K2 as the document element the field is still found, and the result comes back
        ' without a declaration or added whitespace.
        Dim xml As String = utils.UpdateDocumentWithView("<_K2><SN/></_K2>", "v", "sn", 1)
        Assert.Equal("<_K2><SN>sn</SN></_K2>", xml)
    End Sub

    <Fact>
    Public Sub UpdateDocumentWithView_LeavesAFormWithoutK2Unchanged()
        ' Without a _K2 element, the SN field elsewhere is not touched and the text comes back
        ' unchanged.
        Assert.Equal("<form><SN>a</SN></form>", utils.UpdateDocumentWithView("<form><SN>a</SN></form>", "v", "sn", 1))
    End Sub

    <Fact>
    Public Sub UpdateDocumentWithView_XmlThatDoesNotParseThrowsTheParsersMessage()
        ' Takes the parser's own message for the same malformed input, so the method must rethrow
        ' it as a plain Exception that carries that message.
        Dim parserError As XmlException = Assert.Throws(Of XmlException)(Sub() Call New XmlDocument().LoadXml("<form>"))
        Dim ex As Exception = Assert.Throws(Of Exception)(Function() utils.UpdateDocumentWithView("<form>", "v", "sn", 1))
        Assert.Equal(parserError.Message, ex.Message)
    End Sub

    <Fact>
    Public Sub UpdateDocumentWithView_FullOverloadSetsTheDestinationUserAndTheViewFlowOfTheServer()
        ' Opens a K2ROM connection to the host named in Form's connection string; instance 42's
        ' view-flow data must appear in the form XML-name-encoded.
        Dim conn As New SourceCode.K2ROM.Connection()
        conn.Open("HOST")
        Dim xml As String = utils.UpdateDocumentWithView(Form, "v", "sn", 42, "k2server=HOST", "DOMAIN\ann", True, True)
        Assert.Equal(XmlConvert.EncodeName(conn.ViewProcessInstance(42)), K2Field(xml, "ViewFlowData"))
        Assert.Equal("DOMAIN\ann", K2Field(xml, "DestinationUser"))
        Assert.Equal("True", K2Field(xml, "DisableSubmitButtonDestination"))
        Assert.Equal("True", K2Field(xml, "CreateViewFlowLink"))
        Assert.Equal("True", K2Field(xml, "UseChachedViewFlowData"))
    End Sub

    <Fact>
    Public Sub UpdateDocumentWithView_AnEmptyViewFlowEmptiesTheField()
        ' With instance 0 and an empty connection string and user, ViewFlowData is emptied and
        ' DisableSubmitButtonDestination stays "False" even though True is passed.
        Dim xml As String = utils.UpdateDocumentWithView(Form, "v", "sn", 0, "", "", True, True)
        Assert.Equal("", K2Field(xml, "ViewFlowData"))
        Assert.Equal("False", K2Field(xml, "DisableSubmitButtonDestination"))
    End Sub

    <Fact>
    Public Sub TempInfoPathFiles_AreWrittenReplacedAndDeleted()
        ' The folder is new and unique under the temp path, so CreateTempInfoPathFile must create
        ' it before writing.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim ie As String = "unchanged"
        ' The first write leaves "old" in form.xml, and the second write to the same name must
        ' replace it.
        utils.CreateTempInfoPathFile(folder, "old", ie, "form.xml")
        Dim path1 As String = utils.CreateTempInfoPathFile(folder, "<form/>", ie, "form.xml")
        ' The returned path joins the folder and the file name with a backslash.
        Assert.Equal(folder & "\form.xml", path1)
        Assert.Equal("<form/>", File.ReadAllText(Path.Combine(folder, "form.xml")))
        Assert.True(utils.DeleteTempInfoPathFile(path1))
        Assert.False(File.Exists(Path.Combine(folder, "form.xml")))
        ' Once the file is gone, a second delete returns False rather than throwing.
        Assert.False(utils.DeleteTempInfoPathFile(path1))
        Directory.Delete(folder)
    End Sub

    <Fact>
    Public Sub CreateTempInfoPathFile_WithABlankFolderWritesToTempBesideTheAssembly()
        ' A folder of only whitespace counts as blank, so the file goes to the Temp folder beside
        ' the assembly.
        Dim path1 As String = utils.CreateTempInfoPathFile(" ", "text", "", "blank.xml")
        Dim expected As String = Path.Combine(assemblyFolder, "Temp", "blank.xml")
        Assert.Equal("text", File.ReadAllText(expected))
        utils.DeleteTempIPFileSystemFile(path1)
        Assert.False(File.Exists(expected))
        ' Deleting a file that is already gone must not throw.
        utils.DeleteTempIPFileSystemFile(path1)
    End Sub

    <Fact>
    Public Sub Credentials_AreCachedPerServerUrl()
        ' The default property, indexed by URL, gives a cache whose NTLM credentials cover pages
        ' below that URL.
        Dim cache As System.Net.CredentialCache = utils("http://srv/")
        Assert.NotNull(cache.GetCredential(New Uri("http://srv/page"), "NTLM"))
        ' Case and surrounding spaces are ignored, so the same cache object comes back, while
        ' another host gets a cache of its own.
        Assert.Same(cache, utils(" HTTP://SRV/ "))
        Assert.NotSame(cache, utils("http://other/"))
    End Sub

    <Fact>
    Public Sub GetCredentials_KeysTheCacheOnTheSitesVtiBinUrl()
        ' With or without a trailing slash, the cache covers the site's _vti_bin/K2SPSList.asmx
        ' URL but not other paths in the site.
        For Each site As String In {"http://srv/site", "http://srv/site/"}
            Dim cache As System.Net.CredentialCache = utils.GetCredentials(site)
            Assert.NotNull(cache.GetCredential(New Uri("http://srv/site/_vti_bin/K2SPSList.asmx"), "NTLM"))
            Assert.Null(cache.GetCredential(New Uri("http://srv/site/Docs/"), "NTLM"))
        Next
    End Sub

    <Fact>
    Public Sub AttachementFieldXml_IsTheEmptyDocument()
        ' The empty field holds no documents and empty process instance and document ids.
        Assert.Equal("<spsdocuments><documents></documents><procinstid></procinstid><documentid></documentid></spsdocuments>", utils.AttachementFieldXml())
    End Sub

    <Fact>
    Public Sub AddAttachmentField_AddsADocumentWithTheNextIdAndItsUrl()
        ' Starting from an empty string, documents get ids 1 and 2 in order. Slashes at either end
        ' of each part are trimmed, and a space becomes %20 in filefullurl but stays as written in
        ' docname.
        Dim xml As String = utils.AddAttachmentField("", "/srv/", "sites/a", "Docs/", "/my file.xml")
        xml = utils.AddAttachmentField(xml, "srv", "/sites/a/", "/Docs", "b.xml")
        Dim doc As New XmlDocument()
        doc.LoadXml(xml)
        Dim first As XmlNode = doc.SelectSingleNode("spsdocuments/documents/document[@id='1']")
        Assert.Equal("srv|sites/a|Docs|my file.xml|srv/sites/a/Docs/my%20file.xml",
                     String.Join("|", {first("server").InnerText, first("site").InnerText, first("folder").InnerText, first("docname").InnerText, first("filefullurl").InnerText}))
        Assert.Equal("srv/sites/a/Docs/b.xml", doc.SelectSingleNode("spsdocuments/documents/document[@id='2']/filefullurl").InnerText)
    End Sub

    <Fact>
    Public Sub UpdateAttachmentField_RewritesTheDocumentWithThatIdOrAtThatPosition()
        Dim xml As String = utils.AddAttachmentField("", "srv", "site", "Docs", "a.xml")
        ' Renumbering the second document to 9 separates lookup by id from lookup by position.
        xml = utils.AddAttachmentField(xml, "srv", "site", "Docs", "b.xml").Replace("id=""2""", "id=""9""")
        xml = utils.UpdateAttachmentField(xml, 1, "/new/", "/s/", "/F/", "/c d.xml")
        ' No document has id 2, so the second document by position is rewritten and given id 2,
        ' and the count stays at two.
        xml = utils.UpdateAttachmentField(xml, 2, "srv", "site", "Docs", "e.xml")
        Dim doc As New XmlDocument()
        doc.LoadXml(xml)
        Assert.Equal("new/s/F/c%20d.xml", doc.SelectSingleNode("//document[@id='1']/filefullurl").InnerText)
        Assert.Equal("e.xml", doc.SelectSingleNode("//document[@id='2']/docname").InnerText)
        Assert.Equal(2, doc.SelectNodes("//document").Count)
    End Sub

    <Fact>
    Public Sub UpdateAttachmentField_ThrowsForAPositionOutsideTheDocuments()
        Dim xml As String = utils.AddAttachmentField("", "srv", "site", "Docs", "a.xml")
        ' With only one document there is no id 2 and no second position, so the call must throw.
        Assert.ThrowsAny(Of Exception)(Function() utils.UpdateAttachmentField(xml, 2, "srv", "site", "Docs", "b.xml"))
    End Sub
End Class
