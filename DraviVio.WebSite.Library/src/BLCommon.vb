' Holds the shared constants, enums and static helpers that the business-logic classes use to talk
' to the gateway layer. The converters map each gateway enum to its UI or BL counterpart and back,
' and most throw ApplicationException on a value they have no case for. PopulateGWYShoppingCart
' turns a BL cart into a gateway ShoppingCart by walking bundles and service plans through
' PopulateFromServicePlan. This keeps only the selected feature groups and their selected choices.
' LogException sends an exception's message to a message queue and swallows any failure, so
' callers can log without guarding the call.
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.Enumerations
Imports DraviVio.CommonEntities.Library.EntityWELRAVIOServices

''' <summary>
''' Common 
''' encapsulates bl related properties and static methods that are shared across multiple bl's
''' </summary>
''' <remarks></remarks>

Public Class BLCommon
#Region "SessionValues"
   ''' <summary>
   ''' Key strings for values kept in session state. Code that stores and reads a value must use the
   ''' same constant, so renaming a string here changes where existing session data is found.
   ''' </summary>
   Friend Const CatalogKey As String = "Catalog"
   Friend Const FeaturesKey As String = "Features"
   Friend Const ServiceFeatureAssociationKey As String = "ServiceFeatureAssociation"
   Friend Const FTAKey As String = "FTAID"

   Friend Const LocaleKey As String = "LocaleID"

   Friend Const AvailableServicesKey As String = "AvailableServices"

   Friend Const CatalogManagerKey As String = "CatalogManager"
   Friend Const AffiliateCatalogManagerKey As String = "AffiliateCatalogManager"
   Friend Const ContentManagerKey As String = "ContentManager"
   Friend Const AccountManagerKey As String = "AccountManager"
   Friend Const OrderManagerKey As String = "OrderManager"
   Friend Const AffiliateOrderManagerKey As String = "AffiliateOrderManager"
   Friend Const SiteManagerKey As String = "SiteManager"

   Friend Const AddressKey As String = "Address"

   Friend Const CartKey As String = "CartItems"

   Friend Const CookieKey As String = "CookieID"

   ''' <summary>
   ''' Serviceability names kept as plain strings alongside the session keys.
   ''' </summary>
   Friend Const Serviceablity_Basic As String = "Basic"
   Friend Const Serviceablity_DVR As String = "DVR"
   Friend Const Serviceablity_Digital As String = "Digital"
   Friend Const Serviceablity_HDTV As String = "HDTV"
   Friend Const Serviceablity_VOD As String = "VOD"
   Friend Const Serviceablity_HSD As String = "HSD"
   Friend Const Serviceablity_Telephony As String = "Telephony"
   Friend Const Serviceablity_Data As String = "Data"
   Friend Const Serviceablity_Video As String = "Video"
   Friend Const Serviceablity_Voice As String = "Voice"

#End Region
#Region "Properties"
   Friend Const AssemblyName As String = "Rennotor.Website.BL.Services"

    ''' <summary>
    ''' Names of configuration entries for mail settings, not the addresses or server names
    ''' themselves.
    ''' </summary>
    Friend Const PAYMENT_EMAIL_SENDER As String = "PAYMENT_EMAIL_SENDER"
    Friend Const RENNOTOR_EMAIL_RECEIVER As String = "RENNOTOR_EMAIL_RECEIVER"
    Friend Const ORDER_EMAIL_SENDER As String = "ORDER_EMAIL_SENDER"
   Friend Const EXCEPTION_MAIL_RECEIVER As String = "EXCEPTION_MAIL_RECEIVER"
   Friend Const EXCEPTION_EMAIL_SENDER As String = "EXCEPTION_EMAIL_SENDER"
   Friend Const SMTP_SERVER As String = "SMTP_SERVER"

#End Region

