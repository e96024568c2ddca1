' Enumerations that XmlSerializer maps to the Amazon web service's XML namespace given on each
' attribute. Each member's name is its XML value, except where XmlEnumAttribute supplies a
' different one.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.amazon.webservices
    
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Enum Condition
        
        All
        
        ''' <summary>
        ''' The brackets let the keyword New serve as a member name. It still serializes as "New".
        ''' </summary>
        [New]
        
        Used
        
        Collectible
        
        Refurbished
    End Enum
    
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Enum AudienceRating
        
        G
        
        PG
        
        ''' <summary>
        ''' Identifiers cannot contain a hyphen, so PG13 and NC17 carry their XML spellings, "PG-13"
        ''' and "NC-17", in attributes.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("PG-13")>  _
        PG13
        
        R
        
        <System.Xml.Serialization.XmlEnumAttribute("NC-17")>  _
        NC17
        
        NR
        
        Unrated
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Enum DeliveryMethod
        
        Ship
        
        ISPU
    End Enum
    
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2005-01-19")>  _
    Public Enum CartModifyRequestItemAction
        
        MoveToCart
        
        SaveForLater
    End Enum
    
End Namespace
