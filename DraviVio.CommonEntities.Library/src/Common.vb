' Translates values between the UI or business-layer enumerations and their GWY counterparts used
' by the offers service, and copies addresses between BLAddress and Address. Most converters come
' in opposite pairs and throw ApplicationException on a value they do not list. A few of them fall
' back instead: input types fall back to Other, service types to NotSpecified, and price
' frequencies to the enum's zero value. The pairs are not always inverses of each other, so a
' value that makes one trip may fail on the way back. The class also holds shared constants and
' the Notify callback signature.
Imports System
Imports System.Collections.Generic
Imports System.Type
Imports DraviVio.CommonEntities.Library.Enumerations

Public Class Common

#Region "Global Constants"

    Public Const m_RENNOTOR_AFFLIATE_ID As Int32 = 118700
    Public Const m_SUPPORT_CACHE As String = "SupportCache"
    Public Const m_EBASIC_SERVICEPLAN_ID As String = "5500"
    ''' <summary>
    ''' From here down, each value repeats its constant's name without the m_ prefix, so renaming a
    ''' constant does not change the string it carries.
    ''' </summary>
    Public Const m_TOTALVIEWID As String = "TOTALVIEWID"
    Public Const m_DIGITALVIEWID As String = "DIGITALVIEWID"
    Public Const m_VIEWPRICEADJUST As String = "VIEWPRICEADJUST"
    Public Const m_CHOOSEOPTIONS_PACKAGE2_SPORTSVIEW_ID As String = "CHOOSEOPTIONS_PACKAGE2_SPORTSVIEW_ID"
    Public Const m_CHOOSEOPTIONS_PACKAGE2_LATINOVIEW_ID As String = "CHOOSEOPTIONS_PACKAGE2_LATINOVIEW_ID"
    Public Const m_CHOOSEOPTIONS_PACKAGE2_MOVIEVIEW_ID As String = "CHOOSEOPTIONS_PACKAGE2_MOVIEVIEW_ID"
    Public Const m_CHOOSEOPTIONS_PACKAGE2_RENNOTORTOTALVIEW_ID As String = "CHOOSEOPTIONS_PACKAGE2_RENNOTORTOTALVIEW_ID"
    Public Const m_CHOOSEOPTIONS_PACKAGE2_RENNOTORDIGITALVIEW_ID As String = "CHOOSEOPTIONS_PACKAGE2_RENNOTORDIGITALVIEW_ID"

#End Region
#Region "Global delegate"

    ''' <summary>
    ''' Callback signature for handing over an INotification such as a Notification; nothing in this
    ''' class invokes it.
    ''' </summary>
    Public Delegate Sub Notify(ByVal message As INotification)