#Region "Nested Objects"

   ''' <summary>
   ''' Statement codes numbered 1 to 6, with All as the highest value.
   ''' </summary>
   Public Enum StatementCode
      Telephone = 1
      Video_Data = 2
      Data = 3
      Misc1 = 4
      Misc = 5
      All = 6
   End Enum
   ''' <summary>
   ''' Receiver options whose numeric values are not in declaration order, so code must compare
   ''' members by name rather than rely on their position. GetKey reverse-looks these values up in a
   ''' name-to-value dictionary.
   ''' </summary>
   Public Enum Receivers
      TV_NUMBERS = 10
      TV_1 = 11
      TV_2 = 12
      TV_3 = 13
      TV_4 = 14
      NO_RECEIVER = 19
      INCLUDED = 1
      DVR_1 = 2
      DVR_MULTI = 3
      HD = 4
      HD_1 = 5
      HD_MULTI = 6
      RECEIVER = 7
      EQUIP_2 = 8
      HD_EQUIP_2 = 9
      HDTV_SERVICE = 15
      DVR_SERVICE = 16
      HDTV_OR_DVR_SERVICE = 17
      HDTV_TIER = 18
   End Enum

#End Region
#Region "Conversions"
   ''' <summary>
   ''' Maps each of the four gateway categories to the UI category of the same name. Any other value
   ''' throws rather than falling back to a default.
   ''' </summary>
   Public Shared Function ConvertToUICategory(ByVal c As GWYCategory) As Category
      Select Case c
         Case GWYCategory.Telephony
            Return Category.Telephony
         Case GWYCategory.Data
            Return Category.Data
         Case GWYCategory.Video
            Return Category.Video
         Case GWYCategory.Voice
            Return Category.Voice
         Case Else
            Throw New ApplicationException("UnKnown Category")
      End Select
   End Function
   Public Shared Function ConvertToGWYCategory(ByVal c As Category) As GWYCategory
      Select Case c
         Case Category.Telephony
            Return GWYCategory.Telephony
         Case Category.Data
            Return GWYCategory.Data
         Case Category.Video
            Return GWYCategory.Video
         Case Category.Voice
            Return GWYCategory.Voice
         Case Else
            Throw New ApplicationException("UnKnown Category")
      End Select
   End Function
   Public Shared Function ConvertTOUIFeatureType(ByVal fType As GWYFeatureType) As FeatureType
      Select Case fType
         Case GWYFeatureType.Package
            Return FeatureType.Package
         Case GWYFeatureType.Equipment
            Return FeatureType.Equipment
         Case GWYFeatureType.RateCard
            Return FeatureType.RateCard
         Case GWYFeatureType.Promotion
            Return FeatureType.Promotion
         Case GWYFeatureType.ItemGroup
            Return FeatureType.ItemGroup
         Case Else
            Throw New ApplicationException("UnKnown Feature Type")
      End Select
   End Function
   Public Shared Function ConvertTOGWYFeatureType(ByVal fType As FeatureType) As GWYFeatureType
      Select Case fType
         Case FeatureType.Package
            Return GWYFeatureType.Package
         Case FeatureType.Equipment
            Return GWYFeatureType.Equipment
         Case FeatureType.RateCard
            Return GWYFeatureType.RateCard
         Case FeatureType.Promotion
            Return GWYFeatureType.Promotion
         Case FeatureType.ItemGroup
            Return GWYFeatureType.ItemGroup
         Case Else
            Throw New ApplicationException("UnKnown Feature Type")
      End Select
   End Function
   ''' <summary>
   ''' Covers four owner types. Any other gateway value, including ones ConvertToGWYOwnerType can
   ''' produce, reaches Case Else and throws.
   ''' </summary>
   Public Shared Function ConvertToUIOwnerType(ByVal type As GWYOwnerType) As OwnerType
      Select Case type
         Case GWYOwnerType.Rennotor
            Return OwnerType.Rennotor
         Case GWYOwnerType.Subscriber
            Return OwnerType.Subscriber
         Case GWYOwnerType.Shopper
            Return OwnerType.Shopper
         Case GWYOwnerType.Affiliate
            Return OwnerType.Affiliate
         Case Else
            Throw New ApplicationException("UnKnown Owner Type")
      End Select
   End Function
   Public Shared Function ConvertToGWYOwnerType(ByVal type As OwnerType) As GWYOwnerType
      Select Case type
         Case OwnerType.Rennotor
            Return GWYOwnerType.Rennotor
         Case OwnerType.Subscriber
            Return GWYOwnerType.Subscriber
         Case OwnerType.Shopper
            Return GWYOwnerType.Shopper
         Case OwnerType.Affiliate
            Return GWYOwnerType.Affiliate
         Case OwnerType.Store
            Return GWYOwnerType.Store
         Case Else
            Throw New ApplicationException("UnKnown Owner Type")
      End Select
   End Function
   ''' <summary>
   ''' Matches the string against the enum member names, so "Shopper" returns OwnerType.Shopper. Any
   ''' string that is not exactly one of the six listed names, including Nothing or an empty string,
   ''' throws.
   ''' </summary>
   Public Shared Function ConvertToOwnerType(ByVal type As String) As OwnerType
      Select Case type
         Case OwnerType.Rennotor.ToString
            Return OwnerType.Rennotor
         Case OwnerType.Subscriber.ToString
            Return OwnerType.Subscriber
         Case OwnerType.Shopper.ToString
            Return OwnerType.Shopper
         Case OwnerType.Affiliate.ToString
            Return OwnerType.Affiliate
         Case OwnerType.Agent.ToString
            Return OwnerType.Agent
         Case OwnerType.BusinessLogic.ToString
            Return OwnerType.BusinessLogic
         Case Else
            Throw New ApplicationException("UnKnown Owner Type")
      End Select
   End Function
   Public Shared Function ConverToUIBillingVendorType(ByVal bv As GWYBillingVendorType) As BillingVendorType
      Select Case bv
         Case GWYBillingVendorType.CBSS
            Return BillingVendorType.CBSS
         Case GWYBillingVendorType.Kenan
            Return BillingVendorType.Kenan
         Case Else
            Throw New ApplicationException("Unknown Type")
      End Select
   End Function
   Public Shared Function ConverToGWYBillingVendorType(ByVal bv As BillingVendorType) As GWYBillingVendorType
      Select Case bv
         Case BillingVendorType.CBSS
            Return GWYBillingVendorType.CBSS
         Case BillingVendorType.Kenan
            Return GWYBillingVendorType.Kenan
         Case Else
            Throw New ApplicationException("Unknown Type")
      End Select
   End Function
   ''' <summary>
   ''' The incoming string must equal the member name of a CreditCardType value such as DC, MC or
   ''' VS. Each name maps to a specific gateway card constant, and anything else throws.
   ''' </summary>
   Public Shared Function ConvertToGwyCardType(ByVal type As String) As CreditCardEnum
      Select Case type
         Case Enumerations.CreditCardType.DC.ToString
            Return CreditCardEnum.m_Diners
         Case Enumerations.CreditCardType.MC.ToString
            Return CreditCardEnum.m_MC
         Case Enumerations.CreditCardType.VS.ToString
            Return CreditCardEnum.m_Visa
         Case Else
            Throw New ApplicationException("Unknown Type")
      End Select
   End Function
   ''' <summary>
   ''' Copies the six address fields onto an existing BL address passed ByRef, so the caller must
   ''' supply a non-null instance. A null gateway address raises an exception, which is rethrown to
   ''' the caller.
   ''' </summary>
   Public Shared Sub ConvertGwyAddressToBLAddress(ByRef BLAddress As BLAddress, ByVal GwyAddress As CommonEntities.Library.Address)
      Try
         BLAddress.Street1 = GwyAddress.Street1
         BLAddress.Street2 = GwyAddress.Street2
         BLAddress.State = GwyAddress.State
         BLAddress.City = GwyAddress.City
         BLAddress.Zip = GwyAddress.Zip
         BLAddress.Zip4 = GwyAddress.Zip4
      Catch ex As Exception
         Throw ex
      End Try
   End Sub
   ''' <summary>
   ''' Returns Nothing for a null input instead of throwing. The constructor takes city before
   ''' state, which is a different order from the BL property layout.
   ''' </summary>
   Public Shared Function ConvertBLAddressToGwyAddress(ByVal address As BLAddress) As Address
      Dim gwyadd As Address
      If (Not address Is Nothing) Then
         ' An empty Zip4 is normalized to Nothing, so the gateway address never carries an
         ' empty-string extension.
         gwyadd = New Address(address.Street1, address.Street2, address.City, address.State, address.Zip, If(String.IsNullOrEmpty(address.Zip4), Nothing, address.Zip4))
         Return gwyadd
      Else
         Return Nothing
      End If
   End Function
   ''' <summary>
   ''' Builds a new list in the same order as the input, so three BL service types give three
   ''' gateway service types. An empty input gives an empty list.
   ''' </summary>
   Public Shared Function ConverToGWYLOB(ByVal blLOB As List(Of BLServiceType)) As List(Of ServiceType)
      Dim lob As List(Of ServiceType) = New List(Of ServiceType)
      For Each serv As BLServiceType In blLOB
         lob.Add(ConverToGWYServiceType(serv))
      Next
      Return lob
   End Function
   ''' <summary>
   ''' Unlike the other converters, an unmatched value does not throw. It becomes
   ''' ServiceType.UnKnown, so callers must handle UnKnown in the result.
   ''' </summary>
   Public Shared Function ConverToGWYServiceType(ByVal service As BLServiceType) As ServiceType
      Dim type As ServiceType
      Select Case service
         Case BLServiceType.Data
            type = ServiceType.Data
         Case BLServiceType.DVR
            type = ServiceType.DVR
         Case BLServiceType.Telephony
            type = ServiceType.Telephony
         Case BLServiceType.HSD
            type = ServiceType.HSD
         Case BLServiceType.HDTV
            type = ServiceType.HDTV
         Case BLServiceType.VOD
            type = ServiceType.VOD
         Case BLServiceType.Digital
            type = ServiceType.Digital
         Case Else
            type = ServiceType.UnKnown
      End Select
      Return type

   End Function
