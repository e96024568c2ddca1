' Acts as a typed SOAP client for a remote e-commerce web service, built on the framework's
' SoapHttpClientProtocol, together with the first request types it sends. AWSECommerceService
' exposes nineteen operations, each as a blocking method and a Begin/End pair. Every method wraps
' its single request object in a one-element array, passes it to the inherited Invoke, BeginInvoke
' or EndInvoke under the operation's name, and casts the first returned element to the matching
' response type. The XmlInclude attributes on the class register array types, so the XmlSerializer
' knows them in advance when they appear where a broader type is declared. Help carries account
' fields, a Shared HelpRequest and a Request array. In HelpRequest, HelpTypeSpecified decides
' whether HelpType is written at all, following the serializer's Specified convention.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.amazon.webservices
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactionShipmentPackage())),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Object())),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(String())),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactionItem())),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactionShipment())),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BrowseNode())),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ItemAttributesLanguage())),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CartCreateRequestItem())),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CartModifyRequestItem())),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CartAddRequestItem())),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AWSECommerceServiceBinding", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class AWSECommerceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' VB requires the base constructor call to come first. It sets up the inherited
            ' protocol state that the Url assignment and every later Invoke call rely on.
            MyBase.New
            ' Every instance starts pointed at this one endpoint. Each operation below posts to
            ' whatever Url holds at call time, so a caller can redirect an instance by setting Url
            ' after construction and before the first call.
            Me.Url = "http://soap.amazon.co.jp/onca/soap?Service=AWSECommerceService"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Help(<System.Xml.Serialization.XmlElementAttribute("Help", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal Help1 As Help) As <System.Xml.Serialization.XmlElementAttribute("HelpResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> HelpResponse
            ' Invoke finds the decorated method of this class by the name given, so the string
            ' must match the method name exactly; renaming one without the other breaks the
            ' lookup. It serializes the lone argument as the whole SOAP body, since bare style
            ' adds no wrapper element, then posts it and waits for the reply. A SOAP fault
            ' surfaces as a SoapException and a transport failure as a WebException, and neither
            ' is caught here.
            Dim results() As Object = Me.Invoke("Help", New Object() {Help1})
            ' The result array holds one entry per return or out value. With one return value and
            ' no out parameters it has exactly one entry, the deserialized response. CType yields
            ' Nothing if that entry is Nothing and throws InvalidCastException if it is any other
            ' type.
            Return CType(results(0),HelpResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginHelp(ByVal Help1 As Help, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same exchange without blocking, using the same name string and
            ' single-argument array. The callback runs when the reply arrives, and asyncState
            ' comes back unchanged through the returned IAsyncResult's AsyncState.
            Return Me.BeginInvoke("Help", New Object() {Help1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndHelp(ByVal asyncResult As System.IAsyncResult) As HelpResponse
            ' EndInvoke waits if the call is still running, then returns the deserialized results
            ' or rethrows the fault or transport error raised while it ran. It needs the
            ' IAsyncResult that BeginHelp returned on this same instance.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Passing the IAsyncResult of a Begin call for a different operation would leave
            ' another response type in results(0), and this CType would then throw
            ' InvalidCastException.
            Return CType(results(0),HelpResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ItemSearch(<System.Xml.Serialization.XmlElementAttribute("ItemSearch", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal ItemSearch1 As ItemSearch) As <System.Xml.Serialization.XmlElementAttribute("ItemSearchResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ItemSearchResponse
            ' Blocks the calling thread for the whole round trip, bounded by the inherited Timeout
            ' property in milliseconds. Use the Begin/End pair below when the caller must stay
            ' responsive during a search.
            Dim results() As Object = Me.Invoke("ItemSearch", New Object() {ItemSearch1})
            Return CType(results(0),ItemSearchResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginItemSearch(ByVal ItemSearch1 As ItemSearch, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The callback fires when the exchange finishes, generally not on the thread that
            ' called BeginItemSearch. Code that touches thread-bound objects, such as UI controls,
            ' must marshal back to the right thread.
            Return Me.BeginInvoke("ItemSearch", New Object() {ItemSearch1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndItemSearch(ByVal asyncResult As System.IAsyncResult) As ItemSearchResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ItemSearchResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ItemLookup(<System.Xml.Serialization.XmlElementAttribute("ItemLookup", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal ItemLookup1 As ItemLookup) As <System.Xml.Serialization.XmlElementAttribute("ItemLookupResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ItemLookupResponse
            ' Every operation in this class carries the same SOAPAction value in its attribute, so
            ' the service can tell them apart only by the body element. Here that element is
            ' ItemLookup in the dated namespace, which is why the parameter's element name and
            ' namespace must stay as they are.
            Dim results() As Object = Me.Invoke("ItemLookup", New Object() {ItemLookup1})
            Return CType(results(0),ItemLookupResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginItemLookup(ByVal ItemLookup1 As ItemLookup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ItemLookup", New Object() {ItemLookup1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndItemLookup(ByVal asyncResult As System.IAsyncResult) As ItemLookupResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast type must match the return type of the synchronous ItemLookup. Both read
            ' the same deserialized response element, and a mismatch would surface only at run
            ' time as InvalidCastException.
            Return CType(results(0),ItemLookupResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function BrowseNodeLookup(<System.Xml.Serialization.XmlElementAttribute("BrowseNodeLookup", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal BrowseNodeLookup1 As BrowseNodeLookup) As <System.Xml.Serialization.XmlElementAttribute("BrowseNodeLookupResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> BrowseNodeLookupResponse
            ' Literal use means the XML follows exactly the XmlSerializer attributes on
            ' BrowseNodeLookup and its members, with no SOAP encoding type information added.
            ' Editing those attributes therefore changes what goes over the wire.
            Dim results() As Object = Me.Invoke("BrowseNodeLookup", New Object() {BrowseNodeLookup1})
            Return CType(results(0),BrowseNodeLookupResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginBrowseNodeLookup(ByVal BrowseNodeLookup1 As BrowseNodeLookup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The callback may be Nothing. The caller can then poll IsCompleted or wait on
            ' AsyncWaitHandle of the returned IAsyncResult, or simply call EndBrowseNodeLookup,
            ' which blocks until the reply is in.
            Return Me.BeginInvoke("BrowseNodeLookup", New Object() {BrowseNodeLookup1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndBrowseNodeLookup(ByVal asyncResult As System.IAsyncResult) As BrowseNodeLookupResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),BrowseNodeLookupResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ListSearch(<System.Xml.Serialization.XmlElementAttribute("ListSearch", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal ListSearch1 As ListSearch) As <System.Xml.Serialization.XmlElementAttribute("ListSearchResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ListSearchResponse
            ' The one-element array mirrors the single parameter of ListSearch. Adding a parameter
            ' to the method would need a matching entry here, in the same order, for Invoke to
            ' serialize it.
            Dim results() As Object = Me.Invoke("ListSearch", New Object() {ListSearch1})
            Return CType(results(0),ListSearchResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginListSearch(ByVal ListSearch1 As ListSearch, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ListSearch", New Object() {ListSearch1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndListSearch(ByVal asyncResult As System.IAsyncResult) As ListSearchResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Each Begin call should be ended here, even when the result is not needed, so that
            ' the response or the error from the exchange is collected rather than left pending.
            Return CType(results(0),ListSearchResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ListLookup(<System.Xml.Serialization.XmlElementAttribute("ListLookup", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal ListLookup1 As ListLookup) As <System.Xml.Serialization.XmlElementAttribute("ListLookupResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ListLookupResponse
            ' The request object is not checked here. Whatever it holds is serialized as is, with
            ' reference fields left Nothing simply omitted by the serializer, and any rejection
            ' comes back from the service as a fault.
            Dim results() As Object = Me.Invoke("ListLookup", New Object() {ListLookup1})
            Return CType(results(0),ListLookupResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginListLookup(ByVal ListLookup1 As ListLookup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ListLookup", New Object() {ListLookup1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndListLookup(ByVal asyncResult As System.IAsyncResult) As ListLookupResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Because the End method takes only the IAsyncResult, nothing here checks that the
            ' call was begun with BeginListLookup. The cast is the first point where a mismatched
            ' pairing shows up.
            Return CType(results(0),ListLookupResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CustomerContentSearch(<System.Xml.Serialization.XmlElementAttribute("CustomerContentSearch", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal CustomerContentSearch1 As CustomerContentSearch) As <System.Xml.Serialization.XmlElementAttribute("CustomerContentSearchResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> CustomerContentSearchResponse
            ' Uses the same synchronous path as every other operation. Only the name string, the
            ' element names in the attributes and the cast type differ, so a new operation can
            ' follow this shape.
            Dim results() As Object = Me.Invoke("CustomerContentSearch", New Object() {CustomerContentSearch1})
            Return CType(results(0),CustomerContentSearchResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginCustomerContentSearch(ByVal CustomerContentSearch1 As CustomerContentSearch, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Every Begin method passes asyncState through without reading it. Callers can use it
            ' to tell concurrent calls apart inside one shared callback, for example by storing
            ' the request object there.
            Return Me.BeginInvoke("CustomerContentSearch", New Object() {CustomerContentSearch1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCustomerContentSearch(ByVal asyncResult As System.IAsyncResult) As CustomerContentSearchResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CustomerContentSearchResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CustomerContentLookup(<System.Xml.Serialization.XmlElementAttribute("CustomerContentLookup", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal CustomerContentLookup1 As CustomerContentLookup) As <System.Xml.Serialization.XmlElementAttribute("CustomerContentLookupResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> CustomerContentLookupResponse
            ' The reply is fully deserialized before Invoke returns, so the response object handed
            ' back is complete and no longer depends on the connection.
            Dim results() As Object = Me.Invoke("CustomerContentLookup", New Object() {CustomerContentLookup1})
            Return CType(results(0),CustomerContentLookupResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginCustomerContentLookup(ByVal CustomerContentLookup1 As CustomerContentLookup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CustomerContentLookup", New Object() {CustomerContentLookup1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCustomerContentLookup(ByVal asyncResult As System.IAsyncResult) As CustomerContentLookupResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Exceptions raised during the asynchronous exchange are held until this point. Error
            ' handling for BeginCustomerContentLookup belongs around this call, not around the
            ' Begin call alone.
            Return CType(results(0),CustomerContentLookupResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SimilarityLookup(<System.Xml.Serialization.XmlElementAttribute("SimilarityLookup", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal SimilarityLookup1 As SimilarityLookup) As <System.Xml.Serialization.XmlElementAttribute("SimilarityLookupResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> SimilarityLookupResponse
            ' Like every synchronous operation here, this holds the thread until the service
            ' answers, the Timeout elapses or the connection fails, whichever comes first.
            Dim results() As Object = Me.Invoke("SimilarityLookup", New Object() {SimilarityLookup1})
            Return CType(results(0),SimilarityLookupResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginSimilarityLookup(ByVal SimilarityLookup1 As SimilarityLookup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SimilarityLookup", New Object() {SimilarityLookup1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSimilarityLookup(ByVal asyncResult As System.IAsyncResult) As SimilarityLookupResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' If the reply body carries no SimilarityLookupResponse content, the entry can be
            ' Nothing. Callers should test the returned reference before reading its members.
            Return CType(results(0),SimilarityLookupResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SellerLookup(<System.Xml.Serialization.XmlElementAttribute("SellerLookup", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal SellerLookup1 As SellerLookup) As <System.Xml.Serialization.XmlElementAttribute("SellerLookupResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> SellerLookupResponse
            ' Settings inherited from the base protocol, such as Url, Timeout and proxy or
            ' credential properties, apply to this call as they stand on the instance at the
            ' moment Invoke runs.
            Dim results() As Object = Me.Invoke("SellerLookup", New Object() {SellerLookup1})
            Return CType(results(0),SellerLookupResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginSellerLookup(ByVal SellerLookup1 As SellerLookup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SellerLookup", New Object() {SellerLookup1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSellerLookup(ByVal asyncResult As System.IAsyncResult) As SellerLookupResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SellerLookupResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CartGet(<System.Xml.Serialization.XmlElementAttribute("CartGet", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal CartGet1 As CartGet) As <System.Xml.Serialization.XmlElementAttribute("CartGetResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> CartGetResponse
            ' This class keeps no cart state between calls. Whatever identifies the cart must
            ' travel inside the CartGet request object, so each cart operation stands alone and
            ' can use any instance with the same Url.
            Dim results() As Object = Me.Invoke("CartGet", New Object() {CartGet1})
            Return CType(results(0),CartGetResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginCartGet(ByVal CartGet1 As CartGet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CartGet", New Object() {CartGet1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCartGet(ByVal asyncResult As System.IAsyncResult) As CartGetResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CartGetResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CartAdd(<System.Xml.Serialization.XmlElementAttribute("CartAdd", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal CartAdd1 As CartAdd) As <System.Xml.Serialization.XmlElementAttribute("CartAddResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> CartAddResponse
            ' CartAddRequestItem arrays are among the types registered by XmlInclude on this
            ' class, so the serializer for this call already knows them when they appear in the
            ' request.
            Dim results() As Object = Me.Invoke("CartAdd", New Object() {CartAdd1})
            Return CType(results(0),CartAddResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginCartAdd(ByVal CartAdd1 As CartAdd, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CartAdd", New Object() {CartAdd1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCartAdd(ByVal asyncResult As System.IAsyncResult) As CartAddResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CartAddResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CartCreate(<System.Xml.Serialization.XmlElementAttribute("CartCreate", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal CartCreate1 As CartCreate) As <System.Xml.Serialization.XmlElementAttribute("CartCreateResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> CartCreateResponse
            ' CartCreateRequestItem arrays are likewise registered on the class. The request is
            ' sent in one exchange and the whole CartCreateResponse is returned to the caller.
            Dim results() As Object = Me.Invoke("CartCreate", New Object() {CartCreate1})
            Return CType(results(0),CartCreateResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginCartCreate(ByVal CartCreate1 As CartCreate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CartCreate", New Object() {CartCreate1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCartCreate(ByVal asyncResult As System.IAsyncResult) As CartCreateResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CartCreateResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CartModify(<System.Xml.Serialization.XmlElementAttribute("CartModify", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal CartModify1 As CartModify) As <System.Xml.Serialization.XmlElementAttribute("CartModifyResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> CartModifyResponse
            ' CartModifyRequestItem arrays appear in the XmlInclude list as well. As with the
            ' other cart methods, the client changes nothing locally, and the returned response is
            ' the only record of the result.
            Dim results() As Object = Me.Invoke("CartModify", New Object() {CartModify1})
            Return CType(results(0),CartModifyResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginCartModify(ByVal CartModify1 As CartModify, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CartModify", New Object() {CartModify1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCartModify(ByVal asyncResult As System.IAsyncResult) As CartModifyResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CartModifyResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CartClear(<System.Xml.Serialization.XmlElementAttribute("CartClear", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal CartClear1 As CartClear) As <System.Xml.Serialization.XmlElementAttribute("CartClearResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> CartClearResponse
            ' Sends one CartClear body and returns its response. Nothing here clears any
            ' client-side copy of cart data the caller may hold, so the caller must update that
            ' itself.
            Dim results() As Object = Me.Invoke("CartClear", New Object() {CartClear1})
            Return CType(results(0),CartClearResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginCartClear(ByVal CartClear1 As CartClear, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CartClear", New Object() {CartClear1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCartClear(ByVal asyncResult As System.IAsyncResult) As CartClearResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CartClearResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function TransactionLookup(<System.Xml.Serialization.XmlElementAttribute("TransactionLookup", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal TransactionLookup1 As TransactionLookup) As <System.Xml.Serialization.XmlElementAttribute("TransactionLookupResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> TransactionLookupResponse
            ' TransactionItem, TransactionShipment and TransactionShipmentPackage arrays are
            ' registered through XmlInclude on the class, so the serializer already knows them
            ' when they appear in this exchange.
            Dim results() As Object = Me.Invoke("TransactionLookup", New Object() {TransactionLookup1})
            Return CType(results(0),TransactionLookupResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginTransactionLookup(ByVal TransactionLookup1 As TransactionLookup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TransactionLookup", New Object() {TransactionLookup1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndTransactionLookup(ByVal asyncResult As System.IAsyncResult) As TransactionLookupResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),TransactionLookupResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SellerListingSearch(<System.Xml.Serialization.XmlElementAttribute("SellerListingSearch", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal SellerListingSearch1 As SellerListingSearch) As <System.Xml.Serialization.XmlElementAttribute("SellerListingSearchResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> SellerListingSearchResponse
            ' A failure in one call leaves the instance usable. Later calls such as this one run
            ' through Invoke independently, with no error state carried over between operations.
            Dim results() As Object = Me.Invoke("SellerListingSearch", New Object() {SellerListingSearch1})
            Return CType(results(0),SellerListingSearchResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginSellerListingSearch(ByVal SellerListingSearch1 As SellerListingSearch, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SellerListingSearch", New Object() {SellerListingSearch1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSellerListingSearch(ByVal asyncResult As System.IAsyncResult) As SellerListingSearchResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SellerListingSearchResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SellerListingLookup(<System.Xml.Serialization.XmlElementAttribute("SellerListingLookup", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal SellerListingLookup1 As SellerListingLookup) As <System.Xml.Serialization.XmlElementAttribute("SellerListingLookupResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> SellerListingLookupResponse
            ' The SOAP body element is SellerListingLookup in the dated namespace. The service
            ' routes on that element, not on the shared SOAPAction value.
            Dim results() As Object = Me.Invoke("SellerListingLookup", New Object() {SellerListingLookup1})
            Return CType(results(0),SellerListingLookupResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginSellerListingLookup(ByVal SellerListingLookup1 As SellerListingLookup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SellerListingLookup", New Object() {SellerListingLookup1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSellerListingLookup(ByVal asyncResult As System.IAsyncResult) As SellerListingLookupResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SellerListingLookupResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap.amazon.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function MultiOperation(<System.Xml.Serialization.XmlElementAttribute("MultiOperation", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> ByVal MultiOperation1 As MultiOperation) As <System.Xml.Serialization.XmlElementAttribute("MultiOperationResponse", [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")> MultiOperationResponse
            ' A single Invoke with one request element and one response element, so this is one
            ' round trip whatever the MultiOperation object contains.
            Dim results() As Object = Me.Invoke("MultiOperation", New Object() {MultiOperation1})
            Return CType(results(0),MultiOperationResponse)
        End Function
        
        '''<remarks/>
        Public Function BeginMultiOperation(ByVal MultiOperation1 As MultiOperation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MultiOperation", New Object() {MultiOperation1}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMultiOperation(ByVal asyncResult As System.IAsyncResult) As MultiOperationResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Returns whatever MultiOperationResponse was deserialized. Splitting it into
            ' individual results is left to the caller, since this method only casts the first
            ' entry.
            Return CType(results(0),MultiOperationResponse)
        End Function
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class Help
        
        '''<remarks/>
        Public SubscriptionId As String
        
        '''<remarks/>
        Public AssociateTag As String
        
        '''<remarks/>
        Public Validate As String
        
        '''<remarks/>
        Public [Shared] As HelpRequest
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Request")>  _
        Public Request() As HelpRequest
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class HelpRequest
        
        '''<remarks/>
        Public About As String
        
        '''<remarks/>
        Public HelpType As HelpRequestHelpType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public HelpTypeSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ResponseGroup")>  _
        Public ResponseGroup() As String
    End Class
    
End Namespace
