' Helpers for SharePoint sites and K2 processes. They cache credentials per server URL and call
' the K2SPSList web service under _vti_bin to delete list items, delete documents and read site
' templates. They also rewrite the _K2 block of a form XML with the view, serial number and
' view-flow data, and edit an spsdocuments attachment XML. Every web service method builds its URL
' the same way and gets credentials through GetCredentials. AddAttachmentField appends numbered
' document entries, starting from the AttachementFieldXml skeleton on blank input, and
' UpdateAttachmentField rewrites one of them later. Temporary files are written to a local folder
' by CreateTempInfoPathFile and removed by the delete helpers.
Imports xmlconversion = System.Xml.XmlConvert
Imports System.Text
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Web.UI
Imports System.Xml
Imports System.IO
Imports System.Collections
Imports SourceCode.K2Utilities.GeneralMod

Public Class SPSUtilities

    ''' <summary>
    ''' Offset added to the caller's tab level in CodeLineItem, so level 1 means no indent; a level
    ''' below 1 gives a negative count, which StringBuilder.Append rejects with
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Const TABCONST As Integer = -1
    Private Const WEBSERVICEPART As String = "_vti_bin/K2SPSList.asmx"
    ''' <summary>
    ''' Credential cache for the server held in CurrentServerURL; the Credentials getter replaces
    ''' both together whenever a different server is asked for.
    ''' </summary>
    Private mCredentials As System.Net.CredentialCache
    Private CurrentServerURL As String = ""

    Default Public Property Credentials(ByVal ServerURL As String) As System.Net.CredentialCache
        Get
            If IsNothing(mCredentials) = True OrElse CurrentServerURL.Trim.ToLower <> ServerURL.Trim.ToLower Then
                CurrentServerURL = ServerURL
                mCredentials = GetWebServiceCredentials(ServerURL)
            End If
            Return mCredentials
        End Get
        Set(ByVal value As System.Net.CredentialCache)
            mCredentials = value
        End Set
    End Property

    ''' <summary>
    ''' Returns strCode on its own line, indented by iTab - 1 tab characters and ending in CR LF;
    ''' for example iTab 3 gives two tabs before the code.
    ''' </summary>
    Public Function CodeLineItem(ByVal strCode As String, ByVal iTab As Integer) As String
        Dim sb As New StringBuilder()
        sb.Append(ControlChars.Tab, TABCONST + iTab)
        sb.Append(strCode & ControlChars.CrLf)

        Return sb.ToString()
    End Function

    Public Function GetProperties(ByVal PropertyName As String, Optional ByVal bUseStudioConfig As Boolean = False) As String
        ' The assembly's folder is found by cutting '<assembly name>.dll' off the end of its full
        ' path, which leaves the trailing backslash so the config file name can be appended
        ' directly.
        Dim iPath As Integer = Len(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".dll")
        Dim strPath As String = System.Reflection.Assembly.GetExecutingAssembly.Location.Substring(0, System.Reflection.Assembly.GetExecutingAssembly.Location.Length - iPath)

        Dim doc As New XmlDocument()
        ' The chosen config file must exist in that folder, since XmlDocument.Load throws
        ' otherwise.
        If bUseStudioConfig = True Then
            doc.Load(strPath & "K2Studio.Config")
        Else
            doc.Load(strPath & "K2Server.Config")
        End If

        ' The value comes from the first matching element under any SPSProperties element at any
        ' depth; a missing property gives an empty string, not an error.
        Dim xmlEWData As XmlNode = doc.SelectSingleNode("//SPSProperties/" & PropertyName)
        If Not (IsNothing(xmlEWData)) Then
            Return xmlEWData.InnerText
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Builds the item XML for a task list entry: each value goes into an Item element named after
    ''' its column, text values are XML-escaped, and the user ID is written as a plain number.
    ''' </summary>
    Public Function CreateTaskXML(ByVal strTitle As String, ByVal strWorkSpaceURL As String, ByVal strTaskItemURL As String, ByVal strPriority As String,
                                  ByVal IntUserID As Integer, ByVal strStatus As String, ByVal strProcessName As String, ByVal strActivityName As String) As String
        Dim sb As System.Text.StringBuilder = New StringBuilder
        strWorkSpaceURL = strWorkSpaceURL & "/Default.aspx"
        sb.Append("<ListItems>")
        sb.Append("<Item Name=""Title"" Description="""">" & System.Security.SecurityElement.Escape(strTitle) & "</Item>")
        sb.Append("<Item Name=""Task Link"" Description=""Task Item"">" & System.Security.SecurityElement.Escape(strTaskItemURL) & "</Item>")
        sb.Append("<Item Name=""Workspace"" Description=""Document Workspace"">" & System.Security.SecurityElement.Escape(strWorkSpaceURL) & "</Item>")
        sb.Append("<Item Name=""K2.net Process"" Description="""">" & System.Security.SecurityElement.Escape(strProcessName.Trim) & "</Item>")
        sb.Append("<Item Name=""K2.net Activity"" Description="""">" & System.Security.SecurityElement.Escape(strActivityName.Trim) & "</Item>")
        sb.Append("<Item Name=""Priority"" Description="""">" & System.Security.SecurityElement.Escape(strPriority) & "</Item>")
        sb.Append("<Item Name=""Assigned To"" Description="""">" & IntUserID & "</Item>")
        sb.Append("</ListItems>")
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Fills the form's _K2 block with the view, serial number, optional view-flow data and
    ''' destination user, following the rules in UpdateDocumentWithViewInternal.
    ''' </summary>
    Public Function UpdateDocumentWithView(ByVal strXMLString As String, ByVal strView As String, ByVal strSerialNo As String, ByVal ProcInstID As Long,
                ByVal ConnectionString As String, ByVal DestUserName As String, ByVal ShowViewFlowLink As Boolean, ByVal UseCachedViewFlowData As Boolean) As String
        Return UpdateDocumentWithViewInternal(strXMLString, strView, strSerialNo, ProcInstID, ConnectionString, DestUserName, ShowViewFlowLink, UseCachedViewFlowData)
    End Function

    ''' <summary>
    ''' Shorter form with no destination user and both view-flow flags False, so ViewFlowData is
    ''' blanked, DestinationUser emptied and DisableSubmitButtonDestination set to False.
    ''' </summary>
    Public Function UpdateDocumentWithView(ByVal strXMLString As String, ByVal strView As String, ByVal strSerialNo As String, _
                ByVal ProcInstID As Long, Optional ByVal ConnectionString As String = "") As String
        Return UpdateDocumentWithViewInternal(strXMLString, strView, strSerialNo, ProcInstID, ConnectionString, "", False, False)
    End Function

    ''' <summary>
    ''' Returns the whole document's XML with only the recognised children of the _K2 element
    ''' changed; input without a _K2 element comes back reserialised but otherwise unchanged.
    ''' </summary>
    Private Function UpdateDocumentWithViewInternal(ByVal strXMLString As String, ByVal strView As String, ByVal strSerialNo As String, _
                ByVal ProcInstID As Long, ByVal ConnectionString As String, ByVal DestUserName As String, _
                ByVal ShowViewFlowLink As Boolean, ByVal UseCachedViewFlowData As Boolean) As String
        Dim doc As New XmlDocument()
        Dim drXml As XmlNode
        Dim x As XmlNode
        Dim xParentNode As XmlNode
        Dim xDoc As XmlNode
        Dim arr() As String
        Dim strServerName As String = ""
        Try
            doc.LoadXml(strXMLString)
            xDoc = Nothing
            xParentNode = Nothing
            ' _K2 is looked for first among the document's own children, and meanwhile the first
            ' element, the root, is remembered.
            For Each x In doc.ChildNodes
                If x.LocalName = "_K2" Then
                    xDoc = x
                    Exit For
                Else
                    If x.NodeType = XmlNodeType.Element And IsNothing(xParentNode) = True Then
                        xParentNode = x
                    End If
                End If
            Next
            ' Failing that, the search goes one level down, directly under the root; a _K2 element
            ' nested deeper is not found.
            If IsNothing(xDoc) = True And IsNothing(xParentNode) = False Then
                For Each x In xParentNode.ChildNodes
                    If x.LocalName = "_K2" Then
                        xDoc = x
                        Exit For
                    End If
                Next
            End If
            If IsNothing(xDoc) = False Then
                strServerName = ""
                ' Children are handled in document order, so the server name parsed from
                ' ConnectionString reaches ViewFlowData only when ConnectionString comes first;
                ' otherwise the connection opens with an empty server name.
                For Each drXml In xDoc.ChildNodes()
                    Select Case drXml.LocalName.Trim
                        Case "DocumentView"
                            drXml.InnerText = strView
                        Case "SN"
                            drXml.InnerText = strSerialNo
                        Case "ConnectionString"
                            If InStr(drXml.InnerText, ";") > 0 Then
                                arr = drXml.InnerText.Split(";"c)
                                If IsNothing(arr) = False Then
                                    Try
                                        ' Only the first ';' segment is examined: for
                                        ' 'k2server=srv1;...' the segment has 13 characters, and
                                        ' the last 13 - 9 = 4 give 'srv1', dropping the
                                        ' 9-character 'k2server=' prefix.
                                        If InStr(CStr(arr.GetValue(0)), "k2server=") Then
                                            strServerName = Right(CStr(arr.GetValue(0)).Trim, CStr(arr.GetValue(0)).Length - 9)
                                        End If
                                    Catch ex As Exception
                                        strServerName = ""
                                    End Try
                                End If
                            End If
                        Case "ViewFlowData"
                            ' View-flow data is fetched live only when both flags are True; in
                            ' every other case the stored value is cleared.
                            If ShowViewFlowLink = True And UseCachedViewFlowData = True Then
                                Dim conn As SourceCode.K2ROM.Connection = New SourceCode.K2ROM.Connection()
                                ' The caller's connection string is used when one is given,
                                ' otherwise only the server name taken from the form.
                                If ConnectionString.Trim.Length > 0 Then
                                    conn.Open(strServerName, ConnectionString)
                                Else
                                    conn.Open(strServerName)
                                End If
                                ' The opened connection is closed again, also when the view call throws.
                                Try
                                    ' CInt narrows ProcInstID to Integer and throws
                                    ' OverflowException for IDs outside the Integer range.
                                    Dim strViewFlowData As String = conn.ViewProcessInstance(CInt(ProcInstID))
                                    If strViewFlowData.Trim.Length > 0 Then
                                        ' XmlConvert.EncodeName turns characters not allowed in an
                                        ' XML name into _xHHHH_ sequences, so
                                        ' XmlConvert.DecodeName is needed to get the original text
                                        ' back.
                                        drXml.InnerText = xmlconversion.EncodeName(strViewFlowData)
                                    Else
                                        drXml.InnerText = ""
                                    End If
                                Finally
                                    conn.Close()
                                End Try
                                conn = Nothing
                            Else
                                drXml.InnerText = ""
                            End If
                        Case "CreateViewFlowLink"
                            ' Flags are stored as Boolean.ToString, that is 'True' or 'False'.
                            drXml.InnerText = ShowViewFlowLink.ToString
                        ' The element name is matched exactly as spelled here.
                        Case "UseChachedViewFlowData"
                            drXml.InnerText = UseCachedViewFlowData.ToString
                        Case "DestinationUser"
                            If DestUserName.Trim.Length > 0 Then
                                drXml.InnerText = DestUserName
                            Else
                                drXml.InnerText = ""
                            End If
                        Case "DisableSubmitButtonDestination"
                            ' Assigning a Boolean to InnerText stores 'True' or 'False'; it is
                            ' True whenever a non-blank destination user name is given.
                            If DestUserName.Trim.Length > 0 Then
                                drXml.InnerText = True
                            Else
                                drXml.InnerText = False
                            End If
                    End Select
                Next
            End If

            Return doc.OuterXml
        Catch ex As Exception
            ' Any failure, including malformed XML, is rethrown as a plain Exception that carries
            ' only the message.
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes objContent to strFileName in the temp folder and returns the full path, or an empty
    ''' string if the file is not found afterwards; strIEPath is also set from the registry as a
    ''' side result.
    ''' </summary>
    Public Function CreateTempInfoPathFile(ByVal strTempPath As String, ByVal objContent As Object, ByRef strIEPath As String, ByVal strFileName As String) As String
        Try
            Dim objFS As FileStream
            Dim objStr As StreamWriter
            Dim info As DirectoryInfo
            Dim rKey As Microsoft.Win32.RegistryKey
            ' get the registry key path
            rKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("software\microsoft\IE Setup\Setup")
            ' When the registry key is absent, strIEPath keeps the caller's value.
            If Not rKey Is Nothing Then
                strIEPath = rKey.GetValue("Path", "") & "\IEXPLORE.EXE"
                rKey.Close()
            End If
            ' A given folder gets a trailing backslash, e.g. 'C:\Tmp' becomes 'C:\Tmp\'; an empty
            ' one falls back to a Temp folder derived from this assembly's location.
            If strTempPath.Trim.Length > 0 Then
                If Right(strTempPath, 1) <> "\" Then strTempPath = strTempPath & "\"
            Else
                strTempPath = Left(System.Reflection.Assembly.GetExecutingAssembly.Location, System.Reflection.Assembly.GetExecutingAssembly.Location.Length - 17) & "Temp\"
            End If
            info = New DirectoryInfo(strTempPath)
            ' The folder is created when missing, and an earlier file of the same name is deleted
            ' so the new content replaces it completely.
            If Not info.Exists Then info.Create()

            If File.Exists((strTempPath & strFileName)) Then
                File.Delete(strTempPath & strFileName)
            End If
            objFS = File.Create(strTempPath & strFileName)
            objStr = New StreamWriter(objFS)
            ' StreamWriter.Write(Object) writes the content's text form, and closing the writer
            ' flushes it before the existence check below.
            objStr.Write(objContent)
            objStr.Close()
            objFS.Close()

            If File.Exists(strTempPath & strFileName) Then
                Return (strTempPath & strFileName)
            End If

            Return ""
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the file existed and was deleted, False when there was nothing to
    ''' delete; I/O errors are rethrown with their message.
    ''' </summary>
    Public Function DeleteTempInfoPathFile(ByVal strFilePath As String) As Boolean

        Try
            If File.Exists(strFilePath) Then
                File.Delete(strFilePath)
                Return True
            End If

            Return False
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    Public Function GetCredentials(ByVal ServerURL As String) As System.Net.CredentialCache
        If Not ServerURL.EndsWith("/") Then ServerURL = ServerURL + "/"
        Return SourceCode.K2Utilities.GeneralMod.GetCredentials(ServerURL + "_vti_bin/")
    End Function

    ''' <summary>
    ''' Looks the URL up exactly as given, with nothing appended.
    ''' </summary>
    Public Function GetWebServiceCredentials(ByVal ServerURL As String) As System.Net.CredentialCache
        Return SourceCode.K2Utilities.GeneralMod.GetCredentials(ServerURL)
    End Function

    ''' <summary>
    ''' Deletes item ListID from list ListName in SiteURL through the web service. True is returned
    ''' on every path that does not throw, and with IgnoreError a failure also returns True.
    ''' </summary>
    Public Function DeleteSPSListItem(ByVal SharepointServerURL As String, ByVal SiteURL As String, ByVal ListID As Integer, ByVal ListName As String, Optional ByVal IgnoreError As Boolean = False) As Boolean

        Try
            Dim strResults As String
            Dim ws As New Global.k2spslist.K2SPSList
            Dim strWebServiceURL As String = ""

            If SharepointServerURL.Trim.EndsWith("/") = True Then
                strWebServiceURL = SharepointServerURL.Trim() & WEBSERVICEPART
            Else
                strWebServiceURL = SharepointServerURL.Trim() & "/" & WEBSERVICEPART
            End If

            ws.Url = strWebServiceURL
            ws.Credentials = GetCredentials(SharepointServerURL)

            ' A False result carries the service's error text in strResults, which becomes the
            ' exception message.
            If ws.DeleteListItem(SiteURL, ListName, ListID, strResults) = False Then
                If IgnoreError = False Then
                    Throw New Exception(strResults)
                End If
            Else
                Return True
            End If

            Return True
        Catch ex As Exception
            If IgnoreError = False Then
                Throw New Exception(ex.Message)
            Else
                Return True
            End If
        End Try

    End Function


    ''' <summary>
    ''' Deletes the document at FileURL through the web service, making up to five attempts.
    ''' </summary>
    Public Function DeleteTempIPSPFile(ByVal SharepointServerURL As String, ByVal SiteURL As String, ByVal FileURL As String, Optional ByVal IgnoreError As Boolean = False) As Boolean
        Dim count As Integer = 0

        Try
            Dim strResults As String
            Dim ws As New Global.k2spslist.K2SPSList
            Dim strWebServiceURL As String = ""

            If SharepointServerURL.Trim.EndsWith("/") = True Then
                strWebServiceURL = SharepointServerURL.Trim() & WEBSERVICEPART
            Else
                strWebServiceURL = SharepointServerURL.Trim() & "/" & WEBSERVICEPART
            End If

            ws.Url = strWebServiceURL
            ws.Credentials = GetCredentials(SharepointServerURL)