#End Region
   ''' <summary>
   ''' Builds the gateway cart as a dictionary keyed by item ID. Two top-level items with the same
   ''' ID make Dictionary.Add throw ArgumentException, and the same applies to sub-items within a
   ''' bundle.
   ''' </summary>
   Friend Shared Function PopulateGWYShoppingCart(ByVal blSC As CommonEntities.Library.ICart) As CommonEntities.Library.ShoppingCart
      Dim gwyItem As Items
      Dim gwyCart As Dictionary(Of String, Items) = New Dictionary(Of String, Items)

      For Each Item As ICartItem In blSC.CartItems.Values
         ' A bundle becomes a Bundle item whose sub-items are its child service plans, each
         ' converted the same way as a stand-alone plan.
         If Item.Type = Enumerations.ItemType.Bundle Then
            gwyItem = New Items(Item.ID, Item.Description, Enumerations.GwyItemType.Bundle, 0, Nothing, Nothing, "BL")
            Dim subItem As Items
            For Each SP As BLServicePlan In Item.Children.Values
               subItem = PopulateFromServicePlan(SP)
               gwyItem.SubItems.Add(subItem.ID, subItem)
            Next
            gwyCart.Add(gwyItem.ID, gwyItem)
         Else
            Dim subItem As Items = PopulateFromServicePlan(Item)
            gwyCart.Add(subItem.ID, subItem)
         End If

      Next

      Return New ShoppingCart(gwyCart)
   End Function
   ''' <summary>
   ''' Only features that both have children and are selected become ItemGroup sub-items. A selected
   ''' feature with no children is dropped. For example, a plan with features A (selected, choices x
   ''' selected and y not) and B (selected, no children) yields one group A containing only x.
   ''' </summary>
   Private Shared Function PopulateFromServicePlan(ByVal sp As BLServicePlan) As CommonEntities.Library.Items
      Dim gwyItem As Items = New Items(sp.ID, sp.Description, Enumerations.GwyItemType.ServicePlan, 0, Nothing, Nothing, "BL")
      Dim featureItem, choiceItem As Items
      For Each f As BLFeature In sp.Features.Values
         ' A selected group whose choices are all unselected is still added, but with no
         ' sub-items.
         If (f.Children.Count > 0 AndAlso f.ISSelected) Then
            featureItem = New Items(f.ID, f.Description, Enumerations.GwyItemType.ItemGroup, 0, Nothing, Nothing, "BL")
            For Each c As BLFeature In f.Children.Values
               If c.ISSelected Then
                  choiceItem = New Items(c.ID, c.Description, Enumerations.GwyItemType.Item, 0, Nothing, Nothing, "BL")
                  featureItem.SubItems.Add(choiceItem.ID, choiceItem)
               End If
            Next
            gwyItem.SubItems.Add(featureItem.ID, featureItem)
         End If
      Next
      Return gwyItem
   End Function
   ''' <summary>
   ''' Performs a linear reverse lookup over the dictionary. It returns the first key, in
   ''' enumeration order, whose value equals the given receiver. For example, {"HD"→HD, "TV1"→TV_1}
   ''' with TV_1 returns "TV1". When no entry matches, it returns String.Empty rather than Nothing
   ''' or an exception.
   ''' </summary>
   Friend Shared Function GetKey(ByVal value As Receivers, ByVal dict As Dictionary(Of String, Receivers)) As String
      For Each key As String In dict.Keys
         If dict.Item(key) = value Then
            Return key
         End If
      Next
      Return String.Empty
   End Function
   ''' <summary>
   ''' Builds the queue name by appending the application-state value "ErrorQueueLocation" to the
   ''' machine name, then queues only the exception message. It needs a current HttpContext, and any
   ''' failure, including a missing context, is caught and ignored.
   ''' </summary>
   Friend Shared Sub LogException(ByVal ex As Exception, Optional ByVal severity As Enumerations.ExceptionSeverity = Enumerations.ExceptionSeverity.Medium)
      Try
         Dim queueName As String = Environment.MachineName & CStr(Web.HttpContext.Current.Application("ErrorQueueLocation"))
         Dim obj As New MessageQComponent
         obj.AddAMessage(queueName, ex.Message)
      Catch logEx As Exception

      End Try
   End Sub
   ''' <summary>
   ''' Inserts one row with the message, stack trace, numeric severity and current time as text into
   ''' the log table. It uses the named connection string through Enterprise Library, and the values
   ''' are bound as parameters.
   ''' </summary>
   Private Shared Sub LogDatabase(ByVal ex As Exception, ByVal severity As Enumerations.ExceptionSeverity)
      Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
      Dim sql As String
      Dim cmd As System.Data.Common.DbCommand

      Try
         db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase("Rennotor.Website.WS.CommerceEngineConnectionString")
         sql = "INSERT INTO SESSIONSTATE.Log VALUES(@Message,@StackTrace,@Severity,@LogDate)"
         cmd = db.GetSqlStringCommand(sql)
         ' A null Message or StackTrace is stored as an empty string, so the insert does not pass
         ' a null for these columns.
         db.AddInParameter(cmd, "@Message", DbType.String, If(ex.Message, String.Empty))
         db.AddInParameter(cmd, "@StackTrace", DbType.String, If(ex.StackTrace, String.Empty))
         db.AddInParameter(cmd, "@Severity", DbType.Int32, CInt(severity))
         db.AddInParameter(cmd, "@LogDate", DbType.String, Now.ToString)
         Dim i = db.ExecuteNonQuery(cmd)
      Catch ex1 As Exception
         Throw ex1
      Finally
         ' The command stays Nothing if database creation or command building throws first, so the
         ' Dispose call checks for Nothing before disposing.
         If Not cmd Is Nothing Then cmd.Dispose()
      End Try
   End Sub
End Class
