' Defines the fixed choice lists that request and list types use for option fields, each tagged so
' XmlSerializer writes it in the service's schema namespace. No member has an XmlEnumAttribute, so
' the serializer sends each member's name as the element text. Renaming a member therefore changes
' what goes on the wire, while the numbers matter only inside .NET code.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.amazon.webservices
    
    ''' <summary>
    ''' Every enum here carries the same namespace string, so keep any added enum's attribute
    ''' identical to it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Enum SellerListingLookupRequestIdType
        
        Exchange = 0
        
        Listing = 1
    End Enum
    
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Enum SellerListingSearchRequestShipOption
        
        ShipTo = 0
        
        ShipFrom = 1
    End Enum
    
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Enum SellerListingSearchRequestOfferStatus
        
        Open = 0
        
        Closed = 1
    End Enum
    
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Enum ListSearchRequestListType
        
        WishList = 0
        
        WeddingRegistry = 1
        
        BabyRegistry = 2
    End Enum
    
    ''' <summary>
    ''' These names also appear in ListSearchRequestListType and ListListType, but with different
    ''' numbers. For example, casting the integer 1 from this enum into ListListType gives
    ''' WeddingRegistry, not Listmania, so convert between these enums by name.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Enum ListLookupRequestListType
        
        WishList = 0
        
        Listmania = 1
    End Enum
    
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Enum ItemLookupRequestIdType
        
        ASIN = 0
        
        UPC = 1
        
        SKU = 2
        
        EAN = 3
    End Enum
    
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Enum HelpRequestHelpType
        
        Operation = 0
        
        ResponseGroup = 1
    End Enum
    
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Enum ListListType
        
        WishList = 0
        
        WeddingRegistry = 1
        
        BabyRegistry = 2
        
        Listmania = 3
    End Enum
    
    ''' <summary>
    ''' Intersection is 0, so a field of this type that was never set reads as Intersection.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Enum SimilarityLookupRequestSimilarityType
        
        Intersection = 0
        
        Random = 1
    End Enum
    
End Namespace
