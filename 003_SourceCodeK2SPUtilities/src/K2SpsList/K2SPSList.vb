' Forwards calls to a remote SOAP service over HTTP; no logic runs locally beyond packing and
' unpacking parameters, so each operation's real behaviour lives on the server. Every blocking
' method puts its arguments into an object array in declaration order and passes it to the
' inherited Invoke under its own method name. It then reads the reply array: element 0 is the
' return value, and the following elements are the ByRef parameters, left to right. Each Begin
' method sends the same array through BeginInvoke and returns at once. Its matching End method
' must later receive that IAsyncResult to collect the return value and the outputs. The class
' declares no fields; its state is the inherited Url plus transport settings such as credentials
' and timeout, which each call reads when it runs.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace K2SpsList
    
    ''' <summary>
    ''' The binding name and the SourceCode namespace are combined with the per-method
    ''' SoapDocumentMethod settings to build each request envelope and SoapAction header. Changing
    ''' the namespace here or in those attributes changes what the server receives on every call.
    ''' DesignerCategory "code" keeps design tools from treating the class as a visual component.
    ''' DebuggerStepThrough makes the debugger step over these wrappers instead of into them.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="K2SPSListSoap", [Namespace]:="SourceCode"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class K2SPSList
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Every new instance starts aimed at the same fixed endpoint. Assign Url after
        ''' construction to target another server; each Invoke or BeginInvoke uses whatever Url
        ''' holds at the moment of the call.
        ''' </summary>
        Public Sub New()
            ' The SoapHttpClientProtocol constructor builds the per-type SOAP metadata that Invoke
            ' later searches by method name, so it runs before anything else touches the instance.
            MyBase.New
            ' Nothing is contacted here. The address is first used when a method sends a request,
            ' so a wrong host or port surfaces only then, as an exception from Invoke or
            ' EndInvoke.
            Me.Url = "http://portal.example:121/_vti_bin/K2SpsList.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DocumentDetail", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DocumentDetail(ByVal SiteUrl As String, ByVal FolderUrl As String, ByVal FileName As String, ByRef ErrorMessage As String) As String
            ' The string passed to Invoke must equal this method's own name, because Invoke looks
            ' up that method on the class to read its SOAP action and element names. Each array
            ' slot must follow the parameter order, since elements are serialized by position
            ' under the parameter names. Renaming a parameter therefore renames its XML element.
            ' ErrorMessage is sent as well, because a ByRef parameter becomes an in-and-out
            ' element.
            Dim results() As Object = Me.Invoke("DocumentDetail", New Object() {SiteUrl, FolderUrl, FileName, ErrorMessage})
            ' Index 1 is the first out value, here ErrorMessage, and it overwrites whatever string
            ' the caller passed in.
            ErrorMessage = CType(results(1),String)
            ' Index 0 holds the operation's return value. CType turns the boxed reply element back
            ' into a String without any parsing on this side.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginDocumentDetail(ByVal SiteUrl As String, ByVal FolderUrl As String, ByVal FileName As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This only starts the request and returns at once. ErrorMessage is taken by value
            ' because nothing can be written back until EndDocumentDetail runs. The callback, if
            ' given, fires when the reply arrives, and asyncState is exposed on the returned
            ' IAsyncResult.
            Return Me.BeginInvoke("DocumentDetail", New Object() {SiteUrl, FolderUrl, FileName, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDocumentDetail(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As String
            ' Pass the IAsyncResult from BeginDocumentDetail. EndInvoke blocks if the reply has
            ' not arrived yet, and any SOAP fault or transport error is thrown here rather than
            ' from the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply array has the same layout as in the blocking call: ErrorMessage at index
            ' 1, return value at index 0.
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DocumentDetailFromUrl", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DocumentDetailFromUrl(ByVal SiteUrl As String, ByVal FileUrl As String, ByRef ErrorMessage As String) As String
            ' Sends three elements, with one FileUrl in place of the folder and file-name pair
            ' that DocumentDetail uses. The order must stay SiteUrl, FileUrl, ErrorMessage to
            ' match the parameter list.
            Dim results() As Object = Me.Invoke("DocumentDetailFromUrl", New Object() {SiteUrl, FileUrl, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginDocumentDetailFromUrl(ByVal SiteUrl As String, ByVal FileUrl As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke finds its SOAP metadata through the method named DocumentDetailFromUrl,
            ' so this overload needs no attribute of its own.
            Return Me.BeginInvoke("DocumentDetailFromUrl", New Object() {SiteUrl, FileUrl, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDocumentDetailFromUrl(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As String
            ' Outputs come back only through this call; until it runs, the caller's ErrorMessage
            ' is untouched.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetFileVersionsFromUrl", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFileVersionsFromUrl(ByVal SiteName As String, ByVal FileUrl As String, ByRef ErrorMessage As String) As String
            ' The first element goes out under the name SiteName, not SiteUrl as in most sibling
            ' calls, because wrapped literal style names each element after the parameter.
            Dim results() As Object = Me.Invoke("GetFileVersionsFromUrl", New Object() {SiteName, FileUrl, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            ' The version list arrives as one String and is returned as is; any structure inside
            ' it is left for the caller to parse.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetFileVersionsFromUrl(ByVal SiteName As String, ByVal FileUrl As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The ErrorMessage given here is only sent; EndGetFileVersionsFromUrl is the one that
            ' reads the server's value back.
            Return Me.BeginInvoke("GetFileVersionsFromUrl", New Object() {SiteName, FileUrl, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetFileVersionsFromUrl(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As String
            ' Index 1 is ErrorMessage and index 0 the version string, exactly as in the blocking
            ' form.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/ConnectToSite", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConnectToSite(ByVal ServerUrl As String, ByVal SiteUrl As String, ByRef ErrorMessage As String) As Boolean
            ' ServerUrl and SiteUrl go out as two separate elements in that order. Swapping the
            ' arguments at a call site sends each value under the other's name.
            Dim results() As Object = Me.Invoke("ConnectToSite", New Object() {ServerUrl, SiteUrl, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            ' The return value is a Boolean, unboxed by CType. ErrorMessage is read separately at
            ' index 1, so a caller needs both values to see the whole reply.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginConnectToSite(ByVal ServerUrl As String, ByVal SiteUrl As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts ConnectToSite without waiting; the result is available only through
            ' EndConnectToSite with this IAsyncResult.
            Return Me.BeginInvoke("ConnectToSite", New Object() {ServerUrl, SiteUrl, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndConnectToSite(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            ' EndInvoke rethrows any fault raised during the asynchronous request before either
            ' output is assigned.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetDocumentLibraries", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocumentLibraries(ByVal SiteUrl As String, ByVal ErrorMessage As String) As String()
            ' ErrorMessage is ByVal here, so it is sent in the request, but the caller's variable
            ' is never updated from the reply.
            Dim results() As Object = Me.Invoke("GetDocumentLibraries", New Object() {SiteUrl, ErrorMessage})
            ' Only index 0 is read. Any later element in the reply, such as a returned message, is
            ' dropped.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Function BeginGetDocumentLibraries(ByVal SiteUrl As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same two request elements as the blocking call: SiteUrl, then ErrorMessage.
            Return Me.BeginInvoke("GetDocumentLibraries", New Object() {SiteUrl, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetDocumentLibraries(ByVal asyncResult As System.IAsyncResult) As String()
            ' Reads only the array at index 0, which is why this End method has no ErrorMessage
            ' parameter to fill.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/SetDocumentMetaData", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetDocumentMetaData(ByVal SiteUrl As String, ByVal FolderUrl As String, ByVal FileName As String, ByVal MetaData As String, ByRef ErrorMessage As String) As Boolean
            ' MetaData is serialized as an ordinary string element. Any markup it contains is
            ' escaped inside the SOAP body rather than embedded as XML, and the server receives
            ' the original text back after parsing.
            Dim results() As Object = Me.Invoke("SetDocumentMetaData", New Object() {SiteUrl, FolderUrl, FileName, MetaData, ErrorMessage})
            ' ErrorMessage is the only output besides the return value, so it is always at index
            ' 1.
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginSetDocumentMetaData(ByVal SiteUrl As String, ByVal FolderUrl As String, ByVal FileName As String, ByVal MetaData As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' All five values, including the current ErrorMessage, are copied into the request
            ' array now; later changes to the caller's variables do not affect the request in
            ' flight.
            Return Me.BeginInvoke("SetDocumentMetaData", New Object() {SiteUrl, FolderUrl, FileName, MetaData, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSetDocumentMetaData(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            ' Call with the result of BeginSetDocumentMetaData. EndInvoke waits for the reply,
            ' then the Boolean and the message are unpacked as in the synchronous form.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/SetDocumentMetaDataFromURL", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetDocumentMetaDataFromURL(ByVal SiteUrl As String, ByVal FileUrl As String, ByVal MetaData As String, ByRef ErrorMessage As String) As Boolean
            ' The URL variant replaces FolderUrl and FileName with a single FileUrl, giving four
            ' request elements instead of five.
            Dim results() As Object = Me.Invoke("SetDocumentMetaDataFromURL", New Object() {SiteUrl, FileUrl, MetaData, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginSetDocumentMetaDataFromURL(ByVal SiteUrl As String, ByVal FileUrl As String, ByVal MetaData As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Positional order must mirror SetDocumentMetaDataFromURL exactly, because BeginInvoke
            ' serializes this array against that method's parameter list.
            Return Me.BeginInvoke("SetDocumentMetaDataFromURL", New Object() {SiteUrl, FileUrl, MetaData, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSetDocumentMetaDataFromURL(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            ' Reply layout is return value at 0 and ErrorMessage at 1.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CheckInDocument", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckInDocument(ByVal SiteUrl As String, ByVal FolderUrl As String, ByVal FileName As String, ByVal comment As String, ByRef ErrorMessage As String) As Boolean
            ' The comment text travels as its own element between FileName and ErrorMessage. An
            ' argument placed in the wrong slot reaches the server under the wrong element name.
            Dim results() As Object = Me.Invoke("CheckInDocument", New Object() {SiteUrl, FolderUrl, FileName, comment, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCheckInDocument(ByVal SiteUrl As String, ByVal FolderUrl As String, ByVal FileName As String, ByVal comment As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Nothing is returned to the caller here except the IAsyncResult; the Boolean arrives
            ' through EndCheckInDocument.
            Return Me.BeginInvoke("CheckInDocument", New Object() {SiteUrl, FolderUrl, FileName, comment, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCheckInDocument(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            ' Any exception from the request surfaces here, so wrap this call, not the Begin call,
            ' when handling service failures.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CheckInDocumentFromUrl", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckInDocumentFromUrl(ByVal SiteUrl As String, ByVal FileUrl As String, ByVal comment As String, ByRef ErrorMessage As String) As Boolean
            ' Sends SiteUrl, FileUrl, comment and ErrorMessage in that order, matching the
            ' parameter list of this method.
            Dim results() As Object = Me.Invoke("CheckInDocumentFromUrl", New Object() {SiteUrl, FileUrl, comment, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCheckInDocumentFromUrl(ByVal SiteUrl As String, ByVal FileUrl As String, ByVal comment As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke reuses the SOAP metadata of CheckInDocumentFromUrl by name, so renaming
            ' that method without changing this string breaks both calls.
            Return Me.BeginInvoke("CheckInDocumentFromUrl", New Object() {SiteUrl, FileUrl, comment, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCheckInDocumentFromUrl(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CheckOutDocument", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckOutDocument(ByVal SiteUrl As String, ByVal FolderUrl As String, ByVal FileName As String, ByRef ErrorMessage As String) As Boolean
            ' Four elements identify the target by site, folder and file name, plus the in-out
            ' ErrorMessage.
            Dim results() As Object = Me.Invoke("CheckOutDocument", New Object() {SiteUrl, FolderUrl, FileName, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCheckOutDocument(ByVal SiteUrl As String, ByVal FolderUrl As String, ByVal FileName As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The ErrorMessage value passed here is sent only; the reply's message is read back by
            ' EndCheckOutDocument.
            Return Me.BeginInvoke("CheckOutDocument", New Object() {SiteUrl, FolderUrl, FileName, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCheckOutDocument(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            ' Index 1 goes to ErrorMessage before index 0 is returned, just as in the blocking
            ' method.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CheckOutDocumentFromUrl", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckOutDocumentFromUrl(ByVal SiteUrl As String, ByVal FileUrl As String, ByRef ErrorMessage As String) As Boolean
            ' The URL form drops FolderUrl and FileName in favour of one FileUrl element.
            Dim results() As Object = Me.Invoke("CheckOutDocumentFromUrl", New Object() {SiteUrl, FileUrl, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCheckOutDocumentFromUrl(ByVal SiteUrl As String, ByVal FileUrl As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Must carry the same three elements in the same order as CheckOutDocumentFromUrl.
            Return Me.BeginInvoke("CheckOutDocumentFromUrl", New Object() {SiteUrl, FileUrl, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCheckOutDocumentFromUrl(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/UploadDocument", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadDocument(ByVal serverUrl As String, ByVal site As String, ByVal FolderUrl As String, ByVal FileName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal oByte() As Byte, ByVal overWrite As Boolean, ByRef ErrorMessage As String) As Boolean
            ' oByte is written as base64 text, so the request body grows by about a third over the
            ' raw size; a 3,000-byte file becomes 4,000 characters. The whole array is part of the
            ' single request, and overWrite is sent as an XML boolean element.
            Dim results() As Object = Me.Invoke("UploadDocument", New Object() {serverUrl, site, FolderUrl, FileName, oByte, overWrite, ErrorMessage})
            ' Only ErrorMessage comes back alongside the Boolean; oByte is ByVal and is not
            ' returned.
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginUploadDocument(ByVal serverUrl As String, ByVal site As String, ByVal FolderUrl As String, ByVal FileName As String, ByVal oByte() As Byte, ByVal overWrite As Boolean, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This overload carries no base64Binary attribute, yet the encoding is the same
            ' because BeginInvoke takes its parameter metadata from the method named
            ' UploadDocument.
            Return Me.BeginInvoke("UploadDocument", New Object() {serverUrl, site, FolderUrl, FileName, oByte, overWrite, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndUploadDocument(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            ' EndInvoke yields the same two-element layout as the blocking UploadDocument.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/UploadDocumentFromUrl", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadDocumentFromUrl(ByVal SiteUrl As String, ByVal FileUrl As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal oByte() As Byte, ByVal overWrite As Boolean, ByRef ErrorMessage As String) As Boolean
            ' Like UploadDocument, the bytes are base64-encoded into the body, here addressed by
            ' SiteUrl and FileUrl instead of server, site, folder and name.
            Dim results() As Object = Me.Invoke("UploadDocumentFromUrl", New Object() {SiteUrl, FileUrl, oByte, overWrite, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginUploadDocumentFromUrl(ByVal SiteUrl As String, ByVal FileUrl As String, ByVal oByte() As Byte, ByVal overWrite As Boolean, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The byte array is placed in the request now; later changes to the caller's array
            ' have no effect on what is sent.
            Return Me.BeginInvoke("UploadDocumentFromUrl", New Object() {SiteUrl, FileUrl, oByte, overWrite, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndUploadDocumentFromUrl(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DeleteDocument", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteDocument(ByVal SiteUrl As String, ByVal FolderUrl As String, ByVal FileName As String, ByRef ErrorMessage As String) As Boolean
            ' Sends the folder and file-name pair plus ErrorMessage; nothing else comes back
            ' besides the Boolean.
            Dim results() As Object = Me.Invoke("DeleteDocument", New Object() {SiteUrl, FolderUrl, FileName, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeleteDocument(ByVal SiteUrl As String, ByVal FolderUrl As String, ByVal FileName As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the delete request without blocking; call EndDeleteDocument to learn its
            ' outcome.
            Return Me.BeginInvoke("DeleteDocument", New Object() {SiteUrl, FolderUrl, FileName, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeleteDocument(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DeleteDocumentFromUrl", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteDocumentFromUrl(ByVal SiteUrl As String, ByVal FileUrl As String, ByRef ErrorMessage As String) As Boolean
            ' Three elements identify the file by URL and carry the in-out ErrorMessage.
            Dim results() As Object = Me.Invoke("DeleteDocumentFromUrl", New Object() {SiteUrl, FileUrl, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeleteDocumentFromUrl(ByVal SiteUrl As String, ByVal FileUrl As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Keep the element order identical to DeleteDocumentFromUrl, since both go through
            ' that method's metadata.
            Return Me.BeginInvoke("DeleteDocumentFromUrl", New Object() {SiteUrl, FileUrl, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeleteDocumentFromUrl(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetDocument", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocument(ByVal serverUrl As String, ByVal site As String, ByVal FolderUrl As String, ByVal FileName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef oByte() As Byte, ByRef ErrorMessage As String) As Boolean
            ' oByte is ByRef, so whatever array the caller passes in is also base64-encoded into
            ' the request before the reply can bring a new one back. A large leftover array makes
            ' the upload larger for nothing.
            Dim results() As Object = Me.Invoke("GetDocument", New Object() {serverUrl, site, FolderUrl, FileName, oByte, ErrorMessage})
            ' Reply order is return value, then oByte, then ErrorMessage, following the ByRef
            ' parameters left to right. Reading them from the wrong indexes would cast a String to
            ' Byte() and throw InvalidCastException.
            oByte = CType(results(1),Byte())
            ' ErrorMessage sits at index 2 here, not 1, because oByte takes the first output slot.
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetDocument(ByVal serverUrl As String, ByVal site As String, ByVal FolderUrl As String, ByVal FileName As String, ByVal oByte() As Byte, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Both oByte and ErrorMessage are ByVal in the Begin form; the downloaded bytes reach
            ' the caller only through EndGetDocument.
            Return Me.BeginInvoke("GetDocument", New Object() {serverUrl, site, FolderUrl, FileName, oByte, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetDocument(ByVal asyncResult As System.IAsyncResult, ByRef oByte() As Byte, ByRef ErrorMessage As String) As Boolean
            ' EndInvoke returns the three-element array: Boolean, bytes, message.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The caller's oByte variable is replaced by the array from the reply, not filled in
            ' place.
            oByte = CType(results(1),Byte())
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetDocumentFromUrl", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocumentFromUrl(ByVal SiteName As String, ByVal FileUrl As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef oByte() As Byte, ByRef ErrorMessage As String) As Boolean
            ' Four request elements: SiteName, FileUrl, the current oByte and ErrorMessage. As
            ' with GetDocument, any bytes passed in are uploaded too.
            Dim results() As Object = Me.Invoke("GetDocumentFromUrl", New Object() {SiteName, FileUrl, oByte, ErrorMessage})
            ' Index 1 receives the downloaded bytes, and index 2, on the next line, the message.
            oByte = CType(results(1),Byte())
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetDocumentFromUrl(ByVal SiteName As String, ByVal FileUrl As String, ByVal oByte() As Byte, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke sends the array as it stands; the bytes come back through
            ' EndGetDocumentFromUrl only.
            Return Me.BeginInvoke("GetDocumentFromUrl", New Object() {SiteName, FileUrl, oByte, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetDocumentFromUrl(ByVal asyncResult As System.IAsyncResult, ByRef oByte() As Byte, ByRef ErrorMessage As String) As Boolean
            ' The layout matches the synchronous method, so the index mapping 0, 1, 2 stays the
            ' same here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            oByte = CType(results(1),Byte())
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetDocumentLibraryTemplate", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocumentLibraryTemplate(ByVal SiteUrl As String, ByVal DocLibUrl As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef oByte() As Byte, ByRef FileName As String, ByRef ErrorMessage As String) As Boolean
            ' Two in-out values besides ErrorMessage: oByte and FileName are both sent and both
            ' replaced from the reply.
            Dim results() As Object = Me.Invoke("GetDocumentLibraryTemplate", New Object() {SiteUrl, DocLibUrl, oByte, FileName, ErrorMessage})
            ' With three ByRef parameters the reply has four elements, for example {True, bytes,
            ' name, message}, read as indexes 0 to 3.
            oByte = CType(results(1),Byte())
            ' FileName takes index 2 because it is the second ByRef parameter; the caller's
            ' original name is overwritten.
            FileName = CType(results(2),String)
            ' ErrorMessage is the last ByRef parameter, so it moves to index 3 in this method.
            ErrorMessage = CType(results(3),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetDocumentLibraryTemplate(ByVal SiteUrl As String, ByVal DocLibUrl As String, ByVal oByte() As Byte, ByVal FileName As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' All five values, including the incoming oByte and FileName, go into the request now.
            Return Me.BeginInvoke("GetDocumentLibraryTemplate", New Object() {SiteUrl, DocLibUrl, oByte, FileName, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetDocumentLibraryTemplate(ByVal asyncResult As System.IAsyncResult, ByRef oByte() As Byte, ByRef FileName As String, ByRef ErrorMessage As String) As Boolean
            ' Unpack the four-element reply in the same order as the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            oByte = CType(results(1),Byte())
            FileName = CType(results(2),String)
            ErrorMessage = CType(results(3),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/SetDocumentLibraryTemplate", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetDocumentLibraryTemplate(ByVal SiteUrl As String, ByVal DocLibUrl As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef oByte() As Byte, ByRef ErrorMessage As String) As Boolean
            ' oByte is ByRef here, so the template bytes are uploaded and the caller's variable is
            ' then replaced by the array in the reply.
            Dim results() As Object = Me.Invoke("SetDocumentLibraryTemplate", New Object() {SiteUrl, DocLibUrl, oByte, ErrorMessage})
            ' After this line the caller's oByte refers to whatever the server returned at index
            ' 1, not to the array that was sent.
            oByte = CType(results(1),Byte())
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginSetDocumentLibraryTemplate(ByVal SiteUrl As String, ByVal DocLibUrl As String, ByVal oByte() As Byte, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin form sends oByte by value; the returned array becomes visible only through
            ' EndSetDocumentLibraryTemplate.
            Return Me.BeginInvoke("SetDocumentLibraryTemplate", New Object() {SiteUrl, DocLibUrl, oByte, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSetDocumentLibraryTemplate(ByVal asyncResult As System.IAsyncResult, ByRef oByte() As Byte, ByRef ErrorMessage As String) As Boolean
            ' The same three-slot reply as the synchronous form: Boolean, bytes, message.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            oByte = CType(results(1),Byte())
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CreateFolder", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateFolder(ByVal SiteUrl As String, ByVal FolderName As String, ByRef ErrorMessage As String) As Boolean
            ' FolderName is sent as a plain string element next to SiteUrl; any path structure
            ' inside it is interpreted on the server.
            Dim results() As Object = Me.Invoke("CreateFolder", New Object() {SiteUrl, FolderName, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCreateFolder(ByVal SiteUrl As String, ByVal FolderName As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts folder creation asynchronously; the Boolean is available only from
            ' EndCreateFolder.
            Return Me.BeginInvoke("CreateFolder", New Object() {SiteUrl, FolderName, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCreateFolder(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            ' Index 1 to ErrorMessage, index 0 returned, as in the blocking method.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DeleteFolder", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteFolder(ByVal SiteUrl As String, ByVal FolderName As String, ByRef ErrorMessage As String) As Boolean
            ' Same two-element request shape as CreateFolder, but sent under the DeleteFolder SOAP
            ' action.
            Dim results() As Object = Me.Invoke("DeleteFolder", New Object() {SiteUrl, FolderName, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeleteFolder(ByVal SiteUrl As String, ByVal FolderName As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array order must stay SiteUrl, FolderName, ErrorMessage to match DeleteFolder.
            Return Me.BeginInvoke("DeleteFolder", New Object() {SiteUrl, FolderName, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeleteFolder(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CreateList", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateList(ByVal SiteUrl As String, ByVal ListName As String, ByVal ListDescription As String, ByVal ListTemplateType As SPListTemplateType, ByRef ErrorMessage As String) As Boolean
            ' ListTemplateType is written by member name, for example DocumentLibrary rather than
            ' its numeric value 1, because XmlSerializer serializes enums by name. Reordering the
            ' enum's members leaves requests unchanged; renaming one changes the text sent.
            Dim results() As Object = Me.Invoke("CreateList", New Object() {SiteUrl, ListName, ListDescription, ListTemplateType, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCreateList(ByVal SiteUrl As String, ByVal ListName As String, ByVal ListDescription As String, ByVal ListTemplateType As SPListTemplateType, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The enum value is boxed into the array and serialized by name, exactly as in
            ' CreateList.
            Return Me.BeginInvoke("CreateList", New Object() {SiteUrl, ListName, ListDescription, ListTemplateType, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCreateList(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            ' Reads the Boolean at index 0 and ErrorMessage at index 1.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CreateListField", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateListField(ByVal SiteUrl As String, ByVal ListName As String, ByVal FieldName As String, ByVal FieldType As SPFieldType, ByVal Required As Boolean, ByRef ErrorMessage As String) As Boolean
            ' FieldType is also sent by member name. [Boolean] goes out as Boolean, since the
            ' brackets only escape the VB keyword. Required is a separate xs:boolean element that
            ' comes after it.
            Dim results() As Object = Me.Invoke("CreateListField", New Object() {SiteUrl, ListName, FieldName, FieldType, Required, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCreateListField(ByVal SiteUrl As String, ByVal ListName As String, ByVal FieldName As String, ByVal FieldType As SPFieldType, ByVal Required As Boolean, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Six positional elements; Required must stay after FieldType and before ErrorMessage.
            Return Me.BeginInvoke("CreateListField", New Object() {SiteUrl, ListName, FieldName, FieldType, Required, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCreateListField(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CreateListItem", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateListItem(ByVal SiteUrl As String, ByVal ListName As String, ByVal xmlListItems As String, ByRef ListItemId As Integer, ByRef ErrorMessage As String) As Boolean
            ' xmlListItems is an ordinary string element, so its markup is escaped in transit.
            ' ListItemId is ByRef and the caller's current value is sent as well.
            Dim results() As Object = Me.Invoke("CreateListItem", New Object() {SiteUrl, ListName, xmlListItems, ListItemId, ErrorMessage})
            ' The new item id comes back at index 1. For a reply {True, 42, message}, ListItemId
            ' becomes 42, ErrorMessage gets index 2 and True is returned.
            ListItemId = CType(results(1),Integer)
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCreateListItem(ByVal SiteUrl As String, ByVal ListName As String, ByVal xmlListItems As String, ByVal ListItemId As Integer, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The ListItemId passed here is only sent; the id assigned on the server reaches the
            ' caller through EndCreateListItem.
            Return Me.BeginInvoke("CreateListItem", New Object() {SiteUrl, ListName, xmlListItems, ListItemId, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCreateListItem(ByVal asyncResult As System.IAsyncResult, ByRef ListItemId As Integer, ByRef ErrorMessage As String) As Boolean
            ' Unpack in the same order as the blocking call: id at 1, message at 2, Boolean at 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ListItemId = CType(results(1),Integer)
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DeleteListItem", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteListItem(ByVal SiteUrl As String, ByVal ListName As String, ByVal ListItemID As Integer, ByRef ErrorMessage As String) As Boolean
            ' ListItemID is ByVal and only sent, so ErrorMessage is the sole output and stays at
            ' index 1.
            Dim results() As Object = Me.Invoke("DeleteListItem", New Object() {SiteUrl, ListName, ListItemID, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeleteListItem(ByVal SiteUrl As String, ByVal ListName As String, ByVal ListItemID As Integer, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Four elements, in the same order as DeleteListItem's parameters.
            Return Me.BeginInvoke("DeleteListItem", New Object() {SiteUrl, ListName, ListItemID, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeleteListItem(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetSiteLists", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSiteLists(ByVal SiteUrl As String, ByRef ErrorMessage As String) As String
            ' Only SiteUrl and the in-out ErrorMessage are sent. The list description returns as a
            ' single String.
            Dim results() As Object = Me.Invoke("GetSiteLists", New Object() {SiteUrl, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetSiteLists(ByVal SiteUrl As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts GetSiteLists; the string result is retrieved with EndGetSiteLists.
            Return Me.BeginInvoke("GetSiteLists", New Object() {SiteUrl, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetSiteLists(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As String
            ' The message at index 1 is assigned before the string at index 0 is returned.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetListFields", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetListFields(ByVal SiteUrl As String, ByVal ListName As String, ByRef ErrorMessage As String) As String
            ' ListName is passed as text, and the field description returns as one String for the
            ' caller to parse.
            Dim results() As Object = Me.Invoke("GetListFields", New Object() {SiteUrl, ListName, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetListFields(ByVal SiteUrl As String, ByVal ListName As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Keeps SiteUrl, ListName, ErrorMessage in the order of GetListFields.
            Return Me.BeginInvoke("GetListFields", New Object() {SiteUrl, ListName, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetListFields(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetDocVersionFromVersionId", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocVersionFromVersionId(ByVal SiteName As String, ByVal FileUrl As String, ByVal VersionId As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef oByte() As Byte, ByRef ErrorMessage As String) As Boolean
            ' VersionId is sent as an xs:int element ahead of the in-out oByte. Any bytes the
            ' caller passes in are uploaded with the request.
            Dim results() As Object = Me.Invoke("GetDocVersionFromVersionId", New Object() {SiteName, FileUrl, VersionId, oByte, ErrorMessage})
            ' Index 1 replaces the caller's oByte with the bytes of the requested version.
            oByte = CType(results(1),Byte())
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetDocVersionFromVersionId(ByVal SiteName As String, ByVal FileUrl As String, ByVal VersionId As Integer, ByVal oByte() As Byte, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' All parameters are ByVal in this form; the version bytes arrive only through
            ' EndGetDocVersionFromVersionId.
            Return Me.BeginInvoke("GetDocVersionFromVersionId", New Object() {SiteName, FileUrl, VersionId, oByte, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetDocVersionFromVersionId(ByVal asyncResult As System.IAsyncResult, ByRef oByte() As Byte, ByRef ErrorMessage As String) As Boolean
            ' Same three-element reply as the synchronous form.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            oByte = CType(results(1),Byte())
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CreateWorkSpace", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateWorkSpace(ByVal SiteUrl As String, ByVal WSUrl As String, ByVal WSTitle As String, ByVal WSDescription As String, ByVal WebTemplate As String, ByVal bUniquePermissions As Boolean, ByVal bConvertIfThere As Boolean, ByRef Result As String, ByRef ErrorMessage As String) As Boolean
            ' Nine positional elements. bUniquePermissions comes before bConvertIfThere both here
            ' and in BeginCreateWorkSpace, and swapping them in either array would send each flag
            ' under the other's name. Result is ByRef, so its current text is sent too.
            Dim results() As Object = Me.Invoke("CreateWorkSpace", New Object() {SiteUrl, WSUrl, WSTitle, WSDescription, WebTemplate, bUniquePermissions, bConvertIfThere, Result, ErrorMessage})
            ' Result takes index 1 as the first ByRef parameter, which pushes ErrorMessage to
            ' index 2.
            Result = CType(results(1),String)
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCreateWorkSpace(ByVal SiteUrl As String, ByVal WSUrl As String, ByVal WSTitle As String, ByVal WSDescription As String, ByVal WebTemplate As String, ByVal bUniquePermissions As Boolean, ByVal bConvertIfThere As Boolean, ByVal Result As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array must match CreateWorkSpace slot for slot, including the Result and
            ' ErrorMessage values being sent.
            Return Me.BeginInvoke("CreateWorkSpace", New Object() {SiteUrl, WSUrl, WSTitle, WSDescription, WebTemplate, bUniquePermissions, bConvertIfThere, Result, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCreateWorkSpace(ByVal asyncResult As System.IAsyncResult, ByRef Result As String, ByRef ErrorMessage As String) As Boolean
            ' Result and ErrorMessage are filled from indexes 1 and 2 before the Boolean at 0 is
            ' returned.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Result = CType(results(1),String)
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/SetWsTemplate", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetWsTemplate(ByVal WorkSpaceUrl As String, ByVal TemplateName As String, ByRef ErrorMessage As String) As Boolean
            ' The first element is WorkSpaceUrl rather than a site URL, and it goes out under that
            ' name.
            Dim results() As Object = Me.Invoke("SetWsTemplate", New Object() {WorkSpaceUrl, TemplateName, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginSetWsTemplate(ByVal WorkSpaceUrl As String, ByVal TemplateName As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts SetWsTemplate; the Boolean and message come back through EndSetWsTemplate.
            Return Me.BeginInvoke("SetWsTemplate", New Object() {WorkSpaceUrl, TemplateName, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSetWsTemplate(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DeleteWorkSpace", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteWorkSpace(ByVal SiteUrl As String, ByVal WorkSpaceRelitiveURL As String, ByRef ErrorMessage As String) As Boolean
            ' The second element is named WorkSpaceRelitiveURL on the wire, spelled exactly as the
            ' parameter, so changing that spelling changes the request.
            Dim results() As Object = Me.Invoke("DeleteWorkSpace", New Object() {SiteUrl, WorkSpaceRelitiveURL, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeleteWorkSpace(ByVal SiteUrl As String, ByVal WorkSpaceRelitiveURL As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Three elements in the same order as DeleteWorkSpace.
            Return Me.BeginInvoke("DeleteWorkSpace", New Object() {SiteUrl, WorkSpaceRelitiveURL, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeleteWorkSpace(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetUserId", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserId(ByVal SiteUrl As String, ByVal UserLoginName As String, ByRef UserId As Integer, ByRef ErrorMessage As String) As Boolean
            ' UserId is ByRef and an Integer, so the caller's current value is sent alongside the
            ' login name.
            Dim results() As Object = Me.Invoke("GetUserId", New Object() {SiteUrl, UserLoginName, UserId, ErrorMessage})
            ' CType unboxes the reply's xs:int into UserId. ErrorMessage follows at index 2.
            UserId = CType(results(1),Integer)
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetUserId(ByVal SiteUrl As String, ByVal UserLoginName As String, ByVal UserId As Integer, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The UserId passed here is sent only; the looked-up id is read back by EndGetUserId.
            Return Me.BeginInvoke("GetUserId", New Object() {SiteUrl, UserLoginName, UserId, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetUserId(ByVal asyncResult As System.IAsyncResult, ByRef UserId As Integer, ByRef ErrorMessage As String) As Boolean
            ' EndInvoke gives the three-element reply: Boolean, id, message.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            UserId = CType(results(1),Integer)
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetUserIdFromRootWeb", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserIdFromRootWeb(ByVal UserLoginName As String, ByRef UserId As Integer, ByRef ErrorMessage As String) As Boolean
            ' No site URL is sent, only the login name and the two in-out values, so the request
            ' has three elements.
            Dim results() As Object = Me.Invoke("GetUserIdFromRootWeb", New Object() {UserLoginName, UserId, ErrorMessage})
            UserId = CType(results(1),Integer)
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetUserIdFromRootWeb(ByVal UserLoginName As String, ByVal UserId As Integer, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same three elements as GetUserIdFromRootWeb, in the same order.
            Return Me.BeginInvoke("GetUserIdFromRootWeb", New Object() {UserLoginName, UserId, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetUserIdFromRootWeb(ByVal asyncResult As System.IAsyncResult, ByRef UserId As Integer, ByRef ErrorMessage As String) As Boolean
            ' UserId at index 1 and ErrorMessage at index 2, then the Boolean is returned.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            UserId = CType(results(1),Integer)
            ErrorMessage = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetSiteFolderTree", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSiteFolderTree(ByVal SiteUrl As String, ByRef ErrorMessage As String) As String
            ' The folder tree arrives as a single String; no structure is built on this side.
            Dim results() As Object = Me.Invoke("GetSiteFolderTree", New Object() {SiteUrl, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetSiteFolderTree(ByVal SiteUrl As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts GetSiteFolderTree; the string and message are returned by
            ' EndGetSiteFolderTree.
            Return Me.BeginInvoke("GetSiteFolderTree", New Object() {SiteUrl, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetSiteFolderTree(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetFolderFiles", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFolderFiles(ByVal serverUrl As String, ByVal site As String, ByVal FolderUrl As String, ByRef ErrorMessage As String) As String()
            ' Unlike GetDocumentLibraries, ErrorMessage here is ByRef, so the reply's message does
            ' reach the caller alongside the String array.
            Dim results() As Object = Me.Invoke("GetFolderFiles", New Object() {serverUrl, site, FolderUrl, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Function BeginGetFolderFiles(ByVal serverUrl As String, ByVal site As String, ByVal FolderUrl As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Four request elements: serverUrl, site, FolderUrl, ErrorMessage.
            Return Me.BeginInvoke("GetFolderFiles", New Object() {serverUrl, site, FolderUrl, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetFolderFiles(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As String()
            ' The message at index 1 is assigned, then the array at index 0 is cast to String()
            ' and returned.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetDocumentLibraryDetails", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocumentLibraryDetails(ByVal SiteUrl As String, ByVal DocLibUrl As String, ByRef ErrorMessage As String) As String
            ' The library details come back as one String, with ErrorMessage as the sole other
            ' output.
            Dim results() As Object = Me.Invoke("GetDocumentLibraryDetails", New Object() {SiteUrl, DocLibUrl, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetDocumentLibraryDetails(ByVal SiteUrl As String, ByVal DocLibUrl As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array order must match GetDocumentLibraryDetails.
            Return Me.BeginInvoke("GetDocumentLibraryDetails", New Object() {SiteUrl, DocLibUrl, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetDocumentLibraryDetails(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CreateListColumn", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateListColumn(ByVal SiteUrl As String, ByVal DocLibUrl As String, ByVal FieldAsXml As String, ByRef ErrorMessage As String) As Boolean
            ' FieldAsXml is sent as text, so its markup is escaped inside the SOAP body, and the
            ' server parses it again from the string value.
            Dim results() As Object = Me.Invoke("CreateListColumn", New Object() {SiteUrl, DocLibUrl, FieldAsXml, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCreateListColumn(ByVal SiteUrl As String, ByVal DocLibUrl As String, ByVal FieldAsXml As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts CreateListColumn without blocking; the Boolean arrives through
            ' EndCreateListColumn.
            Return Me.BeginInvoke("CreateListColumn", New Object() {SiteUrl, DocLibUrl, FieldAsXml, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCreateListColumn(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/SetEventHandlerProperties", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetEventHandlerProperties(ByVal SiteUrl As String, ByVal DocLibUrl As String, ByVal EventAssemblyName As String, ByVal EventClassName As String, ByVal EventData As String, ByRef ErrorMessage As String) As Boolean
            ' Six string elements in positional order; the assembly name, class name and data
            ' travel as plain text that this class does not check.
            Dim results() As Object = Me.Invoke("SetEventHandlerProperties", New Object() {SiteUrl, DocLibUrl, EventAssemblyName, EventClassName, EventData, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginSetEventHandlerProperties(ByVal SiteUrl As String, ByVal DocLibUrl As String, ByVal EventAssemblyName As String, ByVal EventClassName As String, ByVal EventData As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Keep the three event values in the same order as in SetEventHandlerProperties, since
            ' each slot becomes the element of that name.
            Return Me.BeginInvoke("SetEventHandlerProperties", New Object() {SiteUrl, DocLibUrl, EventAssemblyName, EventClassName, EventData, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSetEventHandlerProperties(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetSiteTemplates", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSiteTemplates(ByVal SiteUrl As String, ByRef ErrorMessage As String) As String
            ' Only SiteUrl and ErrorMessage are sent; the template list returns as one String.
            Dim results() As Object = Me.Invoke("GetSiteTemplates", New Object() {SiteUrl, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetSiteTemplates(ByVal SiteUrl As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts GetSiteTemplates; read the result with EndGetSiteTemplates.
            Return Me.BeginInvoke("GetSiteTemplates", New Object() {SiteUrl, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetSiteTemplates(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/SetDocumentStatus", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetDocumentStatus(ByVal SiteUrl As String, ByVal FileUrl As String, ByVal Status As String, ByVal Comment As String, ByRef ErrorMessage As String) As Boolean
            ' Status and Comment are free-text string elements sent after FileUrl; their allowed
            ' values are decided by the server, not checked here.
            Dim results() As Object = Me.Invoke("SetDocumentStatus", New Object() {SiteUrl, FileUrl, Status, Comment, ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginSetDocumentStatus(ByVal SiteUrl As String, ByVal FileUrl As String, ByVal Status As String, ByVal Comment As String, ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Five elements in the same order as SetDocumentStatus.
            Return Me.BeginInvoke("SetDocumentStatus", New Object() {SiteUrl, FileUrl, Status, Comment, ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSetDocumentStatus(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetPortalSites", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPortalSites(ByRef ErrorMessage As String) As String
            ' The request carries only ErrorMessage, so the array has one element while the reply
            ' has two: the site string and the message.
            Dim results() As Object = Me.Invoke("GetPortalSites", New Object() {ErrorMessage})
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetPortalSites(ByVal ErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' A one-element request; the site list comes back through EndGetPortalSites.
            Return Me.BeginInvoke("GetPortalSites", New Object() {ErrorMessage}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetPortalSites(ByVal asyncResult As System.IAsyncResult, ByRef ErrorMessage As String) As String
            ' Index 1 goes to ErrorMessage and index 0 is returned as the sites string.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorMessage = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetSubSites", RequestNamespace:="SourceCode", ResponseNamespace:="SourceCode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSubSites(ByVal SiteUrl As String) As String
            ' There is no ErrorMessage parameter, so a failure reaches the caller only as an
            ' exception from Invoke. The reply is read at index 0 alone.
            Dim results() As Object = Me.Invoke("GetSubSites", New Object() {SiteUrl})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetSubSites(ByVal SiteUrl As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Sends just SiteUrl; callback and asyncState behave as in the other Begin methods.
            Return Me.BeginInvoke("GetSubSites", New Object() {SiteUrl}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetSubSites(ByVal asyncResult As System.IAsyncResult) As String
            ' Only the return value is unpacked, because the operation has no out or in-out
            ' parameters.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="SourceCode")>  _
    Public Enum SPListTemplateType
        
        '''<remarks/>
        GenericList
        
        '''<remarks/>
        DocumentLibrary
        
        '''<remarks/>
        Tasks
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="SourceCode")>  _
    Public Enum SPFieldType
        
        '''<remarks/>
        Text
        
        '''<remarks/>
        Note
        
        '''<remarks/>
        Number
        
        '''<remarks/>
        DateTime
        
        '''<remarks/>
        [Boolean]
    End Enum
    
End Namespace
