Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSG2B
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="G2BV41Soap", [Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Partial Public Class G2BV41
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings and is assigned once here, so an
            ' instance built before the setting changes keeps calling the old address; Url can
            ' still be overwritten on an instance before a call.
            Me.Url = Global.RalmeTec.My.MySettings.Default.RalmeTec_WSG2B_G2BV41
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.go2broadband.com/V4.1/QueryOffers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function QueryOffers(<System.Xml.Serialization.XmlElementAttribute("QueryOffers", [Namespace]:="http://www.go2broadband.com/V4.1")> ByVal QueryOffers1 As QueryOffers) As <System.Xml.Serialization.XmlElementAttribute("QueryOffersResponse", [Namespace]:="http://www.go2broadband.com/V4.1")> QueryOffersResponse
            ' Invoke looks up this method's SOAP attributes by the name passed, so the string must
            ' match the method name exactly. With Bare parameter style the single argument becomes
            ' the body element itself rather than being wrapped in an operation element. A SOAP
            ' fault from the server surfaces as a SoapException instead of a return value.
            Dim results() As Object = Me.Invoke("QueryOffers", New Object() {QueryOffers1})
            ' The results array holds the deserialized return value first, followed by any ByRef
            ' parameters; there are none here, so index 0 is the whole response.
            Return CType(results(0),QueryOffersResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.go2broadband.com/V4.1/QueryOffersResubmit", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function QueryOffersResubmit(<System.Xml.Serialization.XmlElementAttribute("QueryOffersResubmit", [Namespace]:="http://www.go2broadband.com/V4.1")> ByVal QueryOffersResubmit1 As QueryOffersResubmit) As <System.Xml.Serialization.XmlElementAttribute("QueryOffersResubmitResponse", [Namespace]:="http://www.go2broadband.com/V4.1")> QueryOffersResubmitResponse
            ' Same request/response shape as QueryOffers. Only the element names, the SOAPAction
            ' taken from the attribute and the Invoke name differ, so an operation added by
            ' copying this block must change all of them together.
            Dim results() As Object = Me.Invoke("QueryOffersResubmit", New Object() {QueryOffersResubmit1})
            Return CType(results(0),QueryOffersResubmitResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.go2broadband.com/V4.1/Authenticate", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function Authenticate(<System.Xml.Serialization.XmlElementAttribute("Authenticate", [Namespace]:="http://www.go2broadband.com/V4.1")> ByVal Authenticate1 As Authenticate) As <System.Xml.Serialization.XmlElementAttribute("AuthenticateResponse", [Namespace]:="http://www.go2broadband.com/V4.1")> AuthenticateResponse
            ' This class keeps no part of the response, so any link between this call and the
            ' ordering calls has to travel in the request objects themselves.
            Dim results() As Object = Me.Invoke("Authenticate", New Object() {Authenticate1})
            Return CType(results(0),AuthenticateResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.go2broadband.com/V4.1/SubmitOrder", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SubmitOrder(<System.Xml.Serialization.XmlElementAttribute("SubmitOrder", [Namespace]:="http://www.go2broadband.com/V4.1")> ByVal SubmitOrder1 As SubmitOrder) As <System.Xml.Serialization.XmlElementAttribute("SubmitOrderResponse", [Namespace]:="http://www.go2broadband.com/V4.1")> SubmitOrderResponse
            ' Like every operation here this call is synchronous and blocks the calling thread
            ' until the response arrives or the protocol's Timeout elapses.
            Dim results() As Object = Me.Invoke("SubmitOrder", New Object() {SubmitOrder1})
            Return CType(results(0),SubmitOrderResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.go2broadband.com/V4.1/CancelOrder", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelOrder(<System.Xml.Serialization.XmlElementAttribute("CancelOrder", [Namespace]:="http://www.go2broadband.com/V4.1")> ByVal CancelOrder1 As CancelOrder) As <System.Xml.Serialization.XmlElementAttribute("CancelOrderResponse", [Namespace]:="http://www.go2broadband.com/V4.1")> CancelOrderResponse
            ' Calling this twice with the same request simply sends it twice; the proxy does no
            ' deduplication, so whatever the service does with a repeated cancellation comes back
            ' as its response or fault.
            Dim results() As Object = Me.Invoke("CancelOrder", New Object() {CancelOrder1})
            Return CType(results(0),CancelOrderResponse)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.go2broadband.com/V4.1/ScheduleInstall", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ScheduleInstall(<System.Xml.Serialization.XmlElementAttribute("ScheduleInstall", [Namespace]:="http://www.go2broadband.com/V4.1")> ByVal ScheduleInstall1 As ScheduleInstall) As <System.Xml.Serialization.XmlElementAttribute("ScheduleInstallResponse", [Namespace]:="http://www.go2broadband.com/V4.1")> ScheduleInstallResponse
            ' A transport failure such as an unreachable endpoint throws a WebException from
            ' Invoke rather than returning a response object.
            Dim results() As Object = Me.Invoke("ScheduleInstall", New Object() {ScheduleInstall1})
            Return CType(results(0),ScheduleInstallResponse)
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class QueryOffers
        
        ''' <summary>
        ''' Private backing fields are not serialized. XmlSerializer works through the public
        ''' properties and writes the element-valued ones in the order they are declared, so moving
        ''' a property changes the element sequence sent to the service.
        ''' </summary>
        Private requestingAffiliateField As AffiliateType
        
        Private originatingAffiliateField As AffiliateType
        
        Private addressField As UnparsedUSAddressType
        
        ''' <summary>
        ''' Serialized as zero or more sibling Request elements with no wrapper, because the array
        ''' property carries XmlElementAttribute; Nothing and an empty array both emit none.
        ''' Example: a two-entry array gives two Request elements in array order.
        ''' </summary>
        Private requestField() As CableServiceEnum
        
        ''' <summary>
        ''' Flattened the same way as Request, into one Subscriber element per array entry.
        ''' </summary>
        Private subscriberField() As AllServiceEnum
        
        Private newCustomerField As NewCustomerType
        
        ''' <summary>
        ''' An enum attribute with no matching Specified property is always written, so leaving this
        ''' unset sends the enum's zero value rather than omitting PrivacyNotice.
        ''' </summary>
        Private privacyNoticeField As PrivacyNoticeEnum
        
        ''' <summary>
        ''' String attributes are omitted when Nothing, but an empty string is written as an empty
        ''' attribute, so the two are not interchangeable on the wire.
        ''' </summary>
        Private languageField As String
        
        Private numberToPortField As String
        
        Private promotionCodeField As String
        
        '''<remarks/>
        Public Property RequestingAffiliate() As AffiliateType
            Get
                Return Me.requestingAffiliateField
            End Get
            Set
                Me.requestingAffiliateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OriginatingAffiliate() As AffiliateType
            Get
                Return Me.originatingAffiliateField
            End Get
            Set
                Me.originatingAffiliateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Address() As UnparsedUSAddressType
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Request")>  _
        Public Property Request() As CableServiceEnum()
            Get
                Return Me.requestField
            End Get
            Set
                Me.requestField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Subscriber")>  _
        Public Property Subscriber() As AllServiceEnum()
            Get
                Return Me.subscriberField
            End Get
            Set
                Me.subscriberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewCustomer() As NewCustomerType
            Get
                Return Me.newCustomerField
            End Get
            Set
                Me.newCustomerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property PrivacyNotice() As PrivacyNoticeEnum
            Get
                Return Me.privacyNoticeField
            End Get
            Set
                Me.privacyNoticeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Language() As String
            Get
                Return Me.languageField
            End Get
            Set
                Me.languageField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property NumberToPort() As String
            Get
                Return Me.numberToPortField
            End Get
            Set
                Me.numberToPortField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property PromotionCode() As String
            Get
                Return Me.promotionCodeField
            End Get
            Set
                Me.promotionCodeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class AffiliateType
        
        ''' <summary>
        ''' Integer attributes have no absent state here and are written on every send, so an
        ''' AffiliateID that was never set goes out as 0.
        ''' </summary>
        Private affiliateIDField As Integer
        
        ''' <summary>
        ''' The serializer formats decimal attributes culture-independently, so a fractional value
        ''' is sent with a period whatever the thread culture; an unset value is still written, as
        ''' 0.
        ''' </summary>
        Private wELRAVIOVersionField As Decimal
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AffiliateID() As Integer
            Get
                Return Me.affiliateIDField
            End Get
            Set
                Me.affiliateIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property WELRAVIOVersion() As Decimal
            Get
                Return Me.wELRAVIOVersionField
            End Get
            Set
                Me.wELRAVIOVersionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class AuthFieldInputType
        
        Private authFieldIDField As String
        
        ''' <summary>
        ''' XmlText puts Value in the element's text and AuthFieldID in an attribute: AuthFieldID
        ''' "PIN" with Value "1234" yields an element carrying AuthFieldID="PIN" whose content is
        ''' 1234. A null Value gives an empty element.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AuthFieldID() As String
            Get
                Return Me.authFieldIDField
            End Get
            Set
                Me.authFieldIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class InstallWindowConfirmationType
        
        ''' <summary>
        ''' Every member of this type is an optional string attribute; an attribute missing from a
        ''' received element leaves its property Nothing after deserialization, so readers must
        ''' check each one.
        ''' </summary>
        Private offerIDField As String
        
        Private installConfirmationIDField As String
        
        Private installWindowIDField As String
        
        Private followUpMessageField As String
        
        Private serviceLineIDField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property OfferID() As String
            Get
                Return Me.offerIDField
            End Get
            Set
                Me.offerIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property InstallConfirmationID() As String
            Get
                Return Me.installConfirmationIDField
            End Get
            Set
                Me.installConfirmationIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property InstallWindowID() As String
            Get
                Return Me.installWindowIDField
            End Get
            Set
                Me.installWindowIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property FollowUpMessage() As String
            Get
                Return Me.followUpMessageField
            End Get
            Set
                Me.followUpMessageField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property ServiceLineID() As String
            Get
                Return Me.serviceLineIDField
            End Get
            Set
                Me.serviceLineIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class OfferOrderInstallType
        
        ''' <summary>
        ''' Items and ItemsElementName are parallel arrays. Entry i of ItemsElementName decides
        ''' whether Items(i) is written as an InstallRequest or an InstallWindowID element, so both
        ''' must be set together, with the same length and in the same order.
        ''' </summary>
        Private itemsField() As String
        
        ''' <summary>
        ''' XmlIgnore keeps this array out of the XML itself. On reading, the serializer fills it
        ''' alongside Items with the name of each element it met, which is how a caller tells a
        ''' window ID from an install request.
        ''' </summary>
        Private itemsElementNameField() As ItemsChoiceType
        
        Private offerIDField As String
        
        Private orderConfirmationIDField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("InstallRequest", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("InstallWindowID", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")>  _
        Public Property Items() As String()
            Get
                Return Me.itemsField
            End Get
            Set
                ' Example: Items {"W2"} with ItemsElementName {InstallWindowID} serializes to one
                ' InstallWindowID element containing W2. Switching the choice to InstallRequest
                ' sends the same text under the other element name.
                Me.itemsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ItemsElementName"),  _
         System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemsElementName() As ItemsChoiceType()
            Get
                Return Me.itemsElementNameField
            End Get
            Set
                Me.itemsElementNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property OfferID() As String
            Get
                ' Nothing here checks OfferID or OrderConfirmationID against each other or against
                ' Items; they are copied to attributes as given.
                Return Me.offerIDField
            End Get
            Set
                Me.offerIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property OrderConfirmationID() As String
            Get
                Return Me.orderConfirmationIDField
            End Get
            Set
                Me.orderConfirmationIDField = value
            End Set
        End Property
    End Class
End Namespace
