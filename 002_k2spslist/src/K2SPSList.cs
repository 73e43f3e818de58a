#pragma warning disable 1591

namespace k2spslist {
    using System;
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.ComponentModel;
    
    
    /// <remarks/>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="K2SPSListSoap", Namespace="SourceCode")]
    public class K2SPSList : System.Web.Services.Protocols.SoapHttpClientProtocol {
        /// <remarks/>
        public K2SPSList() {
            // Sets a fixed default endpoint on the inherited Url property. A caller aiming at
            // another server must assign Url after construction and before the first call, because
            // every Invoke and BeginInvoke below sends its request to whatever Url holds at that
            // moment.
            this.Url = "http://sp-server.example:121/_vti_bin/k2spslist.asmx";
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DocumentDetail", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string DocumentDetail(string SiteUrl, string FolderUrl, string FileName, ref string ErrorMessage) {
            // Invoke blocks until the reply arrives and throws a SoapException if the service
            // answers with a SOAP fault. The name string must equal this method's name so the base
            // class can find its SoapDocumentMethod metadata. The array entries are matched to the
            // parameters by position, so their order must follow the signature exactly.
            // ErrorMessage is a ref parameter, so whatever text the caller holds in it is sent in
            // the request as well.
            object[] results = this.Invoke("DocumentDetail", new object[] {
                        SiteUrl,
                        FolderUrl,
                        FileName,
                        ErrorMessage});
            // Index 1 belongs to ErrorMessage because it is the first and only ref parameter;
            // index 0 is reserved for the operation's return value.
            ErrorMessage = ((string)(results[1]));
            // If results[0] is null the cast yields null, so callers should test the returned
            // string for null as well as for empty.
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginDocumentDetail(string SiteUrl, string FolderUrl, string FileName, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // BeginInvoke returns at once with an IAsyncResult. The ErrorMessage given here is
            // only sent; the text the service returns for it is read back through the out
            // parameter of EndDocumentDetail. The callback, if one is given, runs when the reply
            // is complete, and asyncState is carried on the IAsyncResult for the caller's own use.
            return this.BeginInvoke("DocumentDetail", new object[] {
                        SiteUrl,
                        FolderUrl,
                        FileName,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndDocumentDetail(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // EndInvoke waits for the call begun with this asyncResult to finish, rethrows any
            // failure from it, and yields the same array layout as the synchronous Invoke, so the
            // indexes below match DocumentDetail.
            object[] results = this.EndInvoke(asyncResult);
            // Because this is an out parameter it must be assigned before returning, which this
            // line does with the echoed text at index 1.
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DocumentDetailFromUrl", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string DocumentDetailFromUrl(string SiteUrl, string FileUrl, ref string ErrorMessage) {
            // Same reply shape as DocumentDetail, but the file is addressed by one FileUrl instead
            // of a folder and file name pair, so the request array has three entries instead of
            // four.
            object[] results = this.Invoke("DocumentDetailFromUrl", new object[] {
                        SiteUrl,
                        FileUrl,
                        ErrorMessage});
            // ErrorMessage is again at index 1, since it is the only ref parameter.
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginDocumentDetailFromUrl(string SiteUrl, string FileUrl, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // The three entries must keep the order SiteUrl, FileUrl, ErrorMessage, matching the
            // synchronous method that BeginInvoke looks up by this name.
            return this.BeginInvoke("DocumentDetailFromUrl", new object[] {
                        SiteUrl,
                        FileUrl,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndDocumentDetailFromUrl(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Returns the same array layout as DocumentDetailFromUrl's Invoke: the detail string
            // at 0 and ErrorMessage at 1.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetFileVersionsFromUrl", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetFileVersionsFromUrl(string SiteName, string FileUrl, ref string ErrorMessage) {
            // The first argument is named SiteName here, where most other operations call it
            // SiteUrl. In a wrapped document/literal request each parameter name becomes the
            // element name, so the service receives a SiteName element; renaming the C# parameter
            // would change what is sent.
            object[] results = this.Invoke("GetFileVersionsFromUrl", new object[] {
                        SiteName,
                        FileUrl,
                        ErrorMessage});
            // The service's ErrorMessage replaces the caller's value even when the call succeeded,
            // so a leftover message from an earlier call is not kept.
            ErrorMessage = ((string)(results[1]));
            // The version list comes back as one string rather than an array; splitting or parsing
            // it is up to the caller.
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetFileVersionsFromUrl(string SiteName, string FileUrl, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Queues the same three-element request asynchronously; the version string and error
            // text are collected later by EndGetFileVersionsFromUrl.
            return this.BeginInvoke("GetFileVersionsFromUrl", new object[] {
                        SiteName,
                        FileUrl,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetFileVersionsFromUrl(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Blocks if the asynchronous request is still running; any transport error or SOAP
            // fault from it is thrown here, not at the Begin call.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/ConnectToSite", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool ConnectToSite(string ServerUrl, string SiteUrl, ref string ErrorMessage) {
            // ServerUrl and SiteUrl are sent as two separate elements, in that order, followed by
            // the ErrorMessage value the caller passed in.
            object[] results = this.Invoke("ConnectToSite", new object[] {
                        ServerUrl,
                        SiteUrl,
                        ErrorMessage});
            // Index 1 is ErrorMessage because it is the only ref parameter; the bool result
            // occupies index 0.
            ErrorMessage = ((string)(results[1]));
            // Unboxes index 0 to bool; the reply array stores the return value as an object, so
            // this cast is what gives the method its typed result.
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginConnectToSite(string ServerUrl, string SiteUrl, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Starts ConnectToSite without blocking; the ErrorMessage argument is only sent, and
            // its returned value arrives through EndConnectToSite's out parameter.
            return this.BeginInvoke("ConnectToSite", new object[] {
                        ServerUrl,
                        SiteUrl,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndConnectToSite(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the request started by BeginConnectToSite and surfaces any exception it
            // raised.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetDocumentLibraries", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string[] GetDocumentLibraries(string SiteUrl, string ErrorMessage) {
            // ErrorMessage is a plain by-value parameter in this signature, so it is sent to the
            // service but no text is copied back to the caller; only index 0 of the reply is read.
            object[] results = this.Invoke("GetDocumentLibraries", new object[] {
                        SiteUrl,
                        ErrorMessage});
            // A null in results[0] stays null after the cast, so code that loops over the returned
            // array should check for null first.
            return ((string[])(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetDocumentLibraries(string SiteUrl, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // The matching End method has no out parameter, in line with ErrorMessage being input
            // only for this operation.
            return this.BeginInvoke("GetDocumentLibraries", new object[] {
                        SiteUrl,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string[] EndGetDocumentLibraries(System.IAsyncResult asyncResult) {
            // Only the library array at index 0 is taken from the reply; nothing else is read
            // back.
            object[] results = this.EndInvoke(asyncResult);
            return ((string[])(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/SetDocumentMetaData", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool SetDocumentMetaData(string SiteUrl, string FolderUrl, string FileName, string MetaData, ref string ErrorMessage) {
            // MetaData travels as a single string element. Any markup inside it is escaped as text
            // by the XML serializer rather than embedded as child elements, so the service
            // receives it as one string value.
            object[] results = this.Invoke("SetDocumentMetaData", new object[] {
                        SiteUrl,
                        FolderUrl,
                        FileName,
                        MetaData,
                        ErrorMessage});
            // Index 1 is the service's ErrorMessage; it is written back to the caller's variable
            // before the bool is returned.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSetDocumentMetaData(string SiteUrl, string FolderUrl, string FileName, string MetaData, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Five entries in the same order as SetDocumentMetaData's parameters; the callback and
            // asyncState are not part of the request.
            return this.BeginInvoke("SetDocumentMetaData", new object[] {
                        SiteUrl,
                        FolderUrl,
                        FileName,
                        MetaData,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndSetDocumentMetaData(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Yields the same two-entry layout as the synchronous call: the bool at 0 and
            // ErrorMessage at 1.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/SetDocumentMetaDataFromURL", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool SetDocumentMetaDataFromURL(string SiteUrl, string FileUrl, string MetaData, ref string ErrorMessage) {
            // This name keeps the capital URL spelling of the C# method, and the string passed to
            // Invoke must match it exactly, otherwise the base class cannot find the method's
            // metadata and the call fails before any request is sent.
            object[] results = this.Invoke("SetDocumentMetaDataFromURL", new object[] {
                        SiteUrl,
                        FileUrl,
                        MetaData,
                        ErrorMessage});
            // ErrorMessage is the only ref parameter, hence index 1.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSetDocumentMetaDataFromURL(string SiteUrl, string FileUrl, string MetaData, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // The name string here must match the synchronous method's name, URL capitals
            // included, since BeginInvoke finds the message description through it.
            return this.BeginInvoke("SetDocumentMetaDataFromURL", new object[] {
                        SiteUrl,
                        FileUrl,
                        MetaData,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndSetDocumentMetaDataFromURL(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Completes the asynchronous metadata update and rethrows any failure from it.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CheckInDocument", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CheckInDocument(string SiteUrl, string FolderUrl, string FileName, string comment, ref string ErrorMessage) {
            // The lowercase comment parameter becomes a lowercase element name in the request,
            // unlike the capitalised parameters around it; renaming it would change what the
            // service receives.
            object[] results = this.Invoke("CheckInDocument", new object[] {
                        SiteUrl,
                        FolderUrl,
                        FileName,
                        comment,
                        ErrorMessage});
            // Index 1 is ErrorMessage; comment is by value and is not returned.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginCheckInDocument(string SiteUrl, string FolderUrl, string FileName, string comment, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Begins the check-in without waiting; the outcome and error text come only from
            // EndCheckInDocument.
            return this.BeginInvoke("CheckInDocument", new object[] {
                        SiteUrl,
                        FolderUrl,
                        FileName,
                        comment,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndCheckInDocument(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the check-in started with this asyncResult and returns its reply array.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CheckInDocumentFromUrl", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CheckInDocumentFromUrl(string SiteUrl, string FileUrl, string comment, ref string ErrorMessage) {
            // The URL-addressed variant of CheckInDocument: FileUrl replaces the FolderUrl and
            // FileName pair, so four entries are sent instead of five.
            object[] results = this.Invoke("CheckInDocumentFromUrl", new object[] {
                        SiteUrl,
                        FileUrl,
                        comment,
                        ErrorMessage});
            // As in CheckInDocument, only ErrorMessage comes back besides the bool.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginCheckInDocumentFromUrl(string SiteUrl, string FileUrl, string comment, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // The entry order SiteUrl, FileUrl, comment, ErrorMessage must follow the synchronous
            // signature of the same name.
            return this.BeginInvoke("CheckInDocumentFromUrl", new object[] {
                        SiteUrl,
                        FileUrl,
                        comment,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndCheckInDocumentFromUrl(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Blocks until the asynchronous check-in completes.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CheckOutDocument", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CheckOutDocument(string SiteUrl, string FolderUrl, string FileName, ref string ErrorMessage) {
            // Sends the site, folder and file name plus the caller's ErrorMessage; the request
            // carries no comment, unlike the check-in operations.
            object[] results = this.Invoke("CheckOutDocument", new object[] {
                        SiteUrl,
                        FolderUrl,
                        FileName,
                        ErrorMessage});
            // The service's ErrorMessage replaces the caller's value at index 1.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginCheckOutDocument(string SiteUrl, string FolderUrl, string FileName, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Starts the check-out asynchronously; the bool and error text are collected by
            // EndCheckOutDocument.
            return this.BeginInvoke("CheckOutDocument", new object[] {
                        SiteUrl,
                        FolderUrl,
                        FileName,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndCheckOutDocument(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Rethrows any SOAP fault or transport error from the asynchronous check-out.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CheckOutDocumentFromUrl", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CheckOutDocumentFromUrl(string SiteUrl, string FileUrl, ref string ErrorMessage) {
            // Addresses the file by a single FileUrl, so the request array holds three entries.
            object[] results = this.Invoke("CheckOutDocumentFromUrl", new object[] {
                        SiteUrl,
                        FileUrl,
                        ErrorMessage});
            // Index 1 is ErrorMessage, as for every operation whose only ref parameter is
            // ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginCheckOutDocumentFromUrl(string SiteUrl, string FileUrl, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Asynchronous form of CheckOutDocumentFromUrl; the entries must keep the synchronous
            // parameter order.
            return this.BeginInvoke("CheckOutDocumentFromUrl", new object[] {
                        SiteUrl,
                        FileUrl,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndCheckOutDocumentFromUrl(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the URL-addressed check-out and returns its reply array.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/UploadDocument", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool UploadDocument(string serverUrl, string site, string FolderUrl, string FileName, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] oByte, bool overWrite, ref string ErrorMessage) {
            // The base64Binary data type on oByte makes the whole byte array travel as base64 text
            // inside this one request, so the body grows by about four thirds: a 3,000-byte file
            // becomes 4,000 characters. The array is encoded in full in memory, and overWrite is
            // written as an XML boolean.
            object[] results = this.Invoke("UploadDocument", new object[] {
                        serverUrl,
                        site,
                        FolderUrl,
                        FileName,
                        oByte,
                        overWrite,
                        ErrorMessage});
            // oByte is by value, so nothing about the uploaded content comes back; index 1 is
            // ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            // The bool at index 0 is the service's answer for the upload; the proxy itself does
            // not look at the bytes it sent.
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginUploadDocument(string serverUrl, string site, string FolderUrl, string FileName, byte[] oByte, bool overWrite, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // This overload has no data type attribute on oByte; BeginInvoke finds the synchronous
            // UploadDocument by name and uses its message description, so the bytes are still sent
            // as base64.
            return this.BeginInvoke("UploadDocument", new object[] {
                        serverUrl,
                        site,
                        FolderUrl,
                        FileName,
                        oByte,
                        overWrite,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndUploadDocument(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the upload to finish; for large files this may block for as long as the
            // transfer takes.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/UploadDocumentFromUrl", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool UploadDocumentFromUrl(string SiteUrl, string FileUrl, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] oByte, bool overWrite, ref string ErrorMessage) {
            // The file location comes as one FileUrl, so serverUrl and site are not sent; the byte
            // array is encoded as base64 exactly as in UploadDocument.
            object[] results = this.Invoke("UploadDocumentFromUrl", new object[] {
                        SiteUrl,
                        FileUrl,
                        oByte,
                        overWrite,
                        ErrorMessage});
            // Index 1 holds ErrorMessage; the uploaded bytes are not echoed back.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginUploadDocumentFromUrl(string SiteUrl, string FileUrl, byte[] oByte, bool overWrite, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Starts the upload asynchronously, so the base64 encoding and transfer happen off the
            // caller's thread once the request is written.
            return this.BeginInvoke("UploadDocumentFromUrl", new object[] {
                        SiteUrl,
                        FileUrl,
                        oByte,
                        overWrite,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndUploadDocumentFromUrl(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Rethrows any failure of the asynchronous upload and returns its reply array.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DeleteDocument", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool DeleteDocument(string SiteUrl, string FolderUrl, string FileName, ref string ErrorMessage) {
            // Sends the folder and file name of the document; the service's bool answer and error
            // text come back in the reply.
            object[] results = this.Invoke("DeleteDocument", new object[] {
                        SiteUrl,
                        FolderUrl,
                        FileName,
                        ErrorMessage});
            // The ErrorMessage from the service is written back before the result is returned, so
            // it is available even when the result is false.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginDeleteDocument(string SiteUrl, string FolderUrl, string FileName, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Begins the deletion without waiting; nothing is known about its outcome until
            // EndDeleteDocument.
            return this.BeginInvoke("DeleteDocument", new object[] {
                        SiteUrl,
                        FolderUrl,
                        FileName,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndDeleteDocument(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the asynchronous deletion and yields its two-entry reply.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DeleteDocumentFromUrl", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool DeleteDocumentFromUrl(string SiteUrl, string FileUrl, ref string ErrorMessage) {
            // Single-URL form of DeleteDocument; the request holds SiteUrl, FileUrl and
            // ErrorMessage.
            object[] results = this.Invoke("DeleteDocumentFromUrl", new object[] {
                        SiteUrl,
                        FileUrl,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginDeleteDocumentFromUrl(string SiteUrl, string FileUrl, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // The entries must stay in the order of the synchronous DeleteDocumentFromUrl
            // signature.
            return this.BeginInvoke("DeleteDocumentFromUrl", new object[] {
                        SiteUrl,
                        FileUrl,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndDeleteDocumentFromUrl(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Rethrows any fault from the asynchronous deletion.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetDocument", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool GetDocument(string serverUrl, string site, string FolderUrl, string FileName, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] ref byte[] oByte, ref string ErrorMessage) {
            // oByte is a ref parameter, so the array passed in is base64-encoded into the request
            // as well as filled from the reply; passing an empty array keeps the outgoing request
            // small, since the document content arrives in the response.
            object[] results = this.Invoke("GetDocument", new object[] {
                        serverUrl,
                        site,
                        FolderUrl,
                        FileName,
                        oByte,
                        ErrorMessage});
            // Two ref parameters give the reply array three entries: the bool at 0, the document
            // bytes at 1 and ErrorMessage at 2. Swapping the indexes on these lines would fail the
            // casts with an InvalidCastException.
            oByte = ((byte[])(results[1]));
            // ErrorMessage comes after oByte here because it is declared after it.
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetDocument(string serverUrl, string site, string FolderUrl, string FileName, byte[] oByte, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // The oByte given here is only sent; the downloaded bytes are handed back through
            // EndGetDocument's out parameter.
            return this.BeginInvoke("GetDocument", new object[] {
                        serverUrl,
                        site,
                        FolderUrl,
                        FileName,
                        oByte,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndGetDocument(System.IAsyncResult asyncResult, out byte[] oByte, out string ErrorMessage) {
            // Waits for the download; the whole document is decoded into memory before this
            // returns.
            object[] results = this.EndInvoke(asyncResult);
            // Index 1 holds the decoded document bytes, matching the ref position of oByte in the
            // synchronous signature.
            oByte = ((byte[])(results[1]));
            // Index 2 is ErrorMessage, since two ref parameters precede it in the reply: oByte at
            // 1 and the return value at 0.
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetDocumentFromUrl", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool GetDocumentFromUrl(string SiteName, string FileUrl, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] ref byte[] oByte, ref string ErrorMessage) {
            // Like GetDocument, but the file is addressed by SiteName and FileUrl; oByte is still
            // sent in the request because it is ref.
            object[] results = this.Invoke("GetDocumentFromUrl", new object[] {
                        SiteName,
                        FileUrl,
                        oByte,
                        ErrorMessage});
            // Index 1 holds the document bytes, replacing whatever array the caller passed in.
            oByte = ((byte[])(results[1]));
            // Index 2 is ErrorMessage, following oByte in declaration order.
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetDocumentFromUrl(string SiteName, string FileUrl, byte[] oByte, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Starts the URL-addressed download; the first element is named SiteName, matching the
            // synchronous method.
            return this.BeginInvoke("GetDocumentFromUrl", new object[] {
                        SiteName,
                        FileUrl,
                        oByte,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndGetDocumentFromUrl(System.IAsyncResult asyncResult, out byte[] oByte, out string ErrorMessage) {
            // Waits for the asynchronous download to finish.
            object[] results = this.EndInvoke(asyncResult);
            // The downloaded bytes are at index 1, as in the synchronous method.
            oByte = ((byte[])(results[1]));
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetDocumentLibraryTemplate", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool GetDocumentLibraryTemplate(string SiteUrl, string DocLibUrl, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] ref byte[] oByte, ref string FileName, ref string ErrorMessage) {
            // Three ref parameters make the reply four entries long: the bool at 0, the template
            // bytes at 1, FileName at 2 and ErrorMessage at 3. The caller's oByte and FileName are
            // also sent in the request.
            object[] results = this.Invoke("GetDocumentLibraryTemplate", new object[] {
                        SiteUrl,
                        DocLibUrl,
                        oByte,
                        FileName,
                        ErrorMessage});
            // The template bytes replace the caller's array.
            oByte = ((byte[])(results[1]));
            // FileName is overwritten with the service's value, so a name the caller passed in
            // does not survive the call.
            FileName = ((string)(results[2]));
            // ErrorMessage sits at index 3, after the two other ref values.
            ErrorMessage = ((string)(results[3]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetDocumentLibraryTemplate(string SiteUrl, string DocLibUrl, byte[] oByte, string FileName, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // oByte and FileName are sent as given; their returned values arrive only through
            // EndGetDocumentLibraryTemplate's out parameters.
            return this.BeginInvoke("GetDocumentLibraryTemplate", new object[] {
                        SiteUrl,
                        DocLibUrl,
                        oByte,
                        FileName,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndGetDocumentLibraryTemplate(System.IAsyncResult asyncResult, out byte[] oByte, out string FileName, out string ErrorMessage) {
            // Waits for the template download and returns the four-entry reply array.
            object[] results = this.EndInvoke(asyncResult);
            // Same index layout as the synchronous call: bytes at 1, file name at 2, error text at
            // 3.
            oByte = ((byte[])(results[1]));
            FileName = ((string)(results[2]));
            ErrorMessage = ((string)(results[3]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/SetDocumentLibraryTemplate", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool SetDocumentLibraryTemplate(string SiteUrl, string DocLibUrl, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] ref byte[] oByte, ref string ErrorMessage) {
            // oByte is ref here too: the template bytes go out base64-encoded, and the bytes the
            // service returns replace them afterwards.
            object[] results = this.Invoke("SetDocumentLibraryTemplate", new object[] {
                        SiteUrl,
                        DocLibUrl,
                        oByte,
                        ErrorMessage});
            // The caller's template array is replaced by the service's returned bytes at index 1,
            // so a caller needing the original content must keep its own reference.
            oByte = ((byte[])(results[1]));
            // ErrorMessage is at index 2, after oByte.
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSetDocumentLibraryTemplate(string SiteUrl, string DocLibUrl, byte[] oByte, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // The bytes given here are sent; any bytes the service returns are read by
            // EndSetDocumentLibraryTemplate.
            return this.BeginInvoke("SetDocumentLibraryTemplate", new object[] {
                        SiteUrl,
                        DocLibUrl,
                        oByte,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndSetDocumentLibraryTemplate(System.IAsyncResult asyncResult, out byte[] oByte, out string ErrorMessage) {
            // Waits for the template upload and returns the three-entry reply.
            object[] results = this.EndInvoke(asyncResult);
            // Index 1 is the service's returned byte array, which becomes the out value.
            oByte = ((byte[])(results[1]));
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CreateFolder", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CreateFolder(string SiteUrl, string FolderName, ref string ErrorMessage) {
            // Sends SiteUrl, FolderName and the caller's ErrorMessage; the bool and error text
            // come back in the reply.
            object[] results = this.Invoke("CreateFolder", new object[] {
                        SiteUrl,
                        FolderName,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginCreateFolder(string SiteUrl, string FolderName, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Asynchronous form of CreateFolder; its outcome is known only after EndCreateFolder.
            return this.BeginInvoke("CreateFolder", new object[] {
                        SiteUrl,
                        FolderName,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndCreateFolder(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Rethrows any failure of the asynchronous folder creation.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DeleteFolder", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool DeleteFolder(string SiteUrl, string FolderName, ref string ErrorMessage) {
            // Same request shape as CreateFolder, under the DeleteFolder action.
            object[] results = this.Invoke("DeleteFolder", new object[] {
                        SiteUrl,
                        FolderName,
                        ErrorMessage});
            // Index 1 is ErrorMessage, written back before the bool is returned.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginDeleteFolder(string SiteUrl, string FolderName, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Begins the folder deletion without waiting.
            return this.BeginInvoke("DeleteFolder", new object[] {
                        SiteUrl,
                        FolderName,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndDeleteFolder(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the asynchronous folder deletion and returns its reply array.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/SetListProperties", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool SetListProperties(string SiteUrl, string ListName, bool EnableAttachments, bool EnableModeration, bool Hidden, bool OnQuickLaunch, ref string ErrorMessage) {
            // The four bool flags are sent as separate boolean elements in the listed order. All
            // four are always sent, so a caller cannot change one list property through this call
            // without stating the other three.
            object[] results = this.Invoke("SetListProperties", new object[] {
                        SiteUrl,
                        ListName,
                        EnableAttachments,
                        EnableModeration,
                        Hidden,
                        OnQuickLaunch,
                        ErrorMessage});
            // Only ErrorMessage is ref, so index 1 holds it.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSetListProperties(string SiteUrl, string ListName, bool EnableAttachments, bool EnableModeration, bool Hidden, bool OnQuickLaunch, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Seven entries matching the synchronous signature; the bool flags are boxed into the
            // object array.
            return this.BeginInvoke("SetListProperties", new object[] {
                        SiteUrl,
                        ListName,
                        EnableAttachments,
                        EnableModeration,
                        Hidden,
                        OnQuickLaunch,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndSetListProperties(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the list property update to finish.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CreateList", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CreateList(string SiteUrl, string ListName, string ListDescription, SPListTemplateType ListTemplateType, ref string ErrorMessage) {
            // ListTemplateType is written as the enum member name, for example DocumentLibrary,
            // not as its integer value, because the XML serializer writes enums by name.
            object[] results = this.Invoke("CreateList", new object[] {
                        SiteUrl,
                        ListName,
                        ListDescription,
                        ListTemplateType,
                        ErrorMessage});
            // Index 1 is ErrorMessage; the enum argument is by value and is not returned.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginCreateList(string SiteUrl, string ListName, string ListDescription, SPListTemplateType ListTemplateType, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // The enum argument is boxed into the array and serialized by name when the request is
            // written.
            return this.BeginInvoke("CreateList", new object[] {
                        SiteUrl,
                        ListName,
                        ListDescription,
                        ListTemplateType,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndCreateList(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the list creation and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CreateListField", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CreateListField(string SiteUrl, string ListName, string FieldName, SPFieldType FieldType, bool Required, ref string ErrorMessage) {
            // FieldType goes out as its member name, such as Note. A value outside the five
            // declared members, such as (SPFieldType)9, cannot be written by the XML serializer
            // and makes it throw while the request is being built.
            object[] results = this.Invoke("CreateListField", new object[] {
                        SiteUrl,
                        ListName,
                        FieldName,
                        FieldType,
                        Required,
                        ErrorMessage});
            // Index 1 is ErrorMessage; FieldType and Required are by value.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginCreateListField(string SiteUrl, string ListName, string FieldName, SPFieldType FieldType, bool Required, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Same enum rule applies here: an undeclared FieldType value fails during
            // serialization in BeginInvoke rather than at the service.
            return this.BeginInvoke("CreateListField", new object[] {
                        SiteUrl,
                        ListName,
                        FieldName,
                        FieldType,
                        Required,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndCreateListField(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Rethrows any failure of the asynchronous field creation.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CreateListItem", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CreateListItem(string SiteUrl, string ListName, string xmlListItems, ref int ListItemId, ref string ErrorMessage) {
            // ListItemId is ref: its current value is sent, and the id the service returns
            // replaces it from index 1. ErrorMessage follows at index 2 because it is declared
            // after ListItemId.
            object[] results = this.Invoke("CreateListItem", new object[] {
                        SiteUrl,
                        ListName,
                        xmlListItems,
                        ListItemId,
                        ErrorMessage});
            // Unboxes index 1 to int; if that entry were anything but a boxed int the unboxing
            // would throw an InvalidCastException.
            ListItemId = ((int)(results[1]));
            // ErrorMessage is at index 2 here, not 1, because ListItemId comes first among the ref
            // parameters.
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginCreateListItem(string SiteUrl, string ListName, string xmlListItems, int ListItemId, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // The ListItemId given here is only sent; the new id comes back through
            // EndCreateListItem's out parameter.
            return this.BeginInvoke("CreateListItem", new object[] {
                        SiteUrl,
                        ListName,
                        xmlListItems,
                        ListItemId,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndCreateListItem(System.IAsyncResult asyncResult, out int ListItemId, out string ErrorMessage) {
            // Waits for the item creation and returns the three-entry reply.
            object[] results = this.EndInvoke(asyncResult);
            // Index 1 is the item id, matching the synchronous layout.
            ListItemId = ((int)(results[1]));
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/UpdateListItem", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool UpdateListItem(string SiteUrl, string ListName, int ListItemId, string xmlListItems, ref string ErrorMessage) {
            // ListItemId is by value here and placed before xmlListItems, the reverse of
            // CreateListItem's order; this array must follow this signature, not CreateListItem's.
            object[] results = this.Invoke("UpdateListItem", new object[] {
                        SiteUrl,
                        ListName,
                        ListItemId,
                        xmlListItems,
                        ErrorMessage});
            // Only ErrorMessage is ref, so it is at index 1; the item id is not returned.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginUpdateListItem(string SiteUrl, string ListName, int ListItemId, string xmlListItems, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Entries in UpdateListItem's order: SiteUrl, ListName, ListItemId, xmlListItems,
            // ErrorMessage.
            return this.BeginInvoke("UpdateListItem", new object[] {
                        SiteUrl,
                        ListName,
                        ListItemId,
                        xmlListItems,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndUpdateListItem(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the item update and returns its reply array.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DeleteListItem", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool DeleteListItem(string SiteUrl, string ListName, int ListItemID, ref string ErrorMessage) {
            // The parameter is spelled ListItemID here, so the request element is ListItemID
            // rather than the ListItemId used by the other list item calls.
            object[] results = this.Invoke("DeleteListItem", new object[] {
                        SiteUrl,
                        ListName,
                        ListItemID,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginDeleteListItem(string SiteUrl, string ListName, int ListItemID, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Sends ListItemID under that exact element name, as the synchronous method does.
            return this.BeginInvoke("DeleteListItem", new object[] {
                        SiteUrl,
                        ListName,
                        ListItemID,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndDeleteListItem(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Rethrows any failure of the asynchronous item deletion.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetSiteLists", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetSiteLists(string SiteUrl, ref string ErrorMessage) {
            // Only SiteUrl and the caller's ErrorMessage are sent; the list data comes back as a
            // single string at index 0.
            object[] results = this.Invoke("GetSiteLists", new object[] {
                        SiteUrl,
                        ErrorMessage});
            // ErrorMessage is at index 1, the only ref parameter.
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetSiteLists(string SiteUrl, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Two-entry request matching GetSiteLists.
            return this.BeginInvoke("GetSiteLists", new object[] {
                        SiteUrl,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetSiteLists(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the list query and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetListFields", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetListFields(string SiteUrl, string ListName, ref string ErrorMessage) {
            // Sends SiteUrl and ListName; the field description comes back as one string.
            object[] results = this.Invoke("GetListFields", new object[] {
                        SiteUrl,
                        ListName,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetListFields(string SiteUrl, string ListName, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Resolves to the two-argument GetListFields through this name, not to the overload
            // that takes IncludeReadOnly.
            return this.BeginInvoke("GetListFields", new object[] {
                        SiteUrl,
                        ListName,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetListFields(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the field query and returns its reply array.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetListFieldsReadOnly", RequestElementName="GetListFieldsReadOnly", RequestNamespace="SourceCode", ResponseElementName="GetListFieldsReadOnlyResponse", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("GetListFieldsReadOnlyResult")]
        [System.Web.Services.WebMethodAttribute(MessageName="GetListFields1")]
        public string GetListFields(string SiteUrl, string ListName, bool IncludeReadOnly, ref string ErrorMessage) {
            // Invoke receives the message name GetListFields1, not the C# name, because two
            // GetListFields overloads exist and the base class tells them apart by message name.
            // On the wire the request element is GetListFieldsReadOnly and the result element
            // GetListFieldsReadOnlyResult, as the attributes set.
            object[] results = this.Invoke("GetListFields1", new object[] {
                        SiteUrl,
                        ListName,
                        IncludeReadOnly,
                        ErrorMessage});
            // Index 1 is ErrorMessage; IncludeReadOnly is by value.
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetListFields1(string SiteUrl, string ListName, bool IncludeReadOnly, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Named with the 1 suffix and passing GetListFields1, so it resolves to the
            // IncludeReadOnly overload rather than to BeginGetListFields.
            return this.BeginInvoke("GetListFields1", new object[] {
                        SiteUrl,
                        ListName,
                        IncludeReadOnly,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetListFields1(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Returns the reply of the IncludeReadOnly overload, read with the same index layout.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CreateListColumn", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CreateListColumn(string SiteUrl, string DocLibUrl, string FieldAsXml, ref string ErrorMessage) {
            // FieldAsXml is sent as a string, so any markup in it is escaped as text rather than
            // embedded as elements; the service receives it as a string value.
            object[] results = this.Invoke("CreateListColumn", new object[] {
                        SiteUrl,
                        DocLibUrl,
                        FieldAsXml,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginCreateListColumn(string SiteUrl, string DocLibUrl, string FieldAsXml, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Starts the column creation without waiting.
            return this.BeginInvoke("CreateListColumn", new object[] {
                        SiteUrl,
                        DocLibUrl,
                        FieldAsXml,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndCreateListColumn(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the column creation and rethrows any failure from it.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/ListExist", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool ListExist(string SiteUrl, string ListName) {
            // There is no ErrorMessage parameter, so the reply carries only the bool; a SOAP fault
            // from the service surfaces as a SoapException thrown by Invoke instead.
            object[] results = this.Invoke("ListExist", new object[] {
                        SiteUrl,
                        ListName});
            // The only entry read is the bool at index 0.
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginListExist(string SiteUrl, string ListName, System.AsyncCallback callback, object asyncState) {
            // Two-entry request with no callback data in it; the callback and asyncState stay on
            // the client.
            return this.BeginInvoke("ListExist", new object[] {
                        SiteUrl,
                        ListName}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndListExist(System.IAsyncResult asyncResult) {
            // Waits for the existence check and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetK2EventData", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetK2EventData(string SiteUrl, string DocumentLibrary, string EventType, string K2ProcessName, ref string ErrorMessage) {
            // Five entries: SiteUrl, DocumentLibrary, EventType, K2ProcessName and ErrorMessage,
            // all strings, in that order.
            object[] results = this.Invoke("GetK2EventData", new object[] {
                        SiteUrl,
                        DocumentLibrary,
                        EventType,
                        K2ProcessName,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            // The event data comes back as one string; a null in results[0] stays null after the
            // cast.
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetK2EventData(string SiteUrl, string DocumentLibrary, string EventType, string K2ProcessName, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Starts the event data query asynchronously with the same five entries.
            return this.BeginInvoke("GetK2EventData", new object[] {
                        SiteUrl,
                        DocumentLibrary,
                        EventType,
                        K2ProcessName,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetK2EventData(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the event data query and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CreateK2EventList", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CreateK2EventList(string SiteUrl, ref string ErrorMessage) {
            // Only SiteUrl and the caller's ErrorMessage are sent.
            object[] results = this.Invoke("CreateK2EventList", new object[] {
                        SiteUrl,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginCreateK2EventList(string SiteUrl, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Two-entry asynchronous form of CreateK2EventList.
            return this.BeginInvoke("CreateK2EventList", new object[] {
                        SiteUrl,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndCreateK2EventList(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Rethrows any failure of the asynchronous list creation.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetDocVersionFromVersionId", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool GetDocVersionFromVersionId(string SiteName, string FileUrl, int VersionId, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] ref byte[] oByte, ref string ErrorMessage) {
            // VersionId is sent as an int between FileUrl and oByte. oByte is ref, so its incoming
            // content is also sent, and the version's bytes replace it from index 1.
            object[] results = this.Invoke("GetDocVersionFromVersionId", new object[] {
                        SiteName,
                        FileUrl,
                        VersionId,
                        oByte,
                        ErrorMessage});
            // Index 1 is the requested version's content, decoded from base64.
            oByte = ((byte[])(results[1]));
            // ErrorMessage follows oByte, so it is at index 2.
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetDocVersionFromVersionId(string SiteName, string FileUrl, int VersionId, byte[] oByte, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // The oByte given here is only sent; the version content is read by
            // EndGetDocVersionFromVersionId.
            return this.BeginInvoke("GetDocVersionFromVersionId", new object[] {
                        SiteName,
                        FileUrl,
                        VersionId,
                        oByte,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndGetDocVersionFromVersionId(System.IAsyncResult asyncResult, out byte[] oByte, out string ErrorMessage) {
            // Waits for the version download; the whole version is held in memory when this
            // returns.
            object[] results = this.EndInvoke(asyncResult);
            // Version content at index 1, as in the synchronous method.
            oByte = ((byte[])(results[1]));
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/CreateWorkSpace", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CreateWorkSpace(string SiteUrl, string WSUrl, string WSTitle, string WSDescription, string WebTemplate, bool bUniquePermissions, bool bConvertIfThere, ref string Result, ref string ErrorMessage) {
            // Nine entries in signature order. Result and ErrorMessage are both ref, so the reply
            // is the bool at 0, Result at 1 and ErrorMessage at 2; both are also sent with
            // whatever the caller holds in them.
            object[] results = this.Invoke("CreateWorkSpace", new object[] {
                        SiteUrl,
                        WSUrl,
                        WSTitle,
                        WSDescription,
                        WebTemplate,
                        bUniquePermissions,
                        bConvertIfThere,
                        Result,
                        ErrorMessage});
            // Result is overwritten with the service's value at index 1.
            Result = ((string)(results[1]));
            // ErrorMessage is at index 2 because Result precedes it.
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginCreateWorkSpace(string SiteUrl, string WSUrl, string WSTitle, string WSDescription, string WebTemplate, bool bUniquePermissions, bool bConvertIfThere, string Result, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // The Result and ErrorMessage given here are only sent; their returned values come
            // from EndCreateWorkSpace's out parameters.
            return this.BeginInvoke("CreateWorkSpace", new object[] {
                        SiteUrl,
                        WSUrl,
                        WSTitle,
                        WSDescription,
                        WebTemplate,
                        bUniquePermissions,
                        bConvertIfThere,
                        Result,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndCreateWorkSpace(System.IAsyncResult asyncResult, out string Result, out string ErrorMessage) {
            // Waits for the workspace creation and returns the three-entry reply.
            object[] results = this.EndInvoke(asyncResult);
            // Index 1 is Result, following the synchronous layout.
            Result = ((string)(results[1]));
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/SetWsTemplate", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool SetWsTemplate(string WorkSpaceUrl, string TemplateName, ref string ErrorMessage) {
            // The first element is WorkSpaceUrl rather than a SiteUrl, followed by TemplateName
            // and the caller's ErrorMessage.
            object[] results = this.Invoke("SetWsTemplate", new object[] {
                        WorkSpaceUrl,
                        TemplateName,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSetWsTemplate(string WorkSpaceUrl, string TemplateName, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Asynchronous form of SetWsTemplate with the same three entries.
            return this.BeginInvoke("SetWsTemplate", new object[] {
                        WorkSpaceUrl,
                        TemplateName,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndSetWsTemplate(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the template assignment and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/DeleteWorkSpace", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool DeleteWorkSpace(string SiteUrl, string WorkSpaceRelitiveURL, ref string ErrorMessage) {
            // The second parameter's name is also its element name in the request, so renaming it
            // changes what the service receives.
            object[] results = this.Invoke("DeleteWorkSpace", new object[] {
                        SiteUrl,
                        WorkSpaceRelitiveURL,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginDeleteWorkSpace(string SiteUrl, string WorkSpaceRelitiveURL, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Sends the second element under the same name as the synchronous method.
            return this.BeginInvoke("DeleteWorkSpace", new object[] {
                        SiteUrl,
                        WorkSpaceRelitiveURL,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndDeleteWorkSpace(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Rethrows any failure of the asynchronous workspace deletion.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetUserId", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool GetUserId(string SiteUrl, string UserLoginName, ref int UserId, ref string ErrorMessage) {
            // UserId is ref: its current value is sent, and the id the service returns replaces
            // it; ErrorMessage follows it in both the request and the reply.
            object[] results = this.Invoke("GetUserId", new object[] {
                        SiteUrl,
                        UserLoginName,
                        UserId,
                        ErrorMessage});
            // Unboxes index 1 to int as the user id.
            UserId = ((int)(results[1]));
            // ErrorMessage is at index 2, after UserId.
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetUserId(string SiteUrl, string UserLoginName, int UserId, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // The UserId given here is only sent; the looked-up id comes from EndGetUserId's out
            // parameter.
            return this.BeginInvoke("GetUserId", new object[] {
                        SiteUrl,
                        UserLoginName,
                        UserId,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndGetUserId(System.IAsyncResult asyncResult, out int UserId, out string ErrorMessage) {
            // Waits for the lookup and returns the three-entry reply.
            object[] results = this.EndInvoke(asyncResult);
            // User id at index 1, as in the synchronous method.
            UserId = ((int)(results[1]));
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetUserIdFromRootWeb", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool GetUserIdFromRootWeb(string UserLoginName, ref int UserId, ref string ErrorMessage) {
            // No site argument is sent; the request starts with UserLoginName, then UserId and
            // ErrorMessage.
            object[] results = this.Invoke("GetUserIdFromRootWeb", new object[] {
                        UserLoginName,
                        UserId,
                        ErrorMessage});
            // The returned id at index 1 replaces the caller's UserId.
            UserId = ((int)(results[1]));
            // ErrorMessage is at index 2.
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetUserIdFromRootWeb(string UserLoginName, int UserId, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Three-entry asynchronous form; the id and error text are read by
            // EndGetUserIdFromRootWeb.
            return this.BeginInvoke("GetUserIdFromRootWeb", new object[] {
                        UserLoginName,
                        UserId,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndGetUserIdFromRootWeb(System.IAsyncResult asyncResult, out int UserId, out string ErrorMessage) {
            // Waits for the lookup and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            UserId = ((int)(results[1]));
            ErrorMessage = ((string)(results[2]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetSiteFolderTree", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetSiteFolderTree(string SiteUrl, ref string ErrorMessage) {
            // Sends SiteUrl and ErrorMessage; the folder tree comes back as one string rather than
            // as structured objects.
            object[] results = this.Invoke("GetSiteFolderTree", new object[] {
                        SiteUrl,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetSiteFolderTree(string SiteUrl, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Two-entry asynchronous form of GetSiteFolderTree.
            return this.BeginInvoke("GetSiteFolderTree", new object[] {
                        SiteUrl,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetSiteFolderTree(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the folder tree query and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetFolderFiles", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string[] GetFolderFiles(string serverUrl, string site, string FolderUrl, ref string ErrorMessage) {
            // Unlike GetDocumentLibraries, this array-returning call has ErrorMessage as ref, so
            // the service's error text is copied back from index 1.
            object[] results = this.Invoke("GetFolderFiles", new object[] {
                        serverUrl,
                        site,
                        FolderUrl,
                        ErrorMessage});
            // ErrorMessage is written back before the file array is returned.
            ErrorMessage = ((string)(results[1]));
            // A null in results[0] stays null after the cast, so callers should check before
            // iterating the file names.
            return ((string[])(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetFolderFiles(string serverUrl, string site, string FolderUrl, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Four entries: serverUrl, site, FolderUrl and ErrorMessage, in signature order.
            return this.BeginInvoke("GetFolderFiles", new object[] {
                        serverUrl,
                        site,
                        FolderUrl,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string[] EndGetFolderFiles(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the file listing and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((string[])(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetDocumentLibraryDetails", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetDocumentLibraryDetails(string SiteUrl, string DocLibUrl, ref string ErrorMessage) {
            // Sends SiteUrl, DocLibUrl and ErrorMessage; the details come back as one string.
            object[] results = this.Invoke("GetDocumentLibraryDetails", new object[] {
                        SiteUrl,
                        DocLibUrl,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetDocumentLibraryDetails(string SiteUrl, string DocLibUrl, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Resolves to the three-argument overload through this name, not the one taking
            // IncludeReadOnly.
            return this.BeginInvoke("GetDocumentLibraryDetails", new object[] {
                        SiteUrl,
                        DocLibUrl,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetDocumentLibraryDetails(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the details query and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetDocumentLibraryDetailsReadOnly", RequestElementName="GetDocumentLibraryDetailsReadOnly", RequestNamespace="SourceCode", ResponseElementName="GetDocumentLibraryDetailsReadOnlyResponse", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("GetDocumentLibraryDetailsReadOnlyResult")]
        [System.Web.Services.WebMethodAttribute(MessageName="GetDocumentLibraryDetails1")]
        public string GetDocumentLibraryDetails(string SiteUrl, string DocLibUrl, bool IncludeReadOnly, ref string ErrorMessage) {
            // As with GetListFields, Invoke gets the message name GetDocumentLibraryDetails1 to
            // pick the IncludeReadOnly overload, while the request element on the wire is
            // GetDocumentLibraryDetailsReadOnly.
            object[] results = this.Invoke("GetDocumentLibraryDetails1", new object[] {
                        SiteUrl,
                        DocLibUrl,
                        IncludeReadOnly,
                        ErrorMessage});
            // Index 1 is ErrorMessage; IncludeReadOnly is by value and is not returned.
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetDocumentLibraryDetails1(string SiteUrl, string DocLibUrl, bool IncludeReadOnly, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // The 1 suffix in the name string selects the IncludeReadOnly overload's message
            // description.
            return this.BeginInvoke("GetDocumentLibraryDetails1", new object[] {
                        SiteUrl,
                        DocLibUrl,
                        IncludeReadOnly,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetDocumentLibraryDetails1(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Returns the reply of the IncludeReadOnly overload.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/SetEventHandlerProperties", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool SetEventHandlerProperties(string SiteUrl, string DocLibUrl, string EventAssemblyName, string EventClassName, string EventData, ref string ErrorMessage) {
            // EventAssemblyName, EventClassName and EventData are passed as plain strings; the
            // proxy does no checking of their content, so any validation happens at the service.
            object[] results = this.Invoke("SetEventHandlerProperties", new object[] {
                        SiteUrl,
                        DocLibUrl,
                        EventAssemblyName,
                        EventClassName,
                        EventData,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSetEventHandlerProperties(string SiteUrl, string DocLibUrl, string EventAssemblyName, string EventClassName, string EventData, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Six entries in signature order, started without waiting.
            return this.BeginInvoke("SetEventHandlerProperties", new object[] {
                        SiteUrl,
                        DocLibUrl,
                        EventAssemblyName,
                        EventClassName,
                        EventData,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndSetEventHandlerProperties(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the event handler settings call and rethrows any failure from it.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetSiteTemplates", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetSiteTemplates(string SiteUrl, ref string ErrorMessage) {
            // Sends SiteUrl and ErrorMessage; the template list comes back as one string.
            object[] results = this.Invoke("GetSiteTemplates", new object[] {
                        SiteUrl,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetSiteTemplates(string SiteUrl, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Two-entry asynchronous form of GetSiteTemplates.
            return this.BeginInvoke("GetSiteTemplates", new object[] {
                        SiteUrl,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetSiteTemplates(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the template query and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/SetDocumentStatus", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool SetDocumentStatus(string SiteUrl, string FileUrl, string Status, string Comment, ref string ErrorMessage) {
            // Status is a free string rather than an enum, so the serializer rejects no value for
            // it, unlike FieldType in CreateListField; the service decides which values it
            // accepts.
            object[] results = this.Invoke("SetDocumentStatus", new object[] {
                        SiteUrl,
                        FileUrl,
                        Status,
                        Comment,
                        ErrorMessage});
            // Index 1 is ErrorMessage.
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSetDocumentStatus(string SiteUrl, string FileUrl, string Status, string Comment, string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // Five entries matching SetDocumentStatus's parameter order.
            return this.BeginInvoke("SetDocumentStatus", new object[] {
                        SiteUrl,
                        FileUrl,
                        Status,
                        Comment,
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndSetDocumentStatus(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the status update and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetPortalSites", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetPortalSites(ref string ErrorMessage) {
            // The only input is the caller's ErrorMessage, so the request array has one entry, yet
            // the reply still has two: the string result at 0 and the echoed ErrorMessage at 1.
            object[] results = this.Invoke("GetPortalSites", new object[] {
                        ErrorMessage});
            // ErrorMessage is read from index 1 even though it was at index 0 in the request,
            // because index 0 of the reply is the return value.
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetPortalSites(string ErrorMessage, System.AsyncCallback callback, object asyncState) {
            // One-entry asynchronous form of GetPortalSites.
            return this.BeginInvoke("GetPortalSites", new object[] {
                        ErrorMessage}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetPortalSites(System.IAsyncResult asyncResult, out string ErrorMessage) {
            // Waits for the portal site query and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            ErrorMessage = ((string)(results[1]));
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/GetSubSites", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetSubSites(string SiteUrl) {
            // No ErrorMessage: only SiteUrl is sent and only the string at index 0 comes back, so
            // failures reach the caller as exceptions from Invoke.
            object[] results = this.Invoke("GetSubSites", new object[] {
                        SiteUrl});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetSubSites(string SiteUrl, System.AsyncCallback callback, object asyncState) {
            // One-entry asynchronous form of GetSubSites.
            return this.BeginInvoke("GetSubSites", new object[] {
                        SiteUrl}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetSubSites(System.IAsyncResult asyncResult) {
            // Waits for the subsite query; a fault from the service is thrown here.
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/WhoAmI", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string WhoAmI(string SiteUrl) {
            // Sends only SiteUrl and reads back one string.
            object[] results = this.Invoke("WhoAmI", new object[] {
                        SiteUrl});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginWhoAmI(string SiteUrl, System.AsyncCallback callback, object asyncState) {
            // One-entry asynchronous form of WhoAmI.
            return this.BeginInvoke("WhoAmI", new object[] {
                        SiteUrl}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndWhoAmI(System.IAsyncResult asyncResult) {
            // Waits for the identity query and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/IsSite", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsSite(string Url) {
            // Takes a bare Url rather than a site and file pair; the bool at index 0 is the whole
            // answer.
            object[] results = this.Invoke("IsSite", new object[] {
                        Url});
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginIsSite(string Url, System.AsyncCallback callback, object asyncState) {
            // One-entry asynchronous form of IsSite.
            return this.BeginInvoke("IsSite", new object[] {
                        Url}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndIsSite(System.IAsyncResult asyncResult) {
            // Waits for the check and returns its reply.
            object[] results = this.EndInvoke(asyncResult);
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("SourceCode/ResolveSiteFromFolderUrl", RequestNamespace="SourceCode", ResponseNamespace="SourceCode", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string ResolveSiteFromFolderUrl(string Url) {
            // Sends one Url and reads back the resolved site as a string; with no ErrorMessage, a
            // null result or an exception is all the caller sees when it fails.
            object[] results = this.Invoke("ResolveSiteFromFolderUrl", new object[] {
                        Url});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginResolveSiteFromFolderUrl(string Url, System.AsyncCallback callback, object asyncState) {
            // One-entry asynchronous form of ResolveSiteFromFolderUrl.
            return this.BeginInvoke("ResolveSiteFromFolderUrl", new object[] {
                        Url}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndResolveSiteFromFolderUrl(System.IAsyncResult asyncResult) {
            // Waits for the resolution and returns its reply array.
            object[] results = this.EndInvoke(asyncResult);
            // The resolved site string at index 0, which may be null after the cast.
            return ((string)(results[0]));
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="SourceCode")]
    public enum SPListTemplateType {
        
        /// <remarks/>
        GenericList,
        
        /// <remarks/>
        DocumentLibrary,
        
        /// <remarks/>
        Tasks,
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="SourceCode")]
    public enum SPFieldType {
        
        /// <remarks/>
        Text,
        
        /// <remarks/>
        Note,
        
        /// <remarks/>
        Number,
        
        /// <remarks/>
        DateTime,
        
        /// <remarks/>
        Boolean,
    }
}

#pragma warning restore 1591