#End Region
#Region "Public methods"
    ''' <summary>
    ''' Maps by member name; the offers service's Video, Data and Voice are Cable, HSD and
    ''' Telephoney. Any other unlisted value, such as a cast integer, throws ApplicationException
    ''' instead of falling back to UnSpecified.
    ''' </summary>
    Public Shared Function ConvertToUICategory(ByVal c As GWYCategory) As Category
        ' UnSpecified, UNDEFINED and Other all collapse to UnSpecified, so sending the result back
        ' through ConvertToGWYCategory yields UnSpecified, not the original value.
        Select Case c
            Case GWYCategory.Cable, GWYCategory.Video
                Return Category.Cable
            Case GWYCategory.HSD, GWYCategory.Data
                Return Category.HSD
            Case GWYCategory.Telephoney, GWYCategory.Voice
                Return Category.Telephoney
            Case GWYCategory.UnSpecified, GWYCategory.UNDEFINED, GWYCategory.Other
                Return Category.UnSpecified
            Case GWYCategory.Bundle
                Return Category.Bundle
            Case Else
                Throw New ApplicationException("UnKnown Category")
        End Select
    End Function
    ''' <summary>
    ''' Only four values are handled, and they map to Cable, HSD and Telephoney, never to Video,
    ''' Data or Voice. Category.Bundle comes out of ConvertToUICategory but throws here, so a bundle
    ''' does not make the round trip.
    ''' </summary>
    Public Shared Function ConvertToGWYCategory(ByVal c As Category) As GWYCategory
        Select Case c
            Case Category.Cable
                Return GWYCategory.Cable
            Case Category.HSD
                Return GWYCategory.HSD
            Case Category.Telephoney
                Return GWYCategory.Telephoney
            Case Category.UnSpecified
                Return GWYCategory.UnSpecified
            Case Else
                Throw New ApplicationException("UnKnown Category")
        End Select
    End Function
    ''' <summary>
    ''' Five members map one to one, and the offers service's NonCustomization (the feature that
    ''' holds the choices) is an Option; an unlisted value throws rather than becoming NotSpecified.
    ''' </summary>
    Public Shared Function ConvertTOUIFeatureType(ByVal fType As GWYFeatureType) As FeatureType
        Select Case fType
            Case GWYFeatureType.NonCustomization
                Return FeatureType.Option
            Case GWYFeatureType.IsCustomization
                Return FeatureType.IsCustomization
            Case GWYFeatureType.IsIncluded
                Return FeatureType.IsIncluded
            Case GWYFeatureType.IsOptional
                Return FeatureType.IsOptional
            Case GWYFeatureType.IsPlaceholder
                Return FeatureType.IsPlaceholder
            Case GWYFeatureType.NotSpecified
                Return FeatureType.NotSpecified
            Case Else
                Throw New ApplicationException("UnKnown Feature Type")
        End Select
    End Function
    ''' <summary>
    ''' FeatureType.Option, which ConvertTOUIFeatureType produces from NonCustomization, falls to
    ''' Case Else and throws, so an Option cannot be sent back through this method.
    ''' </summary>
    Public Shared Function ConvertTOGWYFeatureType(ByVal fType As FeatureType) As GWYFeatureType
        Select Case fType
            Case FeatureType.IsCustomization
                Return GWYFeatureType.IsCustomization
            Case FeatureType.IsIncluded
                Return GWYFeatureType.IsIncluded
            Case FeatureType.IsOptional
                Return GWYFeatureType.IsOptional
            Case FeatureType.IsPlaceholder
                Return GWYFeatureType.IsPlaceholder
            Case FeatureType.NotSpecified
                Return GWYFeatureType.NotSpecified
            Case Else
                Throw New ApplicationException("UnKnown Feature Type")
        End Select
    End Function
    ''' <summary>
    ''' The four listed owner types map by name; any other value throws.
    ''' </summary>
    Public Shared Function ConvertToUIOwnerType(ByVal type As GWYOwnerType) As OwnerType
        Select Case type
            Case GWYOwnerType.Bundle
                Return OwnerType.Bundle
            Case GWYOwnerType.Feature
                Return OwnerType.Feature
            Case GWYOwnerType.Other
                Return OwnerType.Other
            Case GWYOwnerType.ServicePlan
                Return OwnerType.ServicePlan
            Case Else
                Throw New ApplicationException("UnKnown Owner Type")
        End Select
    End Function
    ''' <summary>
    ''' OwnerType.ZipCode, which ConvertToOwnerType accepts, has no case here and throws.
    ''' </summary>
    Public Shared Function ConvertToGWYOwnerType(ByVal type As OwnerType) As GWYOwnerType
        Select Case type
            Case OwnerType.Bundle
                Return GWYOwnerType.Bundle
            Case OwnerType.Feature
                Return GWYOwnerType.Feature
            Case OwnerType.Other
                Return GWYOwnerType.Other
            Case OwnerType.ServicePlan
                Return GWYOwnerType.ServicePlan
            Case Else
                Throw New ApplicationException("UnKnown Owner Type")
        End Select
    End Function
    ''' <summary>
    ''' Matches the member names produced by Enum.ToString, so the text must spell a name exactly:
    ''' "Feature" gives OwnerType.Feature, while an empty string or an unlisted name throws.
    ''' </summary>
    Public Shared Function ConvertToOwnerType(ByVal type As String) As OwnerType

        Select Case type
            Case OwnerType.Bundle.ToString
                Return OwnerType.Bundle
            Case OwnerType.Feature.ToString
                Return OwnerType.Feature
            Case OwnerType.Other.ToString
                Return OwnerType.Other
            Case OwnerType.ServicePlan.ToString
                Return OwnerType.ServicePlan
            Case OwnerType.ZipCode.ToString
                Return OwnerType.ZipCode
            Case Else
                Throw New ApplicationException("UnKnown Owner Type")
        End Select
    End Function
    ''' <summary>
    ''' Only CSG and ICOM are mapped in either direction; any other vendor throws.
    ''' </summary>
    Public Shared Function ConverToUIBillingVendorType(ByVal bv As GWYBillingVendorType) As BillingVendorType
        Select Case bv
            Case GWYBillingVendorType.CSG
                Return BillingVendorType.CSG
            Case GWYBillingVendorType.ICOM
                Return BillingVendorType.ICOM
            Case Else
                Throw New ApplicationException("Unknown Type")
        End Select
    End Function
    Public Shared Function ConverToGWYBillingVendorType(ByVal bv As BillingVendorType) As GWYBillingVendorType
        Select Case bv
            Case BillingVendorType.CSG
                Return GWYBillingVendorType.CSG
            Case BillingVendorType.ICOM
                Return GWYBillingVendorType.ICOM
            Case Else
                Throw New ApplicationException("Unknown Type")
        End Select
    End Function
    ''' <summary>
    ''' Takes a CreditCardType member name; for example, "Master" yields m_MC. Any other text,
    ''' including an empty string, throws.
    ''' </summary>
    Public Shared Function ConvertToGwyCardType(ByVal type As String) As EntityWELRAVIOServices.CreditCardEnum
        Select Case type
            Case CreditCardType.Discover.ToString
                Return EntityWELRAVIOServices.CreditCardEnum.m_Discover
            Case CreditCardType.Master.ToString
                Return EntityWELRAVIOServices.CreditCardEnum.m_MC
            Case CreditCardType.Visa.ToString
                Return EntityWELRAVIOServices.CreditCardEnum.m_Visa
            Case Else
                Throw New ApplicationException("Unknown Type")
        End Select
    End Function
    ''' <summary>
    ''' Copies all six fields onto an existing BLAddress. If either argument is Nothing, the
    ''' NullReferenceException is caught and thrown again to the caller.
    ''' </summary>
    Public Shared Sub ConvertGwyAddressToBLAddress(ByRef BLAddress As BLAddress, ByVal GwyAddress As Address)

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
    ''' Unlike the copy in the other direction, this tolerates a null input by returning Nothing.
    ''' </summary>
    Public Shared Function ConvertBLAddressToGwyAddress(ByVal address As BLAddress) As Address

        If Not address Is Nothing Then
            Dim zip4 As String
            ' An empty Zip4 is passed on as Nothing.
            zip4 = If(String.IsNullOrEmpty(address.Zip4), Nothing, address.Zip4)
            Return New Address(address.Street1, address.Street2, address.City, address.State, address.Zip, zip4)
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Converts each entry in turn, so the result has the same length and order as the input.
    ''' Passing Nothing for the list fails in the For Each.
    ''' </summary>
    Public Shared Function ConverToGWYLOB(ByVal blLOB As List(Of BLServiceType)) As List(Of ServiceType)
        Dim gwylist As New List(Of ServiceType)

        For Each type As BLServiceType In blLOB

            gwylist.Add(Common.ConverToGWYServiceType(type))
        Next
        Return gwylist
    End Function
    Public Shared Function ConverToGWYServiceType(ByVal service As BLServiceType) As ServiceType
        Dim gService As ServiceType

        ' Each of the six named service types maps to the ServiceType of the same name, and
        ' unlisted values become NotSpecified.
        Select Case service
            Case BLServiceType.Basic
                gService = ServiceType.Basic
            Case BLServiceType.Digital
                gService = ServiceType.Digital
            Case BLServiceType.DVR
                gService = ServiceType.DVR
            Case BLServiceType.HDTV
                gService = ServiceType.HDTV
            Case BLServiceType.HSD
                gService = ServiceType.HSD
            Case BLServiceType.Telephony
                gService = ServiceType.Telephony
            Case BLServiceType.None
            Case Else
                gService = ServiceType.NotSpecified
        End Select
        Return gService
    End Function
    ''' <summary>
    ''' Only Monthly and OneTime are handled. Any other input returns gFrequant unassigned, which is
    ''' the zero value of PriceFrequency, instead of throwing.
    ''' </summary>
    Public Shared Function ConvertToGWYPriceFrequency(ByVal frequency As BLPriceFrequency) As PriceFrequency
        Dim gFrequant As PriceFrequency
        Select Case frequency
            Case BLPriceFrequency.Monthly
                gFrequant = PriceFrequency.Monthly
            Case BLPriceFrequency.OneTime
                gFrequant = PriceFrequency.OneTime
        End Select
        Return gFrequant
    End Function
    ''' <summary>
    ''' Mirrors ConvertToGWYPriceFrequency: an unlisted value returns the zero value of
    ''' BLPriceFrequency.
    ''' </summary>
    Public Shared Function ConvertToUIPriceFrequency(ByVal frequency As PriceFrequency) As BLPriceFrequency
        Dim gFrequant As BLPriceFrequency
        Select Case frequency
            Case PriceFrequency.Monthly
                gFrequant = BLPriceFrequency.Monthly
            Case PriceFrequency.OneTime
                gFrequant = BLPriceFrequency.OneTime
        End Select
        Return gFrequant
    End Function
    ''' <summary>
    ''' Unlike most converters here, an unknown value falls back to Other instead of throwing, so
    ''' neither direction of this pair fails.
    ''' </summary>
    Public Shared Function ConvertToGWYInPutType(ByVal type As InputType) As GwyCustomizationInputType
        Select Case type
            Case InputType.Number
                Return GwyCustomizationInputType.Number
            Case InputType.Selection
                Return GwyCustomizationInputType.Selection
            Case InputType.Text
                Return GwyCustomizationInputType.Text
            Case Else
                Return GwyCustomizationInputType.Other
        End Select
    End Function
    Public Shared Function ConvertToUIInPutType(ByVal type As GwyCustomizationInputType) As InputType
        Select Case type
            Case GwyCustomizationInputType.Number
                Return InputType.Number
            Case GwyCustomizationInputType.Selection
                Return InputType.Selection
            Case GwyCustomizationInputType.Text
                Return InputType.Text
            Case Else
                Return InputType.Other
        End Select
    End Function
#End Region
End Class
