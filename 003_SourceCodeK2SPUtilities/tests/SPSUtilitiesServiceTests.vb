Imports K2SPSListStub
Imports Xunit

''' <summary>
''' Exercises SPSUtilities against the loopback SOAP stub that ServiceTest starts fresh for each
''' test, and checks the effects through the stub's own client in Service.
''' </summary>
Public Class SPSUtilitiesServiceTests
    Inherits ServiceTest

    ''' <summary>
    ''' Creates a Tasks list holding one item titled "t", and returns the id the service fills in
    ''' through the ByRef argument; either call returning False fails the test with the service's
    ''' ErrorMessage.
    ''' </summary>
    Private Function CreateItem() As Integer
        Dim id As Integer
        Assert.True(Service.CreateList(Root, "Tasks", "", Global.k2spslist.SPListTemplateType.Tasks, ErrorMessage), ErrorMessage)
        Assert.True(Service.CreateListItem(Root, "Tasks", "<ListItems><Item Name=""Title"">t</Item></ListItems>", id, ErrorMessage), ErrorMessage)
        Return id
    End Function

    ''' <summary>
    ''' Uploads a two-byte form.xml into a new Docs library at the site root, with an empty folder
    ''' path and overwrite off.
    ''' </summary>
    Private Sub Upload()
        Assert.True(Service.CreateList(Root, "Docs", "", Global.k2spslist.SPListTemplateType.DocumentLibrary, ErrorMessage), ErrorMessage)
        Assert.True(Service.UploadDocument(Root, "", "Docs", "form.xml", {1, 2}, False, ErrorMessage), ErrorMessage)
    End Sub

    <Fact>
    Public Sub DeleteSPSListItem_DeletesAnItemThroughTheService()
        Dim id As Integer = CreateItem()
        ' The first argument ends in a slash and the second does not, yet both must reach the same
        ' site; a second delete through the service then returns False, which shows the item is
        ' gone.
        Assert.True(Utils.DeleteSPSListItem(Root & "/", Root, id, "Tasks"))
        Assert.False(Service.DeleteListItem(Root, "Tasks", id, ErrorMessage))
    End Sub

    <Fact>
    Public Sub DeleteSPSListItem_AFalseFromTheServiceThrowsItsMessageUnlessIgnored()
        CreateItem()
        ' Only one item exists, so item 9 is missing; the stub's message must surface in the
        ' thrown exception, and the trailing True turns that failure into a True result.
        Dim ex As Exception = Assert.Throws(Of Exception)(Function() Utils.DeleteSPSListItem(Root, Root, 9, "Tasks"))
        Assert.Contains("no item 9", ex.Message)
        Assert.True(Utils.DeleteSPSListItem(Root, Root, 9, "Tasks", True))
    End Sub

    <Fact>
    Public Sub DeleteTempIPSPFile_DeletesAnUploadedDocument()
        Upload()
        Assert.True(Utils.DeleteTempIPSPFile(Root, Root, "Docs/form.xml"))
        ' An empty listing of Docs shows that the "Docs/form.xml" path, library plus file name,
        ' was removed.
        Assert.Empty(Service.GetFolderFiles(Root, "", "Docs", ErrorMessage))
    End Sub

    <Fact>
    Public Sub DeleteTempIPSPFile_AMissingDocumentThrowsAfterItsRetriesOrWithIgnoreErrorGivesFalse()
        Upload()
        Assert.False(Utils.DeleteTempIPSPFile(Root, Root, "Docs/none.xml", True))
        ' The throwing call must take between 3.5 and 10 seconds, which bounds the retry delays
        ' before the stub's message is rethrown.
        Dim started As DateTime = DateTime.Now
        Dim ex As Exception = Assert.Throws(Of Exception)(Function() Utils.DeleteTempIPSPFile(Root, Root, "Docs/none.xml"))
        Assert.Contains("no document none.xml", ex.Message)
        Assert.InRange((DateTime.Now - started).TotalSeconds, 3.5, 10)
    End Sub

    <Fact>
    Public Sub GetSiteTemplates_GivesTheServersCatalogueAsTemplates()
        ' SiteTemplates is a two-column table, with the web template name in column 0 and the
        ' title in column 1, and each row must map in order to one Template.
        Dim templates As SourceCode.K2SPUtilities.Templates = Utils.GetSiteTemplates(Root, Root)
        Assert.Equal(K2SPSListService.SiteTemplates.GetLength(0), templates.Count)
        Assert.Equal(K2SPSListService.SiteTemplates(1, 1), templates(1).Title)
        Dim i As Integer = 0
        For Each template As SourceCode.K2SPUtilities.Template In templates
            Assert.Equal(K2SPSListService.SiteTemplates(i, 0) & "|" & K2SPSListService.SiteTemplates(i, 1), template.WebTemplate & "|" & template.Title)
            i += 1
        Next
        ' A site path the stub does not host must throw with "no site" in its message.
        Assert.Contains("no site", Assert.Throws(Of Exception)(Function() Utils.GetSiteTemplates(Root, Root & "/nosite")).Message)
    End Sub

    <Fact>
    Public Sub VisualBasicClient_UploadsAndReadsADocumentInALibraryItCreated()
        ' Uses the project's own K2SPSList client instead of the stub's client, pointed at the
        ' same URL, so a round trip checks that client against the stub.
        Dim client As New SourceCode.K2SPUtilities.K2SpsList.K2SPSList With {.Url = Service.Url}
        Assert.True(client.CreateList(Root, "Forms", "", SourceCode.K2SPUtilities.K2SpsList.SPListTemplateType.DocumentLibrary, ErrorMessage), ErrorMessage)
        Assert.True(client.UploadDocument(Root, "", "Forms", "a.xml", {5, 6}, False, ErrorMessage), ErrorMessage)
        Dim bytes() As Byte = Nothing
        Assert.True(client.GetDocument(Root, "", "Forms", "a.xml", bytes, ErrorMessage), ErrorMessage)
        Assert.Equal(New Byte() {5, 6}, bytes)
    End Sub
End Class
