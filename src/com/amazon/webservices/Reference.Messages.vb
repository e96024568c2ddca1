Imports System.Xml.Serialization

Namespace com.amazon.webservices

    ' The web reference's other classes. Members stand only where the program reads or sets them; the
    ' classes of the operations that no screen calls exist so that the proxy compiles and serializes.
    ' Items is a property, as the callers write Items() with parentheses.

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class ItemSearch
        
        '''<remarks/>
        Public SubscriptionId As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Request")>  _
        Public Request() As ItemSearchRequest
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class ItemSearchRequest
        
        '''<remarks/>
        Public Actor As String
        
        '''<remarks/>
        Public Artist As String
        
        '''<remarks/>
        Public Author As String
        
        '''<remarks/>
        Public ItemPage As String
        
        '''<remarks/>
        Public Keywords As String
        
        '''<remarks/>
        Public MaximumPrice As String
        
        '''<remarks/>
        Public MinimumPrice As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ResponseGroup")>  _
        Public ResponseGroup() As String
        
        '''<remarks/>
        Public SearchIndex As String
        
        '''<remarks/>
        Public Title As String
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class ItemSearchResponse
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Items")>  _
        Public Property Items As Items()
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class ItemLookup
        
        '''<remarks/>
        Public SubscriptionId As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Request")>  _
        Public Request() As ItemLookupRequest
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class ItemLookupRequest
        
        '''<remarks/>
        Public IdType As ItemLookupRequestIdType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public IdTypeSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ItemId")>  _
        Public ItemId() As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ResponseGroup")>  _
        Public ResponseGroup() As String
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class ItemLookupResponse
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Items")>  _
        Public Property Items As Items()
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class Items
        
        '''<remarks/>
        Public Request As Request
        
        '''<remarks/>
        Public TotalResults As String
        
        '''<remarks/>
        Public TotalPages As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Item")>  _
        Public Item() As Item
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class Request
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Error", IsNullable:=False)>  _
        Public Errors() As ErrorsError
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class ErrorsError
        
        '''<remarks/>
        Public Message As String
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class Item
        
        '''<remarks/>
        Public ASIN As String
        
        '''<remarks/>
        Public ItemAttributes As ItemAttributes
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class ItemAttributes
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Artist")>  _
        Public Artist() As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Author")>  _
        Public Author() As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Director")>  _
        Public Director() As String
        
        '''<remarks/>
        Public Label As String
        
        '''<remarks/>
        Public ListPrice As Price
        
        '''<remarks/>
        Public PublicationDate As String
        
        '''<remarks/>
        Public Publisher As String
        
        '''<remarks/>
        Public ReleaseDate As String
        
        '''<remarks/>
        Public Studio As String
        
        '''<remarks/>
        Public Title As String
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class Price
        
        '''<remarks/>
        Public FormattedPrice As String
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class HelpResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class BrowseNodeLookup
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class BrowseNodeLookupResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class ListSearch
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class ListSearchResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class ListLookup
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class ListLookupResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CustomerContentSearch
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CustomerContentSearchResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CustomerContentLookup
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CustomerContentLookupResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class SimilarityLookup
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class SimilarityLookupResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class SellerLookup
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class SellerLookupResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CartGet
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CartGetResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CartAdd
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CartAddResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CartCreate
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CartCreateResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CartModify
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CartModifyResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CartClear
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CartClearResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class TransactionLookup
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class TransactionLookupResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class SellerListingSearch
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class SellerListingSearchResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class SellerListingLookup
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class SellerListingLookupResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class MultiOperation
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class MultiOperationResponse
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class TransactionShipmentPackage
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class TransactionItem
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class TransactionShipment
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class BrowseNode
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class ItemAttributesLanguage
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CartCreateRequestItem
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CartModifyRequestItem
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Class CartAddRequestItem
    End Class
    
End Namespace
