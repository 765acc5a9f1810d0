' Every member is abstract and takes a tracking ID first. Identifiers pass from call to call:
' GetContentID resolves a user control, owner ID and owner type to an Integer content ID, and
' GetVersions and AddVersion take that content ID. Version IDs then key the schedule and
' version-image members, while schedule IDs address single schedules. Loose images are addressed
' by name, and organization and owner lookups complete the set.
Imports System.Web


''' <summary>
''' Abstract client for managed content: content IDs, versions, display schedules, images and
''' binary files. Versions, schedules, images and binary files use the
''' ContentSchema types.
''' </summary>
Public MustInherit Class ContentClient
    Inherits GenericClient
    Public MustOverride Function GetContentID(ByVal trackingID As String,
                         ByVal UserControl As String,
                         ByVal OwnerID As String,
                         ByVal Ownertype As String) As Integer
    ''' <summary>
    ''' Returns a List of ContentSchema.VERSION for one content ID.
    ''' </summary>
    Public MustOverride Function GetVersions(ByVal trackingID As String,
                             ByVal ContentID As Integer) As List(Of ContentSchema.VERSION)

    ''----------- Versioning----------------
    Public MustOverride Sub UpdateVersionText(ByVal TrackingId As String,
                                            ByVal VersionId As Integer,
                                            ByVal VersionText As String,
                                            ByVal VersionName As String,
                                            ByVal SearchResultDisplayable As Boolean)

    Public MustOverride Sub DeleteVersion(ByVal trackingID As String,
                                    ByVal versionID As Integer)

    ''' <summary>
    ''' Name comes before text here but after it in UpdateVersionText; both are Strings, so a swap
    ''' still compiles.
    ''' </summary>
    Public MustOverride Function AddVersion(ByVal TrackingId As String,
                                        ByVal ContentID As Integer,
                                        ByVal VersionName As String,
                                        ByVal VersionText As String) As Boolean

    Public MustOverride Function GetRennotorMessages(ByVal trackingID As String,
                                    ByVal UserControl As String) As List(Of String)


    ''' <summary>
    ''' Schedules are listed and added by version ID but updated and deleted by schedule ID.
    ''' </summary>
    Public MustOverride Function GetSchedules(ByVal trackingID As String,
                                ByVal VersionID As Integer) As List(Of ContentSchema.SCHEDULE)


    Public MustOverride Sub UpdateSchedule(ByVal TrackingId As String,
                                            ByVal ScheduleID As Integer,
                                            ByVal Startdate As DateTime,
                                            ByVal EndDate As Datetime)

    Public MustOverride Sub AddSchedule(ByVal TrackingId As String,
                                        ByVal VersionID As Integer,
                                        ByVal Startdate As DateTime,
                                        ByVal EndDate As Datetime)

    Public MustOverride Sub DeleteSchedule(ByVal trackingID As String,
                                    ByVal ScheduleID As Integer)


    '' ----- version image
    Public MustOverride Function GetImageForVersion(ByVal trackingID As String,
                                           ByVal VersionID As Integer) As ContentSchema.IMAGE()

    Public MustOverride Sub UpdateVersionImage(ByVal trackingID As String,
                                        ByVal objVersion As ContentSchema.IMAGE)

    ''' <summary>
    ''' Takes the image ID and version ID separately, while the update and add members take a whole
    ''' ContentSchema.IMAGE.
    ''' </summary>
    Public MustOverride Sub DeleteVersionImage(ByVal trackingID As String,
                                        ByVal ImageID As Integer,
                                        ByVal versionID As Integer)

    Public MustOverride Sub AddVersionImage(ByVal trackingID As String,
                                           ByVal objImage As ContentSchema.IMAGE)

    ''---------------- image
    Public MustOverride Function GetImages(ByVal trackingID As String) As List(Of String)


    ''' <summary>
    ''' Stores raw bytes under a name; GetImages returns names, and GetImage and DeleteImage each
    ''' take one.
    ''' </summary>
    Public MustOverride Function AddImage(ByVal trackingID As String,
                              ByVal Name As String,
                              ByVal ImageData As Byte()) As Boolean

    Public MustOverride Sub DeleteImage(ByVal trackingID As String,
                                        ByVal Name As String)

    ''' <summary>
    ''' Returns one IMAGE, whereas GetImageForVersion returns an array.
    ''' </summary>
    Public MustOverride Function GetImage(ByVal trackingID As String,
                                            ByVal ImageName As String) As ContentSchema.IMAGE

    '--------- Binary Content
    Public MustOverride Function GetBinaryFile(ByVal trackingID As String,
                                    ByVal BinaryFileName As String,
                                    ByVal BinaryFileExtension As String) As ContentSchema.BINARYFILE

    ''' <summary>
    ''' Same four inputs as GetContentID, but the content comes back as a String.
    ''' </summary>
    Public MustOverride Function GetContent(ByVal trackingID As String,
                          ByVal UserControl As String,
                          ByVal OwnerID As String,
                          ByVal Ownertype As String) As String


    ''' <summary>
    ''' Returns a DataTable rather than the ContentSchema types used elsewhere.
    ''' </summary>
    Public MustOverride Function GetContentByTemplateID(ByVal TrackingID As String, ByVal TemplateID As Integer) As DataTable

    ''' <summary>
    ''' SetOrganization and GetOrganization pass the organization ID as a String for a tracking ID.
    ''' </summary>
    Public MustOverride Sub SetOrganization(ByVal trackingID As String, ByVal OrganizationID As String)

    Public MustOverride Function GetOrganization(ByVal trackingID As String) As String

    ''' <summary>
    ''' Owner types map Integer IDs to names; GetOwners takes such an Integer as OwnerTypeID,
    ''' although GetContentID and GetContent take owner type as a String.
    ''' </summary>
    Public MustOverride Function GetOwnerTypes(ByVal trackingID As String) As Dictionary(Of Integer, String)
    Public MustOverride Function GetOwners(ByVal trackingID As String, ByVal OwnerTypeID As Integer) As Dictionary(Of Integer, String)


End Class