RetryDelete:
            Try
                ' Delete the files, retry it 5 times
                count = count + 1
                If ws.DeleteDocumentFromUrl(SiteURL, FileURL, strResults) = False Then
                    ' With IgnoreError, a False result neither throws nor retries: control falls
                    ' off the end of the function, which then returns False.
                    If IgnoreError = False Then
                        Throw New Exception(strResults)
                    End If
                Else
                    Return True
                End If
            Catch ex As Exception
                ' Each throw, including the one raised for a False result, is retried after a
                ' one-second pause; the fifth failure, about four seconds after the first, goes to
                ' the outer handler.
                If count < 5 Then
                    Threading.Thread.Sleep(1000)
                    GoTo RetryDelete
                Else
                    Throw New Exception(ex.Message)
                End If
            End Try
        Catch ex As Exception
            ' Once retries are used up, IgnoreError turns the failure into True.
            If IgnoreError = False Then
                Throw New Exception(ex.Message)
            Else
                Return True
            End If
        End Try

    End Function

    ''' <summary>
    ''' The site templates that the server offers for a site, each with its title and the name that
    ''' CreateWorkSpace and SetWsTemplate take.
    ''' </summary>
    Public Function GetSiteTemplates(ByVal SharepointServerURL As String, ByVal SiteURL As String) As Templates
        Dim strResults As String = ""
        Dim ws As New Global.k2spslist.K2SPSList
        Dim strWebServiceURL As String = ""

        If SharepointServerURL.Trim.EndsWith("/") = True Then
            strWebServiceURL = SharepointServerURL.Trim() & WEBSERVICEPART
        Else
            strWebServiceURL = SharepointServerURL.Trim() & "/" & WEBSERVICEPART
        End If

        ws.Url = strWebServiceURL
        ws.Credentials = GetCredentials(SharepointServerURL)

        ' A Nothing result means the call failed, and strResults holds the reason.
        Dim strTemplates As String = ws.GetSiteTemplates(SiteURL, strResults)
        If IsNothing(strTemplates) Then
            Throw New Exception(strResults)
        End If

        Dim xDoc As New XmlDocument
        xDoc.LoadXml(strTemplates)
        Dim oTemplates As New Templates
        ' Every Template element at any depth becomes one entry, in document order; each must
        ' carry Title and Name attributes, and Name is stored as WebTemplate.
        For Each xTemplate As XmlNode In xDoc.SelectNodes("//Template")
            Dim oTemplate As New Template
            oTemplate.Title = xTemplate.Attributes("Title").Value
            oTemplate.WebTemplate = xTemplate.Attributes("Name").Value
            oTemplates.Add(oTemplate)
        Next
        Return oTemplates
    End Function

    ''' <summary>
    ''' Deletes a local file, making up to 11 attempts 500 ms apart (about five seconds) while
    ''' deletion throws. The last failure is swallowed, and a missing file raises no error because
    ''' FileInfo.Delete ignores it.
    ''' </summary>
    Public Function DeleteTempIPFileSystemFile(ByVal FilePath As String)
        Dim count As Integer = 0
RetryDelete:
        Try
            count = count + 1
            Dim InfoFile As New IO.FileInfo(FilePath)
            If IsNothing(InfoFile) = False Then
                InfoFile.Delete()
            End If
        Catch ex As Exception
            If count < 11 Then
                Threading.Thread.Sleep(500)
                GoTo RetryDelete
            End If
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the location fields of one document entry in an attachment XML built by
    ''' AddAttachmentField and returns the new XML.
    ''' </summary>
    Public Function UpdateAttachmentField(ByVal sXml As String, ByVal DocumentID As Integer, ByVal Server As String, ByVal Site As String, ByVal Folder As String, ByVal FileName As String) As String
        Dim xDoc As New XmlDocument
        xDoc.LoadXml(sXml)

        ' One leading and one trailing slash are removed from server, site and folder, and a
        ' leading one from the file name, so joining them with '/' gives no doubled slashes.
        If Server.StartsWith("/") = True Then Server = Server.Substring(1)
        If Server.EndsWith("/") = True Then Server = Server.Substring(0, Server.Length - 1)

        If Site.StartsWith("/") = True Then Site = Site.Substring(1)
        If Site.EndsWith("/") = True Then Site = Site.Substring(0, Site.Length - 1)

        If Folder.StartsWith("/") = True Then Folder = Folder.Substring(1)
        If Folder.EndsWith("/") = True Then Folder = Folder.Substring(0, Folder.Length - 1)

        If FileName.StartsWith("/") = True Then FileName = FileName.Substring(1)


        Dim strFilePath As String = Server & "/" & Site & "/" & Folder & "/" & FileName
        ' Example: 'srv/', '/sites/a/', 'Docs' and '/My File.xml' give 'srv/sites/a/Docs/My
        ' File.xml', which is encoded to 'srv/sites/a/Docs/My%20File.xml'.
        strFilePath = HttpUtility.UrlPathEncode(strFilePath)

        'Find the node to update
        Dim doc As XmlNode = xDoc.SelectSingleNode("spsdocuments/documents/document[@id='" & DocumentID.ToString & "']")
        ' When no entry carries this id, the entry at 1-based position DocumentID is used and
        ' given the id; DocumentID must then lie between 1 and the number of entries.
        If IsNothing(doc) Then

            Dim mdoc As XmlNodeList = xDoc.SelectNodes("spsdocuments/documents/document")
            doc = mdoc.Item(DocumentID - 1)
            Dim xNewattribute As XmlAttribute = xDoc.CreateAttribute("id")
            xNewattribute.Value = DocumentID.ToString
            doc.Attributes.Append(xNewattribute)
        End If
        'Build the new node
        doc.SelectSingleNode("./server").InnerText = Server
        doc.SelectSingleNode("./site").InnerText = Site
        doc.SelectSingleNode("./folder").InnerText = Folder
        doc.SelectSingleNode("./docname").InnerText = FileName
        doc.SelectSingleNode("./filefullurl").InnerText = strFilePath
        Return xDoc.OuterXml
    End Function

    ''' <summary>
    ''' Appends a new document entry and returns the updated XML; blank input starts from the empty
    ''' AttachementFieldXml skeleton.
    ''' </summary>
    Public Function AddAttachmentField(ByVal sXml As String, ByVal Server As String, ByVal Site As String, ByVal Folder As String, ByVal FileName As String) As String
        If sXml.Trim = "" Then sXml = Me.AttachementFieldXml
        Dim xDoc As New XmlDocument
        xDoc.LoadXml(sXml)

        ' The parts are trimmed of slashes the same way as in UpdateAttachmentField.
        If Server.StartsWith("/") = True Then Server = Server.Substring(1)
        If Server.EndsWith("/") = True Then Server = Server.Substring(0, Server.Length - 1)

        If Site.StartsWith("/") = True Then Site = Site.Substring(1)
        If Site.EndsWith("/") = True Then Site = Site.Substring(0, Site.Length - 1)

        If Folder.StartsWith("/") = True Then Folder = Folder.Substring(1)
        If Folder.EndsWith("/") = True Then Folder = Folder.Substring(0, Folder.Length - 1)

        If FileName.StartsWith("/") = True Then FileName = FileName.Substring(1)

        Dim strFilePath As String = Server & "/" & Site & "/" & Folder & "/" & FileName
        strFilePath = HttpUtility.UrlPathEncode(strFilePath)

        'Build the new node
        Dim document As XmlNode = xDoc.CreateNode(XmlNodeType.Element, "document", "")
        document.Attributes.Append(xDoc.CreateNode(XmlNodeType.Attribute, "id", ""))
        ' The new id is the entry count plus one, e.g. '3' when two entries exist; ids stay unique
        ' only while existing entries are numbered 1 to n.
        document.Attributes("id").Value = xDoc.SelectNodes("spsdocuments/documents/document").Count + 1
        ' The child names match those that UpdateAttachmentField looks up.
        Dim server1 As XmlNode = xDoc.CreateNode(XmlNodeType.Element, "server", "")
        server1.InnerText = Server
        document.AppendChild(server1)
        Dim site1 As XmlNode = xDoc.CreateNode(XmlNodeType.Element, "site", "")
        site1.InnerText = Site
        document.AppendChild(site1)
        Dim folder1 As XmlNode = xDoc.CreateNode(XmlNodeType.Element, "folder", "")
        folder1.InnerText = Folder
        document.AppendChild(folder1)
        Dim docname As XmlNode = xDoc.CreateNode(XmlNodeType.Element, "docname", "")
        docname.InnerText = FileName
        document.AppendChild(docname)
        Dim filefullurl As XmlNode = xDoc.CreateNode(XmlNodeType.Element, "filefullurl", "")
        filefullurl.InnerText = strFilePath
        document.AppendChild(filefullurl)


        ' The input must contain spsdocuments/documents at this path from the root.
        Dim doc As XmlNode = xDoc.SelectSingleNode("spsdocuments/documents")

        doc.AppendChild(document)
        Return xDoc.OuterXml

    End Function

    ''' <summary>
    ''' Empty attachment XML: an empty documents list plus empty procinstid and documentid elements.
    ''' </summary>
    Public Function AttachementFieldXml() As String
        Dim sb As New StringBuilder()
        sb.Append("<spsdocuments>")
        sb.Append("<documents>")
        sb.Append("</documents>")
        sb.Append("<procinstid></procinstid>")
        sb.Append("<documentid></documentid>")
        sb.Append("</spsdocuments>")
        Return sb.ToString
    End Function

End Class
