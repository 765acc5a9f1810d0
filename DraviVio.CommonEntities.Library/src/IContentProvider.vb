Imports System.Data

''' <summary>
''' Abstract content-store contract. A concrete provider must override every member below, and it
''' inherits Populate and the Data node from GatewayProvider for its settings. Most members return
''' their results as strings; a few return a DataTable, an Integer or the provider result type.
''' </summary>
Public MustInherit Class IContentProvider
    Inherits GatewayProvider

#Region "IContentProvider Interface"

    ''' <summary>
    ''' Success is reported only as a Boolean, so the reason a sign-in failed is not part of the
    ''' contract.
    ''' </summary>
    Public MustOverride Function SignIn(ByVal Username As String, ByVal Password As String) As Boolean

    Public MustOverride Function GetOrgStructure() As String

    Public MustOverride Function GetServicePlanList() As String

    Public MustOverride Function GetFeatureList() As String

    Public MustOverride Function GetEPCIDList(ByVal PlayBookID As String) As String

    Public MustOverride Function GetServicePlanIDByBundleList(ByVal PlayBookID As String) As String

    Public MustOverride Function GetBundleList() As String

    Public MustOverride Function GetOwnerIDList(ByVal OwnerTypeID As Integer) As String

    Public MustOverride Function GetOwnerTypeList() As String

    Public MustOverride Function GetAllImageIDList() As String

    Public MustOverride Function GetBinaryFiles(ByVal BinaryFileType As String) As String

    Public MustOverride Function GetImageDataRecordByImageName(ByVal ImageName As String) As String

    Public MustOverride Function GetBinaryFileByBinaryFileName(ByVal BinaryFileName As String, ByVal BinaryFileExtension As String) As String

    Public MustOverride Function GetImagesByKeyword(ByVal Keyword As String) As String

    Public MustOverride Function GetScheduleRecordsByVersionID(ByVal VersionID As Integer) As String

    Public MustOverride Function GetContentVersionsByContentID(ByVal ContentID As Integer) As String

    Public MustOverride Function GetContentVersionIDList(ByVal ContentID As Integer) As String

    Public MustOverride Function GetContentVersionRecord(ByVal VersionID As Integer) As String

    ''' <summary>
    ''' Content is located by an eight-part key: user control, locale, owner, owner type, region,
    ''' area, billing station and source FTA code. GetContentNormalized, AddContent,
    ''' AddContentAndContentVersion, UpdateContent and DeleteContent take the same key in the same
    ''' order, so a change to the key touches all of them.
    ''' </summary>
    Public MustOverride Function GetContentID(ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal OwnerID As String, ByVal OwnertypeID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As String) As Integer

    Public MustOverride Function GetContentNormalized(ByVal ContentID As Integer) As String

    ''' <summary>
    ''' Takes the eight-part key instead of an ID. ContentID and VersionID are ByRef, so an
    ''' implementation can hand both IDs back together with the text.
    ''' </summary>
    Public MustOverride Function GetContentNormalized(ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal OwnerID As String, ByVal OwnertypeID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As String, ByRef ContentID As Integer, ByRef VersionID As Integer) As String

    ''' <summary>
    ''' All lookup values arrive packed into one string, and the rows come back as a DataTable
    ''' rather than a string.
    ''' </summary>
    Public MustOverride Function GetMultipleContent(ByVal contentparams As String) As DataTable
    ''' <summary>
    ''' Uses a shorter key than the content lookups: template, region, KMAID, billing code and FTA,
    ''' with no locale or owner.
    ''' </summary>
    Public MustOverride Function GetContentByTemplateID(ByVal TemplateID As Integer, ByVal RegionID As Integer, ByVal KMAID As Integer, ByVal BillingCode As Integer, ByVal FTA As String) As DataTable

    Public MustOverride Function GetTemplateHeaderInfo() As String
    Public MustOverride Function GetTemplateContent(ByVal templateID As Integer) As String
    Public MustOverride Function GetSiteContent() As String

    ''' <summary>
    ''' Takes the content key without OwnerID and OwnertypeID.
    ''' </summary>
    Public MustOverride Function GetRennotorMessage(ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As String) As String

    Public MustOverride Function GetAreaID(ByVal ZipCode As String) As String

    ''' <summary>
    ''' Returns the billing station as an Integer, the form that the content key's BILLINGSTATIONID
    ''' parameters take.
    ''' </summary>
    Public MustOverride Function GetBillingStationID(ByVal BillingSystem As String) As Integer

    ''' <summary>
    ''' The cart members use the provider parameter and result types instead of strings. GetCart
    ''' finds a cart by a GUID passed as a String.
    ''' </summary>
    Public MustOverride Function PersistCart(ByVal obj As IProviderParameters) As Integer

    Public MustOverride Function GetCart(ByVal GUID As String) As IProviderResults

    ''' <summary>
    ''' The creating user ID and the creation date are parameters here and in AddImage and
    ''' AddBinaryFile, so the caller supplies them.
    ''' </summary>
    Public MustOverride Sub AddVersion(ByVal ContentID As Integer, ByVal CreateByUserID As Integer, ByVal CreateDate As Date, ByVal ContentText As String, ByVal ContentName As String)

    Public MustOverride Sub AddImage(ByVal ImageCreatedBy As Integer, ByVal ImageCreateDate As Date, ByVal ImageData As Byte(), ByVal Thumbnail As Byte(), ByVal Caption As String, ByVal ImageName As String)

    Public MustOverride Sub AddBinaryFile(ByVal CreatedBy As Integer, ByVal CreateDate As Date, ByVal BinaryFileData As Byte(), ByVal Thumbnail As Byte(), ByVal Caption As String, ByVal BinaryFileName As String, ByVal BinaryFileExtension As String, ByVal BinaryFileType As String)

    Public MustOverride Sub DeleteImageByImageName(ByVal ImageName As Integer)

    ''' <summary>
    ''' Overloads DeleteImageByImageName. The Integer form takes one argument; this form takes a
    ''' String name plus a second String.
    ''' </summary>
    Public MustOverride Sub DeleteImageByImageName(ByVal ImageName As String, ByVal filler As String)

    Public MustOverride Sub DeleteBinaryFile(ByVal BinaryFileID As Integer)

    Public MustOverride Sub DeleteBinaryFileByBinaryFileName(ByVal BinaryFileName As String, ByVal BinaryFileExtension As String)

    ''' <summary>
    ''' Images are linked to a content version, not to the content record. DeleteImageFromContent
    ''' removes the link using the same ImageID and VersionID pair.
    ''' </summary>
    Public MustOverride Sub AddImageToContent(ByVal ImageID As Integer, ByVal VersionID As Integer)

    ''' <summary>
    ''' A schedule belongs to a version. UpdateSchedule and DeleteSchedule then work by ScheduleID.
    ''' </summary>
    Public MustOverride Sub AddSchedule(ByVal VersionID As Integer, ByVal StartDate As Date, ByVal EndDate As Date, ByVal CreatedBy As Integer, ByVal CreateDate As Date)

    ''' <summary>
    ''' Takes the content key, a CONTENTID and the version's author, text, name and date in one
    ''' call, covering what AddContent and AddVersion take separately, and returns a String.
    ''' </summary>
    Public MustOverride Function AddContentAndContentVersion(ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal OwnerID As String, ByVal OwnertypeID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As String, ByVal CONTENTID As Integer, ByVal CONTENT_VERSION_CREATEBY_USERID As Integer, ByVal ContentText As String, ByVal CONTENT_NAME As String, ByVal CONTENT_VERSION_CREATEDATE As Date) As String
    Public MustOverride Sub AddContent(ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal OwnerID As String, ByVal OwnertypeID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As String, ByVal contentID As Integer)

    Public MustOverride Sub UpdateSchedule(ByVal ScheduleID As Integer, ByVal StartDate As Date, ByVal EndDate As Date)

    ''' <summary>
    ''' SearchResultDisplayable appears only here; AddVersion has no such parameter.
    ''' </summary>
    Public MustOverride Sub UpdateVersion(ByVal VersionID As Integer, ByVal ContentText As String, ByVal VersionName As String, ByVal SearchResultDisplayable As Boolean)

    ''' <summary>
    ''' Here and in DeleteContent, SOURCEFTACODE is an Integer, while GetContentID,
    ''' GetContentNormalized and AddContent take it as a String.
    ''' </summary>
    Public MustOverride Sub UpdateContent(ByVal ContentID As Integer, ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal OwnerID As String, ByVal OwnertypeID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As Integer)

    Public MustOverride Sub UpdateImage(ByVal ImageID As Integer, ByVal ImageCreatedBy As Integer, ByVal ImageCreateDate As Date, ByVal ImageData As Byte(), ByVal Thumbnail As Byte(), ByVal Caption As String, ByVal ImageModifiedBy As Integer, ByVal ImageModifyDate As Date, ByVal ImageApprovedBy As Integer, ByVal ImageApprovedDate As Date)

    ''' <summary>
    ''' Overloads UpdateImage. The other form carries the full record keyed by ImageID; this one
    ''' takes just the image name and the new data.
    ''' </summary>
    Public MustOverride Sub UpdateImage(ByVal ImageName As String, ByVal ImageData As Byte())

    Public MustOverride Sub UpdateBinaryFile(ByVal ImageID As Integer, ByVal CreatedBy As Integer, ByVal CreateDate As Date, ByVal BinaryFileData As Byte(), ByVal Thumbnail As Byte(), ByVal Caption As String, ByVal ModifiedBy As Integer, ByVal ModifyDate As Date, ByVal ApprovedBy As Integer, ByVal ApprovedDate As Date, ByVal BinaryFileExtension As String, ByVal BinaryFileType As String)

    ''' <summary>
    ''' Overloads UpdateBinaryFile the same way: either the full record by Integer ID, or the name
    ''' and extension with new data.
    ''' </summary>
    Public MustOverride Sub UpdateBinaryFile(ByVal BinaryFileName As String, ByVal BinaryFileExtension As String, ByVal BinaryFileData() As Byte)

    Public MustOverride Sub DeleteImageFromContent(ByVal ImageID As Integer, ByVal VersionID As Integer)

    Public MustOverride Sub DeleteSchedule(ByVal ScheduleID As Integer)

    Public MustOverride Sub DeleteContent(ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal OwnerID As String, ByVal OwnertypeID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As Integer)

    Public MustOverride Sub DeleteVersion(ByVal VersionID As Integer)

#End Region

End Class
