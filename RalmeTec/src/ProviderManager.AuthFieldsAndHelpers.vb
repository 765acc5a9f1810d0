' Converts authentication-field definitions and disk-space values from the WSG2B service types
' into the EntityWELRAVIOServices library types, and builds outbound WSG2B addresses from the
' library Address. ConvertCustAuth walks the existing-customer and new-customer definition arrays.
' It hands each standard entry to ConvertStandardAuthField and each custom entry to
' ConvertCustomAuthField. GetCategory turns a service description into a GWYCategory. AddToBundle
' records a bundled offer's service line IDs in a dictionary the caller owns. GetCategory and
' BuildAddress rethrow any error as a new Exception whose message starts with the method name.
Imports EntityWELRAVIOServices = DraviVio.CommonEntities.Library.EntityWELRAVIOServices
Partial Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.IRalmeTec


#Region "Helper Methods"
    ''' <summary>
    ''' Each output list stays Nothing when its input array is Nothing; otherwise it holds one
    ''' AuthFieldDefinitionType per input element, in input order. For example, two
    ''' existing-customer entries, the second with no standard fields, give two definitions, and the
    ''' second has an empty StandardAuth list rather than Nothing.
    ''' </summary>
    Private Function ConvertCustAuth(ByVal pobjWELRAVIO As WSG2B.CustomerAuthFieldDefinitionType) As EntityWELRAVIOServices.CustomerAuthFieldDefinitionType

        Dim lobjCustAuthF As New EntityWELRAVIOServices.CustomerAuthFieldDefinitionType()
        Dim lobjTempAuth As EntityWELRAVIOServices.AuthFieldDefinitionType = Nothing
        Dim lobjTempAuthChild As EntityWELRAVIOServices.AuthFieldType = Nothing

        If pobjWELRAVIO.ExistingCustomer IsNot Nothing Then
            lobjCustAuthF.ExistingCustomer = New List(Of EntityWELRAVIOServices.AuthFieldDefinitionType)
            Dim lobjStd As EntityWELRAVIOServices.StandardAuthFieldEnum
            Dim i As Integer
            For i = 0 To pobjWELRAVIO.ExistingCustomer.Length - 1
                lobjTempAuth = New EntityWELRAVIOServices.AuthFieldDefinitionType()
                lobjTempAuth.StandardAuth = New List(Of EntityWELRAVIOServices.StandardAuthFieldEnum)
                If pobjWELRAVIO.ExistingCustomer(i).StandardAuthField IsNot Nothing Then
                    Dim j As Integer
                    For j = 0 To pobjWELRAVIO.ExistingCustomer(i).StandardAuthField.Length - 1
                        lobjStd = ConvertStandardAuthField(pobjWELRAVIO.ExistingCustomer(i).StandardAuthField(j))
                        lobjTempAuth.StandardAuth.Add(lobjStd)
                    Next
                End If
                ' CustomAuth is created only when the input has custom fields, so an
                ' existing-customer definition without them keeps CustomAuth as Nothing. The
                ' new-customer loop below always creates it, so readers of the result must handle
                ' both shapes.
                If pobjWELRAVIO.ExistingCustomer(i).CustomAuthField IsNot Nothing Then
                    lobjTempAuth.CustomAuth = New List(Of EntityWELRAVIOServices.AuthFieldType)
                    Dim j As Integer
                    For j = 0 To pobjWELRAVIO.ExistingCustomer(i).CustomAuthField.Length - 1
                        lobjTempAuthChild = ConvertCustomAuthField(pobjWELRAVIO.ExistingCustomer(i).CustomAuthField(j))
                        lobjTempAuth.CustomAuth.Add(lobjTempAuthChild)
                    Next
                End If
                lobjCustAuthF.ExistingCustomer.Add(lobjTempAuth)
            Next
        End If

        If pobjWELRAVIO.NewCustomer IsNot Nothing Then
            lobjCustAuthF.NewCustomer = New List(Of EntityWELRAVIOServices.AuthFieldDefinitionType)
            Dim lobjStd As EntityWELRAVIOServices.StandardAuthFieldEnum
            Dim i As Integer
            For i = 0 To pobjWELRAVIO.NewCustomer.Length - 1
                lobjTempAuth = New EntityWELRAVIOServices.AuthFieldDefinitionType()
                lobjTempAuth.StandardAuth = New List(Of EntityWELRAVIOServices.StandardAuthFieldEnum)
                If pobjWELRAVIO.NewCustomer(i).StandardAuthField IsNot Nothing Then
                    Dim j As Integer
                    For j = 0 To pobjWELRAVIO.NewCustomer(i).StandardAuthField.Length - 1
                        lobjStd = ConvertStandardAuthField(pobjWELRAVIO.NewCustomer(i).StandardAuthField(j))
                        lobjTempAuth.StandardAuth.Add(lobjStd)
                    Next
                End If
                ' Unlike the existing-customer branch, a new-customer definition always gets a
                ' CustomAuth list, left empty when the input has no custom fields.
                lobjTempAuth.CustomAuth = New List(Of EntityWELRAVIOServices.AuthFieldType)
                If pobjWELRAVIO.NewCustomer(i).CustomAuthField IsNot Nothing Then
                    Dim j As Integer
                    For j = 0 To pobjWELRAVIO.NewCustomer(i).CustomAuthField.Length - 1
                        lobjTempAuthChild = ConvertCustomAuthField(pobjWELRAVIO.NewCustomer(i).CustomAuthField(j))
                        lobjTempAuth.CustomAuth.Add(lobjTempAuthChild)
                    Next
                End If
                lobjCustAuthF.NewCustomer.Add(lobjTempAuth)
            Next
        End If

        Return lobjCustAuthF
    End Function
    ''' <summary>
    ''' Strings are copied only when they are not Nothing, so the target keeps its own default
    ''' otherwise. Boolean, MaxLen and Private are copied as they stand. Members of pobjAuth are
    ''' read directly, so it must not be Nothing.
    ''' </summary>
    Private Function ConvertCustomAuthField(ByVal pobjAuth As WSG2B.AuthFieldType) As EntityWELRAVIOServices.AuthFieldType

        Dim lobjAuth As New EntityWELRAVIOServices.AuthFieldType()

        If pobjAuth.AuthFieldID IsNot Nothing Then lobjAuth.authFieldID = pobjAuth.AuthFieldID

        lobjAuth.booleanField = pobjAuth.Boolean
        If pobjAuth.Description IsNot Nothing Then lobjAuth.description = pobjAuth.Description

        lobjAuth.maxLen = pobjAuth.MaxLen
        If pobjAuth.Name IsNot Nothing Then lobjAuth.name = pobjAuth.Name

        lobjAuth.privateField = pobjAuth.Private

        Return lobjAuth

    End Function

    ''' <summary>
    ''' Maps each listed service value one-to-one onto the library member with the m_ prefix.
    ''' Callers get one result per input value, so list order and count are kept.
    ''' </summary>
    Private Function ConvertStandardAuthField(ByVal pobjStdAuth As WSG2B.StandardAuthFieldEnum) As EntityWELRAVIOServices.StandardAuthFieldEnum
        Select Case pobjStdAuth
            Case WSG2B.StandardAuthFieldEnum.ServiceAddressPhone : Return EntityWELRAVIOServices.StandardAuthFieldEnum.m_ServiceAddressPhone
            Case WSG2B.StandardAuthFieldEnum.DateOfBirth : Return EntityWELRAVIOServices.StandardAuthFieldEnum.m_DateOfBirth
            Case WSG2B.StandardAuthFieldEnum.FirstName : Return EntityWELRAVIOServices.StandardAuthFieldEnum.m_FirstName
            Case WSG2B.StandardAuthFieldEnum.SSN : Return EntityWELRAVIOServices.StandardAuthFieldEnum.m_SSN
            Case WSG2B.StandardAuthFieldEnum.ServiceAddress : Return EntityWELRAVIOServices.StandardAuthFieldEnum.m_ServiceAddress
            Case WSG2B.StandardAuthFieldEnum.LastName : Return EntityWELRAVIOServices.StandardAuthFieldEnum.m_LastName
            Case WSG2B.StandardAuthFieldEnum.DriversLicenseState : Return EntityWELRAVIOServices.StandardAuthFieldEnum.m_DriversLicenseState
            Case WSG2B.StandardAuthFieldEnum.SSN4 : Return EntityWELRAVIOServices.StandardAuthFieldEnum.m_SSN4
            Case WSG2B.StandardAuthFieldEnum.DriversLicense : Return EntityWELRAVIOServices.StandardAuthFieldEnum.m_DriversLicense
            Case WSG2B.StandardAuthFieldEnum.CreditCard : Return EntityWELRAVIOServices.StandardAuthFieldEnum.m_CreditCard
            ' Any value not listed here maps to ServiceAddress, so a value the service adds later is
            ' read as an address line.
            Case Else
                Return EntityWELRAVIOServices.StandardAuthFieldEnum.m_ServiceAddress
        End Select

    End Function

    ''' <summary>
    ''' A Nothing input still returns a new DiskSpaceType with its default Value and Unit, never
    ''' Nothing, so callers need no null check on the result.
    ''' </summary>
    Private Function ConvertDiskSpaceType(ByVal pobjWELRAVIOSpace As WSG2B.DiskSpaceType) As EntityWELRAVIOServices.DiskSpaceType
        Dim lobjSpace As New EntityWELRAVIOServices.DiskSpaceType()
        If pobjWELRAVIOSpace IsNot Nothing Then
            lobjSpace.Value = pobjWELRAVIOSpace.Value
            Select Case pobjWELRAVIOSpace.Unit
                Case WSG2B.DiskSpaceEnum.MB : lobjSpace.Unit = EntityWELRAVIOServices.DiskSpaceEnum.m_MB
                Case WSG2B.DiskSpaceEnum.GB : lobjSpace.Unit = EntityWELRAVIOServices.DiskSpaceEnum.m_GB
                ' Any unit other than MB or GB is read as MB.
                Case Else : lobjSpace.Unit = EntityWELRAVIOServices.DiskSpaceEnum.m_MB
            End Select
        End If
        Return lobjSpace
    End Function

    ''' <summary>
    ''' Matching is exact and case-sensitive: "HSI" gives Data, but "hsi" or "High speed data" gives
    ''' Undefined. A Nothing description compares as empty text in a Visual Basic Select Case,
    ''' matches no case and also gives Undefined.
    ''' </summary>
    Private Function GetCategory(ByVal description As String) As DraviVio.CommonEntities.Library.Enumerations.GWYCategory
        Try
            Select Case description
                Case "HSI", "HSD", "High Speed Data"
                    Return DraviVio.CommonEntities.Library.Enumerations.GWYCategory.Data
                Case "Cable", "Digital", "Digital Cable", "Basic", "VOD", "DVR", "HDTV", "Analog Video"
                    Return DraviVio.CommonEntities.Library.Enumerations.GWYCategory.Video
                Case "Telephony"
                    Return DraviVio.CommonEntities.Library.Enumerations.GWYCategory.Telephony
                Case Else
                    Return DraviVio.CommonEntities.Library.Enumerations.GWYCategory.Undefined
            End Select
        Catch ex As Exception
            ' The new exception keeps only the message text, not the original exception or its
            ' type. Callers therefore see a plain Exception whose message reads like "GetCategory
            ' " followed by the original message.
            Throw New Exception(Reflection.MethodBase.GetCurrentMethod.Name & " " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Street1 goes to AddressLine and Street2 to Suite. Every value is copied as it stands, with
    ''' no trimming or checks, and an empty Street2 is passed on as an empty Suite.
    ''' </summary>
    Private Function BuildAddress(ByVal pobjAddress As DraviVio.CommonEntities.Library.Address) As WSG2B.UnparsedUSAddressType
        Dim lobjUnParsedAddr As New WSG2B.UnparsedUSAddressType
        Try

            lobjUnParsedAddr.AddressLine = pobjAddress.Street1
            lobjUnParsedAddr.Suite = pobjAddress.Street2
            lobjUnParsedAddr.City = pobjAddress.City
            lobjUnParsedAddr.State = pobjAddress.State
            lobjUnParsedAddr.Zip = pobjAddress.Zip
            lobjUnParsedAddr.Zip4 = pobjAddress.Zip4
            Return lobjUnParsedAddr
        Catch ex As Exception
            ' A Nothing pobjAddress fails on the first member read and surfaces here as an
            ' Exception whose message starts with "BuildAddress".
            Throw New Exception(Reflection.MethodBase.GetCurrentMethod.Name & " " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' pobjOffer must be a BundledOfferType, because the TryCast result is used without a check.
    ''' IDs are added in the order data, video, voice, wireless voice, and missing extensions are
    ''' skipped. For example, a bundle with data and voice only gives the data ID followed by the
    ''' voice ID.
    ''' </summary>
    Private Shared Function AddToBundle(ByVal pobjBundleOfferList As Dictionary(Of WSG2B.BundledOfferType, List(Of String)), ByVal pobjOffer As WSG2B.OfferType) As List(Of String)
        Dim lobjBundle As WSG2B.BundledOfferType
        Dim lobjReturn As List(Of String) = Nothing

        lobjBundle = TryCast(pobjOffer, WSG2B.BundledOfferType)

        lobjReturn = New List(Of String)

        If lobjBundle.DataExtension IsNot Nothing Then lobjReturn.Add(lobjBundle.DataExtension.ServiceLineID)
        If lobjBundle.VideoExtension IsNot Nothing Then lobjReturn.Add(lobjBundle.VideoExtension.ServiceLineID)
        If lobjBundle.VoiceExtension IsNot Nothing Then lobjReturn.Add(lobjBundle.VoiceExtension.ServiceLineID)
        If lobjBundle.WirelessVoiceExtension IsNot Nothing Then lobjReturn.Add(lobjBundle.WirelessVoiceExtension.ServiceLineID)

        ' The returned list is the same instance stored as the dictionary value, so later changes
        ' through either reference show in both. Dictionary.Add throws if this bundle object is
        ' already a key, so each bundle can be registered only once per dictionary.
        pobjBundleOfferList.Add(lobjBundle, lobjReturn)

        Return lobjReturn
    End Function
#End Region

End Class
